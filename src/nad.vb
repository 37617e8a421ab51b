''' <summary>
''' Identifies a query DNA sequence against reference sequences read from result\seqsa.fa and shows
''' the differing sites in a grid. The constructor parses the FASTA text into Dna records and moves
''' the record named with "your" to slot 0 as the query. It then shifts each reference's 13 compared
''' positions past its internal gaps and counts mismatches against the query. From those counts it
''' sets d and same, and it fills ListView with the sites of records that mismatch. Button1_Click
''' later reads d and same to choose the next form.
''' </summary>
Public Class nad

    ''' <summary>
    ''' Name of the zero-mismatch reference chosen below, passed to Iden or Form11 on click; stays
    ''' "" if no reference matches or the constructor exits early.
    ''' </summary>
    Public same As String = ""
    ''' <summary>
    ''' Outcome code read by Button1_Click: 0 no reference matched all 13 sites, 1 a match whose
    ''' name contains one of the listed substrings, 2 a match with an identical full sequence, 3 a
    ''' site-only match.
    ''' </summary>
    Public d As Integer
    Public Sub New()
        'This call is required by the designer.
        InitializeComponent()

        Dim Apps As String
        Apps = IO.Directory.GetCurrentDirectory()

        ' Leaving here skips all parsing, so d stays 0 and the button shows the error message.
        If (Apps.IndexOf(" ") <> -1) Then
            MessageBox.Show("Application-path should not contains blank. Please rename the foldername then try again.")
            Exit Sub
        End If

        Dim txt As String
        txt = System.IO.File.ReadAllText(Apps & "\result\seqsa.fa")
        Dim length As Integer
        ' Record count is the number of '>' characters; the file needs at least one, because
        ' dnas(0) is read unconditionally below.
        length = Len(txt) - Len(Replace(txt, ">", ""))


        '--------------------------------------------------------------
        ' Array within array
        Dim dnas(length - 1) As Dna
        For i = 0 To dnas.Length - 1
            dnas(i) = New Dna()
        Next
        '--------------------------------------------------------------
        ' read fasta
        Dim body As String
        body = Replace(txt, ">", "")
        ' Line breaks become "$" and runs of them collapse, so blank lines add no empty parts; the
        ' split only alternates name and sequence if each record is exactly one name line followed
        ' by one sequence line.
        body = Replace(body, vbCrLf, "$")
        Do While InStr(body, "$$") > 0
            body = Replace(body, "$$", "$")
        Loop
        body = Replace(body, vbLf, "")
        body = Replace(body, vbCr, "")

        Dim idx As Integer = 0
        Dim isName As Boolean = True
        For Each part As String In body.Split("$"c)
            If idx >= dnas.Length Then
                Exit For
            End If
            If isName Then
                ' Keeps the text before the first blank, unless the blank is at index 0, in which
                ' case the whole part is kept.
                Dim blank As Integer = part.IndexOf(" ")
                If blank > 0 Then
                    part = part.Substring(0, blank)
                End If
                part = Replace(part, "_", " ")
                dnas(idx).name = part
            Else
                dnas(idx).seq = part
                ' Every record starts with the same 13 zero-based positions; only references
                ' (index 1 and up) are shifted later.
                dnas(idx).diff = New Integer(12) {}
                dnas(idx).diff(0) = 45
                dnas(idx).diff(1) = 46
                dnas(idx).diff(2) = 137
                dnas(idx).diff(3) = 174
                dnas(idx).diff(4) = 195
                dnas(idx).diff(5) = 216
                dnas(idx).diff(6) = 228
                dnas(idx).diff(7) = 247
                dnas(idx).diff(8) = 329
                dnas(idx).diff(9) = 369
                dnas(idx).diff(10) = 370
                dnas(idx).diff(11) = 401
                dnas(idx).diff(12) = 435
                idx = idx + 1
            End If
            isName = Not isName
        Next

        Dim tempname As String = dnas(0).name
        Dim tempseq As String = dnas(0).seq
        For i As Integer = 1 To dnas.Length - 1
            ' The first reference whose name contains "your" trades places with slot 0, so its
            ' sequence becomes the query under "your sequence"; with no such name, slot 0 stays
            ' the query as read.
            If (InStr(dnas(i).name, "your") <> 0) Then
                dnas(0).name = "your sequence"
                dnas(0).seq = dnas(i).seq
                dnas(i).name = tempname
                dnas(i).seq = tempseq
                Exit For
            End If
        Next


        For a As Integer = 1 To dnas.Length - 1

            Dim q As Char() = dnas(a).seq.ToCharArray()
            Dim count As Integer = q.Length - 1
            ' Count ends at the last non-gap index, so trailing gaps never shift positions.
            For j As Integer = q.Length - 1 To 0 Step -1

                If (q(j) <> "-") Then
                    Exit For
                End If
                count = count - 1

            Next
            ' Each remaining '-' moves all 13 positions one to the right, wherever the gap lies;
            ' with two internal gaps, for example, the reference is read at 47, 48, 139 and so on
            ' instead of 45, 46, 137.
            For v As Integer = 0 To count
                If (q(v) = "-") Then

                    For h As Integer = 0 To 12
                        dnas(a).diff(h) = dnas(a).diff(h) + 1
                    Next

                End If
            Next
        Next



        '-----------------
        ' different site
        '----------------
        Dim take As Char() = dnas(0).seq.ToCharArray()

        For i As Integer = 1 To dnas.Length - 1
            Dim compare As Char() = dnas(i).seq.ToCharArray()
            For j As Integer = 0 To 12
                ' The reference is read at its shifted positions and the query at the unshifted
                ' ones, so every sequence must be long enough to reach its own positions.
                If (compare(dnas(i).diff(j)) <> take(dnas(0).diff(j))) Then
                    dnas(i).unlike = dnas(i).unlike + 1
                End If
            Next
        Next

        '------------------------------------
        ' homo BOLD1, BOLD2
        '------------------------------------
        Dim has As Integer = -1
        d = 0
        For i As Integer = 1 To dnas.Length - 1

            ' Only d=1 or d=2 stops the loop; otherwise later zero-mismatch references overwrite
            ' same, so with d=3 it holds the last such name.
            If (dnas(i).unlike = 0) Then

                same = dnas(i).name
                d = 3
                If (same.IndexOf("352") >= 0 OrElse same.IndexOf("420") >= 0 OrElse same.IndexOf("417") >= 0 OrElse same.IndexOf("390") >= 0 OrElse same.IndexOf("360") >= 0) Then
                    d = 1
                    Exit For
                Else
                    If (dnas(i).seq.Equals(dnas(0).seq)) Then
                        d = 2
                        Exit For
                    End If
                End If


            End If

        Next
        '------------
        'focus
        '------------

        For i As Integer = 1 To dnas.Length - 1
            ' has marks the first mismatching reference; when every reference matches, no columns
            ' or rows are added.
            If (dnas(i).unlike <> 0) Then
                has = i
                Exit For
            End If
        Next


        '-----------------
        ' display site
        '------------

        Dim lines2() As Integer = {-1}
        If (has >= 0) Then
            lines2 = New Integer(dnas(has).diff.Length - 1) {}

            Array.Copy(dnas(has).diff, lines2, dnas(has).diff.Length)

            Dim temp As Integer = lines2.Length

            ' Columns are the union of the shifted positions of every record with mismatches,
            ' seeded from has, with duplicates skipped by IndexOf.
            For i As Integer = 0 To dnas.Length - 1
                If dnas(i).unlike <> 0 Then
                    For w As Integer = 0 To dnas(i).diff.Length - 1
                        If Array.IndexOf(lines2, dnas(i).diff(w)) < 0 Then
                            temp += 1
                            ReDim Preserve lines2(temp - 1)
                            lines2(temp - 1) = dnas(i).diff(w)

                        End If
                    Next
                End If
            Next

            ' Sorted ascending so that columns run left to right along the sequence.
            Array.Sort(lines2)

            Dim c As String

            For a As Integer = 0 To lines2.Length - 1

                ' Headers are 1-based, so position 45 is labelled 46, matching Mid's 1-based index
                ' used for the cells.
                Me.ListView.Columns.Add((lines2(a) + 1).ToString, 40, HorizontalAlignment.Center)
            Next

            Dim item0 As New ListViewItem(dnas(0).name)
            ' Turned off so each cell's own BackColor is drawn instead of the row style.
            item0.UseItemStyleForSubItems = False
            For a As Integer = 0 To lines2.Length - 1

                ' Query cells colour only A, T, G and C; a '-' or any other character keeps the
                ' default colour.
                c = Mid(dnas(0).seq, lines2(a) + 1, 1)

                Dim subItem As ListViewItem.ListViewSubItem = item0.SubItems.Add(c)


                If (c = "A") Then
                    subItem.BackColor = Color.Red
                End If


                If (c = "T") Then
                    subItem.BackColor = Color.LightBlue
                End If
                If (c = "G") Then
                    subItem.BackColor = Color.Yellow
                End If

                If (c = "C") Then
                    subItem.BackColor = Color.DarkGreen
                End If

            Next

            Me.ListView.Items.Add(item0)


            For i As Integer = 1 To dnas.Length - 1
                Dim item1 As New ListViewItem(dnas(i).name)
                item1.UseItemStyleForSubItems = False
                For j As Integer = 0 To lines2.Length - 1
                    If (Array.IndexOf(dnas(i).diff, lines2(j)) >= 0) Then

                        ' The cell shows the reference's character at the shared column position,
                        ' so its own shifted sites can fall under other columns than the query's;
                        ' Mid yields "" beyond the sequence end.
                        c = Mid(dnas(i).seq, lines2(j) + 1, 1)

                        Dim subItem As ListViewItem.ListViewSubItem = item1.SubItems.Add(c)


                        If (c = "A") Then
                            subItem.BackColor = Color.Red
                        End If


                        If (c = "T") Then

                            subItem.BackColor = Color.LightBlue
                        End If
                        If (c = "G") Then

                            subItem.BackColor = Color.Yellow
                        End If

                        If (c = "C") Then

                            subItem.BackColor = Color.DarkGreen
                        End If
                        ' Unlike the query row, gaps in reference rows are shaded light gray.
                        If (c = "-") Then
                            subItem.BackColor = Color.LightGray
                        End If
                    Else


                        c = Mid(dnas(i).seq, lines2(j) + 1, 1)

                        Dim subItem As ListViewItem.ListViewSubItem = item1.SubItems.Add(c)


                        If (c = "A") Then
                            subItem.BackColor = Color.Red
                        End If


                        If (c = "T") Then

                            subItem.BackColor = Color.LightBlue
                        End If
                        If (c = "G") Then

                            subItem.BackColor = Color.Yellow
                        End If

                        If (c = "C") Then

                            subItem.BackColor = Color.DarkGreen
                        End If
                        If (c = "-") Then
                            subItem.BackColor = Color.LightGray
                        End If
                    End If
                Next
                Me.ListView.Items.Add(item1)
            Next
        End If
        '-----------------------
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The value of d set in the constructor decides which message or form follows; each check
        ' is separate, and only one can match.
        If (d = 0) Then
            MessageBox.Show("Error: Unexpected gaps or mutation sites in barcoding site." & vbNewLine & "Identification stopped." & vbNewLine & "Please check your sequence quality or reverse and complement your input sequence.", "Error")

        End If
        If (d = 1) Then

            '------------
            'output
            '------------
            Dim out1 As New Form12
            out1.Show()
        End If
        If (d = 2) Then

            ' same carries the matched reference name into the next step.
            Iden.Action(same)
        End If
        If (d = 3) Then
            Form11.Action(same)
        End If
    End Sub
End Class
