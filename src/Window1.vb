' Lists the FASTA databases found in the "database" folder under the working directory and builds
' an aligned PHYLIP input from one of them plus a pasted sequence. The constructor fills ComboBox
' with the part of each .fa file name before its last space, and the selection handler fills
' ComboBox1 with the remaining parts of the matching files. Button2 joins the two box texts back
' into a file name, checks the pasted sequence, appends it to that file as result\seq.fa, runs
' muscle.exe to write result\seqsa.fa, then splits the alignment into Dna records. Those records
' go to result\name.txt and result\seqp.phy in the same order before Window5 opens. Every file
' under result is overwritten on each run.
Imports System.IO

Public Class Window1
    Public Sub New()

        ' 此为设计器所必需。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        '显示数据库
        Dim path As String = Directory.GetCurrentDirectory + "\database"
        ' The database folder is looked up relative to the current working directory, not the
        ' executable's folder, so launching from elsewhere shows this message.
        If Not My.Computer.FileSystem.DirectoryExists(path) Then
            MessageBox.Show("Please create filefolder ""database"" and copy the .fa files in the filefolder.")
        ElseIf path.IndexOf(" ") >= 0 Then
            MessageBox.Show("Application-path should not contains blank. Please rename the foldername then try again.")
        Else
            ' Each file name becomes a group name: for "database\Mammalia COI.fa" the text after
            ' the last separator is "Mammalia COI.fa", its last space is at 8, giving "Mammalia";
            ' for "Aves.fa" there is no space, so the text before the last dot gives "Aves".
            Dim pathList As String() = Directory.GetFiles(path, "*.fa")
            ComboBox.BeginUpdate()
            For Each filepath In pathList
                Dim i As Integer = filepath.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1
                filepath = filepath.Substring(i)
                i = filepath.LastIndexOf(" ")
                ' A space at position 0 is treated like no space, so " X.fa" is listed as " X".
                If i > 0 Then
                    filepath = filepath.Substring(0, i)
                Else
                    i = filepath.LastIndexOf(".")
                    filepath = filepath.Substring(0, i)
                End If
                'Loop in the Combobox item to avoid duplicate items
                Dim flag As Boolean = True
                ' A linear scan over the items already added keeps each group name once, even when
                ' several files share it.
                For Each name As String In ComboBox.Items
                    If filepath = name Then
                        flag = False
                        Exit For
                    End If
                Next
                If flag Then
                    ComboBox.Items.Add(filepath)
                End If


            Next
            ' Matches the BeginUpdate above so the list is redrawn once after all additions.
            ComboBox.EndUpdate()
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds ComboBox1 from scratch on each selection, using the same file-name parsing as the
    ''' constructor.
    ''' </summary>
    Private Sub ComboBox_SelectionChanged(sender As Object, e As EventArgs) Handles ComboBox.SelectedIndexChanged
        ComboBox1.Items.Clear()
        Dim path As String = Directory.GetCurrentDirectory + "\database"
        Dim taxon As String = ComboBox.SelectedItem.ToString()
        Dim pathList As String() = Directory.GetFiles(path, "*.fa")
        ComboBox1.BeginUpdate()
        For Each filepath In pathList
            Dim i As Integer = filepath.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1
            filepath = filepath.Substring(i)
            i = filepath.LastIndexOf(" ")
            ' Files without a space in their name never contribute to ComboBox1, so for such a
            ' group it stays empty and its Text is "".
            If i > 0 Then
                Dim str As String = filepath.Substring(0, i)
                If str = taxon Then
                    filepath = filepath.Substring(i)
                    i = filepath.LastIndexOf(".")
                    filepath = filepath.Substring(0, i)
                    'loop in the combobox1 item to avoid duplicate items.
                    Dim flag As Boolean = True
                    For Each name As String In ComboBox1.Items
                        If filepath = name Then
                            flag = False
                            Exit For
                        End If
                    Next
                    If flag Then
                        ComboBox1.Items.Add(filepath)
                    End If
                End If
            End If
        Next
        ComboBox1.EndUpdate()
    End Sub


    ''' <summary>
    ''' Opens a new Window4 with its second tab (index 1) already selected.
    ''' </summary>
    Private Sub Button_Click(sender As Object, e As EventArgs) Handles Button.Click
        Dim window As New Window4
        window.TabControl1.SelectedIndex = 1
        window.Show()
    End Sub
    '生成FASTA文件
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim appDir As String = Directory.GetCurrentDirectory    'get directory of appliacation
        ' Any space anywhere in the working directory stops the whole run here, before the result
        ' folder is created.
        If appDir.IndexOf(" ") >= 0 Then
            MessageBox.Show("Application-path should not contains blank. Please rename the foldername then try again.")
        Else
            Dim resultpath As String = appDir + "\result"   'The result path
            If Not My.Computer.FileSystem.DirectoryExists(resultpath) Then
                My.Computer.FileSystem.CreateDirectory(resultpath)
            End If
            Dim musclepath As String = appDir + "\muscle.exe"          'Get path of muscle.exe
            'Find whether the muscle.exe exists
            If Not My.Computer.FileSystem.FileExists(musclepath) Then
                MsgBox("muscle.exe not found." + vbCrLf + "Please copy muscle.exe to " + appDir)
            Else
                'Check whether the name of database is selected
                If ComboBox.Text = "" Then
                    MessageBox.Show("Please choose a databank.", "Warning")
                Else
                    ' For group "Mammalia" and part " COI" this gives "database\Mammalia COI.fa";
                    ' with ComboBox1 empty it gives "database\Aves.fa".
                    Dim datapath As String = appDir + "\database\" + ComboBox.Text + ComboBox1.Text + ".fa"
                    'Check whether the dataseq file exists
                    If Not My.Computer.FileSystem.FileExists(datapath) Then
                        MsgBox(ComboBox.Text + ComboBox1.Text + ".fa not found." + vbCrLf + "Please copy the data-file to " + appDir + "\database")
                    Else
                        ' Upper-casing lets lowercase input pass the check below, which deletes
                        ' every allowed code letter, each kind of line break and spaces; any
                        ' character left over means illegal input, while empty input passes.
                        Dim seq As String = TextBox.Text.ToUpper
                        '检查输入合法
                        If Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(seq, "A", ""), "G", ""), "T", ""), "C", ""), "Y", ""), "R", ""), "S", ""), "W", ""), "K", ""), "M", ""), "B", ""), "H", ""), "D", ""), "V", ""), "N", ""), vbCrLf, ""), vbCr, ""), vbLf, ""), " ", "") <> "" Then
                            MessageBox.Show("Ilegal input", "Warning")
                        Else
                            '将N展开
                            Dim i As Integer
                            ' Each ambiguity code present is handled in the fixed order Y, R, S,
                            ' W, K, M, B, H, D, V: Form10.Action gets the 1-based position of its
                            ' first occurrence, a result of 2 abandons the run, and any other
                            ' result turns every copy of that letter into N. For "ACYGS",
                            ' Action(3) is asked about Y, then Action(5) about the S.
                            If seq.IndexOf("Y") >= 0 Then
                                i = seq.IndexOf("Y") + 1
                                i = Form10.Action(i)
                                If i <> 2 Then
                                    seq = Replace(seq, "Y", "N")
                                Else : Exit Sub
                                End If
                            End If
                            If seq.IndexOf("R") >= 0 Then
                                i = seq.IndexOf("R") + 1
                                i = Form10.Action(i)
                                If i <> 2 Then
                                    seq = Replace(seq, "R", "N")
                                Else
                                    Exit Sub
                                End If
                            End If
                            ' Written differently from the other blocks but with the same effect:
                            ' exit on 2, otherwise replace with N.
                            If seq.IndexOf("S") >= 0 Then
                                i = seq.IndexOf("S") + 1
                                i = Form10.Action(i)
                                If i = 2 Then
                                    Exit Sub
                                End If
                                seq = Replace(seq, "S", "N")
                            End If
                            If seq.IndexOf("W") >= 0 Then
                                i = seq.IndexOf("W") + 1
                                i = Form10.Action(i)
                                If i <> 2 Then
                                    seq = Replace(seq, "W", "N")
                                Else
                                    Exit Sub
                                End If
                            End If
                            If seq.IndexOf("K") >= 0 Then
                                i = seq.IndexOf("K") + 1
                                i = Form10.Action(i)
                                If i <> 2 Then
                                    seq = Replace(seq, "K", "N")
                                Else
                                    Exit Sub
                                End If
                            End If
                            If seq.IndexOf("M") >= 0 Then
                                i = seq.IndexOf("M") + 1
                                i = Form10.Action(i)
                                If i <> 2 Then
                                    seq = Replace(seq, "M", "N")
                                Else
                                    Exit Sub
                                End If
                            End If
                            If seq.IndexOf("B") >= 0 Then
                                i = seq.IndexOf("B") + 1
                                i = Form10.Action(i)
                                If i <> 2 Then
                                    seq = Replace(seq, "B", "N")
                                Else
                                    Exit Sub
                                End If
                            End If
                            If seq.IndexOf("H") >= 0 Then
                                i = seq.IndexOf("H") + 1
                                i = Form10.Action(i)
                                If i <> 2 Then
                                    seq = Replace(seq, "H", "N")
                                Else
                                    Exit Sub
                                End If
                            End If
                            If seq.IndexOf("D") >= 0 Then
                                i = seq.IndexOf("D") + 1
                                i = Form10.Action(i)
                                If i <> 2 Then
                                    seq = Replace(seq, "D", "N")
                                Else
                                    Exit Sub
                                End If
                            End If
                            If seq.IndexOf("V") >= 0 Then
                                i = seq.IndexOf("V") + 1
                                i = Form10.Action(i)
                                If i <> 2 Then
                                    seq = Replace(seq, "V", "N")
                                Else
                                    Exit Sub
                                End If
                            End If
                            '将每一条序列变成FASTA格式，序列命名为 your_sequence
                            Dim your_sequence As New Dna
                            ' Line breaks and spaces are removed so the pasted sequence becomes a
                            ' single line under the fixed header "your_sequence".
                            your_sequence.name = "your_sequence"
                            your_sequence.seq = Replace(seq, vbCrLf, "")
                            your_sequence.seq = Replace(your_sequence.seq, vbLf, "")
                            your_sequence.seq = Replace(your_sequence.seq, vbCr, "")
                            your_sequence.seq = Replace(your_sequence.seq, " ", "")
                            ' The leading CRLF starts the new header on its own line even when the
                            ' database file has no trailing newline.
                            Dim your_seq As String = vbCrLf + ">" + your_sequence.name + vbCrLf + your_sequence.seq

                            '将序列和数据库文件合并
                            Dim sr As String = System.IO.File.ReadAllText(datapath)  '读数据库FASTA文件
                            sr = sr + your_seq                                  '合并
                            Dim seqpath As String = appDir + "\result\seq.fa"
                            Dim symbol As String = "$" + vbCrLf
                            '使每一个序列只占两行
                            Do While (InStr(sr, vbCrLf + vbCrLf) > 0)
                                sr = Replace(sr, vbCrLf + vbCrLf, vbCrLf)
                            Loop
                            Dim toseq As String = Replace(sr, vbCrLf, symbol)
                            ' False means overwrite, so the previous seq.fa is replaced.
                            Dim fa As New StreamWriter(seqpath, False)
                            fa.Write(toseq)                                         '写
                            fa.Close()                                              '关闭

                            ' 检查fa文件是否生成
                            If Not My.Computer.FileSystem.FileExists(seqpath) Then
                                MessageBox.Show("Please wait a minute.")
                            End If
                            Dim sequence As String = System.IO.File.ReadAllText(seqpath)    '读FASTA文件，保证fa写入完成
                            ' Rereads seq.fa until its text equals what was written; the loop ends
                            ' only when they match, with no delay or limit.
                            Do While sequence.Equals(toseq) = False
                                sequence = System.IO.File.ReadAllText(seqpath)
                            Loop
                            '使用muscle进行序列排列
                            Dim arguments1 As String = "-in """ + seqpath + """ -fastaout """ + appDir + "\result\seqsa.fa"""
                            Dim muscleProcess As New Process()
                            With muscleProcess.StartInfo
                                .FileName = musclepath
                                .Arguments = arguments1
                            End With
                            muscleProcess.Start()
                            ' Blocks this handler, and the window with it, until muscle exits; the
                            ' exit code is not looked at.
                            muscleProcess.WaitForExit()
                            muscleProcess.Close()

                            '检查seqsa.fa文件
                            Dim SAfapath As String = appDir + "\result\seqsa.fa"
                            Dim SAsr As String = System.IO.File.ReadAllText(SAfapath)    '读排列后的FASTA文件 
                            SAsr = Replace(SAsr, ">", vbCrLf + ">")
                            SAsr = Replace(SAsr, "$", vbCrLf)
                            SAsr = SAsr.Substring(1, Len(SAsr) - 2)
                            Dim SAfa As New StreamWriter(SAfapath, False)
                            SAfa.Write(SAsr)                                         '写
                            SAfa.Close()

                            If Not My.Computer.FileSystem.FileExists(SAfapath) Then
                                MessageBox.Show("Please wait a minute.")
                            End If
                            ' 检查seqsa.fa是否写入成功
                            Dim SAcheck As String = System.IO.File.ReadAllText(SAfapath)
                            ' Same reread-until-equal wait as for seq.fa, now for the rewritten
                            ' seqsa.fa.
                            Do While Not SAcheck.Equals(SAsr)
                                SAcheck = System.IO.File.ReadAllText(SAfapath)
                            Loop

                            sr = SAsr
                            ' The record count is the number of ">" characters, which holds only
                            ' while no name or sequence contains one.
                            Dim num As Integer = (Len(sr) - Len(Replace(sr, ">", ""))) '序列数目
                            Dim arr(num - 1) As Dna                                         '定义数组
                            For i = 0 To arr.Length - 1
                                arr(i) = New Dna
                            Next
                            ' Headers lose ">", CRLF becomes "$" and stray LFs vanish, so the
                            ' split pieces alternate name, sequence, name, and so on. An empty
                            ' piece, such as one from two adjacent markers, shifts this pairing
                            ' for every later record.
                            Dim fa1 As String = Replace(Replace(Replace(sr, ">", ""), vbCrLf, "$"), vbLf, "") '将每个fasta串开头的>去掉，换行符去掉,用$作为段落标志
                            Dim operationIndex As Integer = 0
                            Dim nameline As Boolean = True
                            Dim index As Integer = 0
                            For Each line As String In fa1.Split("$"c)
                                ' Pieces beyond num records are ignored.
                                If operationIndex >= arr.Length Then
                                    Exit For
                                End If
                                If nameline Then
                                    ' Only the part of a header before its first space is kept:
                                    ' "seq1 human" gives "seq1".
                                    index = line.IndexOf(" ")
                                    If index > 0 Then
                                        arr(operationIndex).name = line.Substring(0, index) '名字
                                    Else
                                        arr(operationIndex).name = line  '名字
                                    End If
                                Else
                                    arr(operationIndex).seq = line  '序列
                                    operationIndex = operationIndex + 1
                                End If
                                nameline = Not nameline   '非名字即为序列，所以每次循环后即更换

                            Next
                            '将名字写入文件，作为后面建树的对应
                            Dim nampath As String = appDir + "\result\name.txt"
                            Dim name As New StreamWriter(nampath, False)
                            ' Names are written in array order, so line n+1 of name.txt names the
                            ' sequence numbered n in seqp.phy.
                            For i = 0 To arr.Length - 1
                                name.WriteLine(arr(i).name)                 '名字写入
                            Next
                            name.Close()

                            '将序列写入文件
                            Dim phypath As String = appDir + "\result\seqp.phy"
                            Dim phy As New StreamWriter(phypath, False)
                            ' The PHYLIP header is the record count and the length of the first
                            ' sequence, which matches the rest only if the alignment gave every
                            ' sequence the same length.
                            phy.WriteLine(arr.Length.ToString() + " " + Len(arr(0).seq).ToString())
                            For i = 0 To arr.Length - 1
                                ' The 0-based index stands in for the name, and name.txt maps it
                                ' back.
                                phy.WriteLine(i)                            '序列编号
                                phy.WriteLine(arr(i).seq)                      '序列写入
                            Next
                            phy.Close()

                            '检查seqp.phy文件是否已经生成并且写入成功
                            If Not My.Computer.FileSystem.FileExists(phypath) Then
                                MessageBox.Show("Please wait a minute.")
                            End If
                            ' 检查seq.phy是否写入成功
                            Dim PHYcheck As String = System.IO.File.ReadAllText(phypath)
                            ' Waits until the last record's sequence text is found in the reread
                            ' file, again with no limit.
                            Do While PHYcheck.IndexOf(arr(num - 1).seq) < 0
                                PHYcheck = System.IO.File.ReadAllText(phypath)
                            Loop

                            '进入下一个内容
                            Dim nextWindow As New Window5
                            nextWindow.Show()
                        End If

                    End If
                End If

            End If
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' This prompt text contains letters such as E and P, so submitting it unchanged fails the
        ' input check as illegal.
        TextBox.Text = "Please paste DNA sequences here."
    End Sub
End Class
