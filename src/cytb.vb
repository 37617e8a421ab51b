' Reads the FASTA alignment result\seqsa.fa from the current directory into Dna records and moves
' the record whose name contains "your" into slot 0 as the reference. It then checks seven fixed
' positions of every other record against that reference. The mismatch counts set the code d and
' the matching name same, and Button1_Click later uses both to choose what happens next. When any
' record mismatches, ListView gets one column per collected position, with each cell coloured by
' base. All of this work happens in the constructor.
Imports System.IO

Public Class cytb
	Public same As String = ""
	Public d As Integer
	Sub New()
		' 此為設計工具所需的呼叫。
		InitializeComponent()
		' 在 InitializeComponent() 呼叫之後加入任何初始設定。

		Dim app_path As String = System.IO.Directory.GetCurrentDirectory
		' A blank anywhere in the path stops loading. d then keeps its default of 0, so the button
		' reports an error.
		If app_path.IndexOf(" ") >= 0 Then
			MessageBox.Show("Application-path should not contains blank. Please rename the foldername then try again.")
			Exit Sub
		End If
		Dim txt As String = File.ReadAllText(app_path & "\result\seqsa.fa")
		' There is one slot per '>' character, so three headers give indices 0 to 2.
		Dim dna(Len(txt) - Len(Replace(txt, ">", "")) - 1) As Dna
		For i As Integer = 0 To dna.Length - 1
			dna(i) = New Dna
		Next
		Dim ss As String = Replace(txt, ">", "")
		' Line breaks become '$' separators and runs of blank lines collapse, so "a\r\n\r\nb"
		' gives "a$b". Each header and each sequence must therefore sit on a single line.
		ss = Replace(ss, vbCrLf, "$")
		Do While InStr(ss, "$$") > 0
			ss = Replace(ss, "$$", "$")
		Loop
		ss = Replace(ss, vbLf, "")
		ss = Replace(ss, vbCr, "")
		Dim i2 As Integer = 0
		Dim switchflag As Boolean = True
		' Pieces alternate between header and sequence, and i2 advances after each sequence.
		' Pieces beyond the last slot, such as a trailing empty one, are skipped.
		For Each st As String In ss.Split("$"c)
			If i2 >= dna.Length Then Exit For
			If switchflag Then
				Dim i3 As Integer = st.IndexOf(" ")
				' The name is cut at its first space, unless that space is the first character.
				If i3 > 0 Then st = st.Substring(0, i3)
				st = Replace(st, "_", " ")
				dna(i2).name = st
			Else
				dna(i2).seq = st
				' Each record gets a fresh array holding the same seven positions, which is then
				' shifted separately for that record.
				dna(i2).diff = {23, 96, 209, 325, 480, 624, 645}
				i2 += 1
			End If
			switchflag = Not switchflag
		Next
		' These hold the original first record, which is swapped into the slot where the "your"
		' record was found.
		Dim n As String = dna(0).name
		Dim s As String = dna(0).seq
		For i As Integer = 1 To dna.Length - 1
			If InStr(dna(i).name, "your") <> 0 Then
				dna(0).name = "your sequence"
				dna(0).seq = dna(i).seq
				dna(i).name = n
				dna(i).seq = s
				Exit For
			End If
		Next
		' Every gap up to the last non-gap character adds one to all seven positions of this
		' record. dna(0).diff is never shifted.
		For i2 = 1 To dna.Length - 1
			Dim c3() As Char = dna(i2).seq.ToCharArray
			Dim num As Integer = c3.Length - 1
			Dim h As Integer
			For h = c3.Length - 1 To 0 Step -1
				If c3(h) <> "-" Then Exit For
				num -= 1
			Next
			For h = 0 To num
				If c3(h) = "-" Then
					For l As Integer = 0 To 6
						dna(i2).diff(l) += 1
					Next
				End If
			Next
			' These name-specific fixed offsets are applied after the gap shift.
			If dna(i2).name.IndexOf("KU372243") >= 0 Then
				For l As Integer = 0 To 6
					dna(i2).diff(l) -= 31
				Next
			End If
			If dna(i2).name.IndexOf("KU372248") >= 0 Then
				For l As Integer = 0 To 6
					dna(i2).diff(l) -= 134
				Next
			End If
		Next
		Dim c1() As Char = dna(0).seq.ToCharArray
		For i As Integer = 1 To dna.Length - 1
			Dim c2() As Char = dna(i).seq.ToCharArray
			For h As Integer = 0 To 6
				' The record's position diff(h) is compared with the reference's position diff(h),
				' so unlike ends between 0 and 7.
				If c2(dna(i).diff(h)) <> c1(dna(0).diff(h)) Then
					dna(i).unlike += 1
				End If
			Next
		Next
		Dim differing As Integer = -1
		d = 0
		' Any zero-mismatch record sets d to 3 and same to its name, and a later one overwrites an
		' earlier one. An identical sequence settles d as 1 or 2, depending on the name
		' substrings, and ends the search.
		For i As Integer = 1 To dna.Length - 1
			If dna(i).unlike = 0 Then
				same = dna(i).name
				d = 3
				If dna(i).seq.Equals(dna(0).seq) Then
					If same.IndexOf("246") >= 0 OrElse same.IndexOf("250") >= 0 OrElse same.IndexOf("253") >= 0 OrElse same.IndexOf("251") >= 0 Then
						d = 1
						Exit For
					Else
						d = 2
						Exit For
					End If
				End If
			End If
		Next
		Dim listt() As Integer = {-1}
		' differing ends as the index of the last record with any mismatch, or -1 when there is
		' none.
		For i As Integer = 1 To dna.Length - 1
			If dna(i).unlike <> 0 Then differing = i
		Next
		If differing >= 0 Then
			ReDim listt(dna(differing).diff.Length - 1)
			Array.Copy(dna(differing).diff, listt, dna(differing).diff.Length)
			Dim count As Integer = listt.Length
			' The column list becomes the union of the shifted positions of every mismatching
			' record, seeded from the last one and then sorted.
			For i As Integer = 0 To dna.Length - 1
				If dna(i).unlike <> 0 Then
					For j As Integer = 0 To dna(i).diff.Length - 1
						If Array.IndexOf(listt, dna(i).diff(j)) < 0 Then
							count += 1
							ReDim Preserve listt(count - 1)
							listt(count - 1) = dna(i).diff(j)
						End If
					Next
				End If
			Next
			Array.Sort(listt)
			For i As Integer = 0 To listt.Length - 1
				' Headers are one-based, so stored position 23 shows as "24".
				ListView.Columns.Add((listt(i) + 1).ToString, 40, HorizontalAlignment.Center)
			Next
			Dim aa As String
			Dim li As ListViewItem = New ListViewItem(dna(0).name)
			li.UseItemStyleForSubItems = False
			For k As Integer = 0 To listt.Length - 1
				' Mid is one-based, hence the +1 to read the zero-based position.
				aa = Mid(dna(0).seq, listt(k) + 1, 1)
				Dim z As ListViewItem.ListViewSubItem = li.SubItems.Add(aa)
				If aa = "A" Then
					z.BackColor = Color.Red
				End If
				If aa = "T" Then
					z.BackColor = Color.LightBlue
				End If
				If aa = "G" Then
					z.BackColor = Color.Yellow
				End If
				If aa = "C" Then
					z.BackColor = Color.DarkGreen
				End If
			Next
			ListView.Items.Add(li)
			' The loop starts at 0, so the reference also gets a second row. Each cell shows that
			' record's own base at the shared column.
			For i As Integer = 0 To dna.Length - 1
				li = New ListViewItem(dna(i).name)
				li.UseItemStyleForSubItems = False
				For k As Integer = 0 To listt.Length - 1
					If Array.IndexOf(dna(i).diff, listt(k)) >= 0 Then
						aa = Mid(dna(i).seq, listt(k) + 1, 1)
						Dim z As ListViewItem.ListViewSubItem = li.SubItems.Add(aa)
						If aa = "A" Then
							z.BackColor = Color.Red
						ElseIf aa = "T" Then
							z.BackColor = Color.LightBlue
						ElseIf aa = "G" Then
							z.BackColor = Color.Yellow
						ElseIf aa = "C" Then
							z.BackColor = Color.DarkGreen
						ElseIf aa = "-" Then
							z.BackColor = Color.LightGray
						End If
					Else
						aa = Mid(dna(i).seq, listt(k) + 1, 1)
						Dim z As ListViewItem.ListViewSubItem = li.SubItems.Add(aa)
						If aa = "A" Then
							z.BackColor = Color.Red
						ElseIf aa = "T" Then
							z.BackColor = Color.LightBlue
						ElseIf aa = "G" Then
							z.BackColor = Color.Yellow
						ElseIf aa = "C" Then
							z.BackColor = Color.DarkGreen
						ElseIf aa = "-" Then
							z.BackColor = Color.LightGray
						End If
					End If
				Next
				ListView.Items.Add(li)
			Next
		End If
	End Sub

	Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
		' d is set in the constructor: 0 shows the error, 1 opens a new Idc, and 2 and 3 pass same
		' on.
		If d = 0 Then MessageBox.Show("Error: Unexpected gaps or mutation sites in barcoding site." & vbCrLf & "Identification stopped." & vbCrLf & "Please check your sequence.", "Error")
		If d = 1 Then
			Dim idc As New Idc
			idc.Show()
		End If
		If d = 2 Then Iden.Action(same)
		If d = 3 Then
			Form11.Action(same)
		End If
	End Sub
End Class
