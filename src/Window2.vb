' Aligns a pasted DNA sequence against a reference set and turns the alignment into files for
' another window. The main button checks the text, turns ambiguity codes into N, appends the
' sequence to the reference FASTA, and runs muscle.exe on the combined file. It then reads the
' aligned output back into Dna records and writes name.txt and seqp.phy under result, with
' matching indices, before opening nad. The other buttons open Window4 on a set tab or reset the
' text box.
Imports System.IO
Public Class Window2
    Private Sub button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button.Click
        Dim window As New Window4
        ' SelectedIndex is zero-based, so 2 opens Window4 on its third tab.
        window.TabControl1.SelectedIndex = 2
        window.Show()
    End Sub

    Private Sub button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim apppath As String = Directory.GetCurrentDirectory()
        ' A working folder whose path contains any space stops the run before any file is read or
        ' tool started.
        If apppath.IndexOf(" ") >= 0 Then
            MessageBox.Show("Application-path should not contains blank. Please rename the foldername then try again.")
            Exit Sub
        End If


        Dim musclepath As String = apppath & "\muscle.exe"
        If Not My.Computer.FileSystem.FileExists(musclepath) Then
            MsgBox("muscle.exe not found." & vbCrLf &
                    "Please copy muscle.exe to " & apppath)
            Exit Sub
        End If


        Dim Path As String = apppath & "\database\Meloidogyne NAD5.fa"
        If Not My.Computer.FileSystem.FileExists(Path) Then
            MsgBox("NAD5.fa not found." & vbCrLf &
                    "Please copy the data-file to " & apppath & "\database")
            Exit Sub
        End If

        Dim inputseq As String = TextBox.Text.ToUpper()
        ' Strips every allowed symbol: A, G, T, C, the ambiguity codes Y, R, S, W, K, M, B, H, D,
        ' V, N, line breaks and spaces. Anything left, such as "-", rejects the input; e.g.
        ' "acgt-" leaves "-". Empty input leaves nothing and passes.
        Dim nochars As String = Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(inputseq, "A", ""), "G", ""), "T", ""), "C", ""), "Y", ""), "R", ""), "S", ""), "W", ""), "K", ""), "M", ""), "B", ""), "H", ""), "D", ""), "V", ""), "N", ""), vbCrLf, ""), vbLf, ""), vbCr, ""), " ", "")

        If Not nochars = "" Then
            MessageBox.Show("Ilegal input", "Warning")
            Exit Sub
        End If

        Dim a As Integer
        Dim h As Integer
        ' For each ambiguity code present, Form10.Action gets the 1-based position of its first
        ' occurrence (e.g. "ACYGT" gives a = 3). A result of 2 aborts the whole run; any other
        ' result turns every occurrence of that code into N. N itself is never passed to
        ' Form10.Action.
        If inputseq.IndexOf("Y") >= 0 Then
            a = inputseq.IndexOf("Y") + 1
            h = Form10.Action(a)

            If h = 2 Then Exit Sub

            inputseq = Replace(inputseq, "Y", "N")
        End If

        If inputseq.IndexOf("R") >= 0 Then
            a = inputseq.IndexOf("R") + 1
            h = Form10.Action(a)

            If h = 2 Then Exit Sub

            inputseq = Replace(inputseq, "R", "N")
        End If

        If inputseq.IndexOf("S") >= 0 Then
            a = inputseq.IndexOf("S") + 1
            h = Form10.Action(a)

            If h = 2 Then Exit Sub

            inputseq = Replace(inputseq, "S", "N")
        End If

        If inputseq.IndexOf("W") >= 0 Then
            a = inputseq.IndexOf("W") + 1
            h = Form10.Action(a)

            If h = 2 Then Exit Sub

            inputseq = Replace(inputseq, "W", "N")
        End If

        If inputseq.IndexOf("K") >= 0 Then
            a = inputseq.IndexOf("K") + 1
            h = Form10.Action(a)

            If h = 2 Then Exit Sub

            inputseq = Replace(inputseq, "K", "N")
        End If

        If inputseq.IndexOf("M") >= 0 Then
            a = inputseq.IndexOf("M") + 1
            h = Form10.Action(a)

            If h = 2 Then Exit Sub

            inputseq = Replace(inputseq, "M", "N")
        End If

        If inputseq.IndexOf("B") >= 0 Then
            a = inputseq.IndexOf("B") + 1
            h = Form10.Action(a)

            If h = 2 Then Exit Sub

            inputseq = Replace(inputseq, "B", "N")
        End If

        If inputseq.IndexOf("H") >= 0 Then
            a = inputseq.IndexOf("H") + 1
            h = Form10.Action(a)

            If h = 2 Then Exit Sub

            inputseq = Replace(inputseq, "H", "N")
        End If

        If inputseq.IndexOf("D") >= 0 Then
            a = inputseq.IndexOf("D") + 1
            h = Form10.Action(a)

            If h = 2 Then Exit Sub

            inputseq = Replace(inputseq, "D", "N")
        End If

        If inputseq.IndexOf("V") >= 0 Then
            a = inputseq.IndexOf("V") + 1
            h = Form10.Action(a)

            If h = 2 Then Exit Sub

            inputseq = Replace(inputseq, "V", "N")
        End If

        Dim your_sequence As New Dna
        your_sequence.name = "your_sequence"
        your_sequence.seq = Replace(inputseq, vbCrLf, "")
        your_sequence.seq = Replace(your_sequence.seq, vbLf, "")
        your_sequence.seq = Replace(your_sequence.seq, vbCr, "")
        your_sequence.seq = Replace(your_sequence.seq, " ", "")

        ' Adds the new record after a line break, as a ">your_sequence" header with the whole
        ' sequence on one line.
        Dim seq2 As String = vbCrLf & ">" & your_sequence.name & vbCrLf & your_sequence.seq
        Dim seq1 As String = File.ReadAllText(Path)
        seq1 = seq1 & seq2

        Path = apppath & "\result\seq.fa"
        Dim sp As String = "$" & vbCrLf
        ' Collapses blank lines and then ends every line with "$", e.g. "A\r\n\r\nB" becomes
        ' "A\r\nB" and then "A$\r\nB".
        Do While InStr(seq1, vbCrLf & vbCrLf) > 0
            seq1 = Replace(seq1, vbCrLf & vbCrLf, vbCrLf)
        Loop
        Dim str As String = Replace(seq1, vbCrLf, sp)
        Dim oFile As New StreamWriter(Path, False)
        oFile.Write(str)
        oFile.Close()
        If Not My.Computer.FileSystem.FileExists(Path) Then MessageBox.Show("Please wait a minute.")

        Dim str2 As String = File.ReadAllText(Path)
        ' Rereads the file until its text equals what was written, and only then builds the muscle
        ' command.
        Do Until str2.Equals(str)
            str2 = File.ReadAllText(Path)
        Loop

        Dim patha = apppath & "\result\seqsa.fa"
        ' Both paths are quoted on the muscle command line.
        Dim cmdargs As String = "-in " & ControlChars.Quote & Path & ControlChars.Quote & " -fastaout " & ControlChars.Quote & patha & ControlChars.Quote

        'start muscle
        Dim p As New Process
        With p.StartInfo
            .FileName = musclepath
            .Arguments = cmdargs
        End With
        p.Start()
        ' Blocks until muscle exits, so the output file is read only after the process ends.
        p.WaitForExit()
        p.Close()

        'read sequence alignment
        Dim path2 As String = apppath & "\result\seqsa.fa"
        If Not My.Computer.FileSystem.FileExists(path2) Then MessageBox.Show("Please wait a minute.")


        Dim asequence As String = File.ReadAllText(path2)
        ' Puts each ">" on a new line and turns "$" back into line breaks. The Substring drops the
        ' first and last characters, e.g. a leading "\r\n>" leaves "\n>", and the later split
        ' removes that LF.
        asequence = Replace(asequence, ">", vbCrLf & ">")
        asequence = Replace(asequence, "$", vbCrLf)
        asequence = asequence.Substring(1, Len(asequence) - 2)

        Dim oFile1 As New StreamWriter(path2, False)
        oFile1.Write(asequence)
        oFile1.Close()

        Dim str20 As String = File.ReadAllText(path2)
        Do Until str20.Equals(asequence)
            str20 = File.ReadAllText(path2)
        Loop

        seq1 = asequence

        ' The array holds one record per ">" in the alignment, e.g. three headers give indices 0
        ' to 2.
        Dim dnas(Len(seq1) - Len(Replace(seq1, ">", "")) - 1) As Dna

        For i = 0 To dnas.Length - 1
            dnas(i) = New Dna
        Next

        Dim seqs() As String
        Dim seq As String
        Dim k As Integer

        ' After ">" and LF are removed, splitting on "$" is expected to give name and sequence
        ' tokens in turn. nameflag switches between them, and k advances only after a sequence is
        ' stored.
        seqs = Replace(Replace(Replace(seq1, ">", ""), vbCrLf, "$"), vbLf, "").Split("$"c)

        k = 0

        Dim nameflag As Boolean = True
        Dim m As Integer = 0

        For Each seq In seqs
            ' Tokens beyond the counted records are ignored.
            If k >= dnas.Length Then Exit For

            If nameflag Then
                ' A name is cut at its first space, e.g. "id1 desc" becomes "id1". A token with no
                ' space, or one starting with a space (m = 0), is kept whole.
                m = seq.IndexOf(" ")
                If m > 0 Then
                    dnas(k).name = seq.Substring(0, m)
                Else
                    dnas(k).name = seq
                End If

            Else
                dnas(k).seq = seq
                k = k + 1

            End If

            nameflag = Not nameflag
        Next

        Path = apppath & "\result\name.txt"
        Dim nameWriter As StreamWriter = New StreamWriter(Path, False)
        k = 0

        Do While k <= dnas.Length - 1
            nameWriter.WriteLine(dnas(k).name)
            k = k + 1
        Loop
        nameWriter.Close()

        Path = apppath & "\result\seqp.phy"
        Dim phyWriter As StreamWriter = New StreamWriter(Path, False)

        ' The first line gives the record count and the length of record 0, e.g. five sequences
        ' with 300 aligned columns give "5 300".
        phyWriter.WriteLine(dnas.Length.ToString & " " & Len(dnas(0).seq).ToString)
        k = 0
        Do While k <= dnas.Length - 1
            ' Each sequence is labelled by its index k, and line k of name.txt holds the same
            ' record's name.
            phyWriter.WriteLine(k)
            phyWriter.WriteLine(dnas(k).seq)
            k = k + 1
        Loop

        phyWriter.Close()

        If Not My.Computer.FileSystem.FileExists(Path) Then MessageBox.Show("Please wait a minute.")

        Dim window As New nad
        window.Show()


    End Sub

    Private Sub button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' This prompt, upper-cased, leaves letters such as "P" and "L" after the symbol check, so
        ' submitting it unchanged gives the illegal-input message.
        TextBox.Text = "Please paste DNA sequences here."
    End Sub

End Class
