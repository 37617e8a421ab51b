''' <summary>
''' A form that checks a pasted DNA sequence, adds it to a reference FASTA file and aligns them with
''' muscle.exe. It then splits the alignment into name and sequence pairs and writes them to files
''' in the result folder before opening the cytb form. Button2 runs this in order: check the tools
''' and input, build seq.fa, align it into seqsa.fa, then write name.txt and seqp.phy. After each
''' file is written, it reads the file again until its content matches what was written. Button
''' shows Window4 with its fourth tab selected, and Button1 puts the prompt text back in the text
''' box.
''' </summary>
Public Class cytbin

    Private Sub button_Click(sender As Object, e As EventArgs) Handles Button.Click
        Dim f4 As New Window4()
        f4.TabControl1.SelectedIndex = 3
        f4.Show()
    End Sub

    Private Sub button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' All paths below are built from the current directory, so the muscle.exe, database and
        ' result folders must sit beside it.
        Dim cdir As String = System.IO.Directory.GetCurrentDirectory()
        If cdir.IndexOf(" ") >= 0 Then
            MessageBox.Show("Application-path should not contains blank. Please rename the foldername then try again.")
            Exit Sub
        End If
        Dim pmuse As String = cdir & "\muscle.exe"
        If My.Computer.FileSystem.FileExists(pmuse) = False Then
            MsgBox("muscle.exe not found." & vbCrLf & "Please copy muscle.exe to " & cdir)
            Exit Sub
        End If
        Dim pmefa As String = cdir & "\database\Meloidogyne CYTB.fa"
        If My.Computer.FileSystem.FileExists(pmefa) = False Then
            MsgBox("CYTB.fa not found." & vbCrLf & "Please copy the data-file to " & cdir & "\database")
            Exit Sub
        End If
        Dim dirs As String = cdir & "\result"
        If My.Computer.FileSystem.DirectoryExists(dirs) = False Then
            My.Computer.FileSystem.CreateDirectory(dirs)
        End If

        Dim ipt As String = TextBox.Text
        ipt = ipt.ToUpper()
        ' Only A, G, T, C and the ambiguity letters Y, R, S, W, K, M, B, H, D, V, N are accepted,
        ' together with line breaks and spaces.
        If Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(ipt, "A", ""), "G", ""), "T", ""), "C", ""), "Y", ""), "R", ""), "S", ""), "W", ""), "K", ""), "M", ""), "B", ""), "H", ""), "D", ""), "V", ""), "N", ""), vbCrLf, ""), vbLf, ""), vbCr, ""), " ", "") <> "" Then
            ' The input failed the check above: something other than an allowed base letter, line
            ' break or space was left after removing them all.
            MessageBox.Show("Ilegal input", "Warning")
            Exit Sub
        End If

        Dim i As Integer
        ' Each ambiguity letter except N gets the same handling. Form10.Action is given the
        ' 1-based position of the letter's first match, counted in the text that still holds its
        ' line breaks; for "ACYT" that is 3. A return of 2 stops the run, and any other value
        ' turns every copy of that letter into N.
        If ipt.IndexOf("Y") >= 0 Then
            i = ipt.IndexOf("Y") + 1
            i = Form10.Action(i)
            If i = 2 Then
                Exit Sub
            Else
                ipt = Replace(ipt, "Y", "N")
            End If
        End If
        If ipt.IndexOf("R") >= 0 Then
            i = ipt.IndexOf("R") + 1
            i = Form10.Action(i)
            If i = 2 Then
                Exit Sub
            Else
                ipt = Replace(ipt, "R", "N")
            End If
        End If
        If ipt.IndexOf("S") >= 0 Then
            i = ipt.IndexOf("S") + 1
            i = Form10.Action(i)
            If i = 2 Then
                Exit Sub
            Else
                ipt = Replace(ipt, "S", "N")
            End If
        End If
        If ipt.IndexOf("W") >= 0 Then
            i = ipt.IndexOf("W") + 1
            i = Form10.Action(i)
            If i = 2 Then
                Exit Sub
            Else
                ipt = Replace(ipt, "W", "N")
            End If
        End If
        If ipt.IndexOf("K") >= 0 Then
            i = ipt.IndexOf("K") + 1
            i = Form10.Action(i)
            If i = 2 Then
                Exit Sub
            Else
                ipt = Replace(ipt, "K", "N")
            End If
        End If
        If ipt.IndexOf("M") >= 0 Then
            i = ipt.IndexOf("M") + 1
            i = Form10.Action(i)
            If i = 2 Then
                Exit Sub
            Else
                ipt = Replace(ipt, "M", "N")
            End If
        End If
        If ipt.IndexOf("B") >= 0 Then
            i = ipt.IndexOf("B") + 1
            i = Form10.Action(i)
            If i = 2 Then
                Exit Sub
            Else
                ipt = Replace(ipt, "B", "N")
            End If
        End If
        If ipt.IndexOf("H") >= 0 Then
            i = ipt.IndexOf("H") + 1
            i = Form10.Action(i)
            If i = 2 Then
                Exit Sub
            Else
                ipt = Replace(ipt, "H", "N")
            End If
        End If
        If ipt.IndexOf("D") >= 0 Then
            i = ipt.IndexOf("D") + 1
            i = Form10.Action(i)
            If i = 2 Then
                Exit Sub
            Else
                ipt = Replace(ipt, "D", "N")
            End If
        End If
        If ipt.IndexOf("V") >= 0 Then
            i = ipt.IndexOf("V") + 1
            i = Form10.Action(i)
            If i = 2 Then
                Exit Sub
            Else
                ipt = Replace(ipt, "V", "N")
            End If
        End If

        Dim query As New Dna
        query.name = "your_seq"
        query.seq = Replace(ipt, vbCrLf, "")
        query.seq = Replace(query.seq, vbLf, "")
        query.seq = Replace(query.seq, vbCr, "")
        query.seq = Replace(query.seq, " ", "")
        ' The record starts with a line break so that its ">" header begins on its own line after
        ' the database text.
        Dim seq As String = vbCrLf & ">" & query.name & vbCrLf & query.seq


        Dim em As String = System.IO.File.ReadAllText(pmefa)
        em = em & seq
        Dim pseqfa As String = cdir & "\result\seq.fa"
        Dim brk As String = "$" & vbCrLf
        ' A single Replace pass does not remove every blank line. Three CRLFs in a row become two
        ' after one pass, so the loop repeats until no CRLF pair is left.
        Do Until InStr(em, vbCrLf & vbCrLf) <= 0
            em = Replace(em, vbCrLf & vbCrLf, vbCrLf)
        Loop
        ' A "$" is written before each line break, and after alignment every "$" is turned back
        ' into a line break.
        Dim em2 = Replace(em, vbCrLf, brk)
        Dim emsw As New System.IO.StreamWriter(pseqfa, False)
        emsw.Write(em2)
        emsw.Close()

        If My.Computer.FileSystem.FileExists(pseqfa) = False Then
            MessageBox.Show("Please wait a minute.")
        End If
        Dim em3 = System.IO.File.ReadAllText(pseqfa)
        ' Reads seq.fa again until its text equals what was written, so muscle is not started
        ' before the file is complete.
        Do Until em3.Equals(em2)
            em3 = System.IO.File.ReadAllText(pseqfa)
        Loop
        ' The input and output paths are wrapped in quotes inside the argument string.
        Dim cmstr1 = "-in """ & pseqfa & """ -fastaout """ & cdir & "\result\seqsa.fa"""
        Dim p As New Process
        With p.StartInfo
            .FileName = pmuse
            .Arguments = cmstr1
        End With
        p.Start()
        ' Waits for muscle to exit, because seqsa.fa is read on the next lines.
        p.WaitForExit()
        p.Close()
        Dim psq1 As String = cdir & "\result\seqsa.fa"
        Dim seq1 As String = System.IO.File.ReadAllText(psq1)
        seq1 = Replace(seq1, ">", vbCrLf & ">")
        seq1 = Replace(seq1, "$", vbCrLf)
        ' Keeps the text from index 1 with a length of Len minus 2, which drops one character from
        ' each end.
        seq1 = seq1.Substring(1, Len(seq1) - 2)
        Dim ssw1 As New System.IO.StreamWriter(psq1, False)
        ssw1.Write(seq1)
        ssw1.Close()
        If My.Computer.FileSystem.FileExists(psq1) = False Then
            MessageBox.Show("Please wait a minute.")
        End If
        em3 = System.IO.File.ReadAllText(psq1)
        Do Until em3.Equals(seq1)
            em3 = System.IO.File.ReadAllText(psq1)
        Loop

        em = seq1
        ' The number of records is the number of ">" characters; three headers give three Dna
        ' entries.
        Dim nsamples As Integer = Len(em) - Len(Replace(em, ">", ""))
        Dim spl(nsamples - 1) As Dna
        Dim it1 As Integer
        For it1 = 0 To spl.Length - 1
            spl(it1) = New Dna
        Next

        ' Header marks are removed, line breaks become "$" separators and stray CR or LF
        ' characters are dropped, so split tokens alternate between a header and a sequence.
        em = Replace(Replace(Replace(Replace(em, ">", ""), vbCrLf, "$"), vbLf, ""), vbCr, "")
        Dim ia As Integer = 0
        Dim flag1 As Boolean = True
        Dim ml As Integer = 0
        Dim strarray() As String = em.Split("$"c)
        Dim str As String
        For Each str In strarray
            ' Tokens beyond the counted records are ignored.
            If ia >= spl.Length Then
                Exit For
            End If
            ' The pairing assumes that each header is followed by a sequence on one line. For the
            ' tokens "x desc" and "ACGT", the name becomes "x" (cut at the first space) and the
            ' sequence becomes "ACGT".
            If flag1 = True Then
                ml = str.IndexOf(" ")
                If ml > 0 Then
                    spl(ia).name = str.Substring(0, ml)
                Else
                    spl(ia).name = str
                End If
            Else
                spl(ia).seq = str
                ' The index only moves on after a sequence token, so each name and sequence pair
                ' fills one Dna.
                ia = ia + 1
            End If
            flag1 = Not flag1
        Next

        Dim pname As String = cdir & "\result\name.txt"
        Dim sw As New System.IO.StreamWriter(pname, False)
        For it1 = 0 To spl.Length - 1
            sw.WriteLine(spl(it1).name)
        Next
        sw.Close()

        Dim psp As String = cdir & "\result\seqp.phy"
        Dim sw1 As New System.IO.StreamWriter(psp, False)
        ' The header line gives the record count and the length of the first aligned sequence, for
        ' example "3 420".
        sw1.WriteLine(spl.Length.ToString & " " & Len(spl(0).seq).ToString)
        For it1 = 0 To spl.Length - 1
            ' Each record is written under its numeric index instead of its name, and name.txt
            ' keeps the matching names in the same order.
            sw1.WriteLine(it1)
            sw1.WriteLine(spl(it1).seq)
        Next
        sw1.Close()
        If My.Computer.FileSystem.FileExists(psp) = False Then
            MessageBox.Show("Please wait a minute.")
        End If
        em3 = System.IO.File.ReadAllText(psp)
        ' Reads the file again until it holds the last record's sequence before the cytb form
        ' opens.
        Do Until em3.IndexOf(spl(nsamples - 1).seq) >= 0
            em3 = System.IO.File.ReadAllText(psp)
        Loop

        Dim cyt As New cytb

        cyt.Show()

    End Sub

    Private Sub button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Only resets the text box to the prompt; any typed sequence is lost.
        TextBox.Text = "Please paste DNA sequences here."
    End Sub
End Class
