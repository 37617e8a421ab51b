' Reads the alignment in result\seqsa.fa, ranks the reference records by how far each is from the
' query record, and plots a summary of those distances. The constructor parses the file, puts the
' record whose name contains "your" in slot 0 and compares every other record against it. It fills
' labels for the three closest records, then fills the fields dnaas, dnaan, aver and minr from up
' to ten closest references. Button1_Click reads only those fields. It draws the plot into an
' enlarged bitmap, shows it and writes it to result\analysis.png.
Imports System.IO

Public Class Window7
    ''' <summary>
    ''' Names of the top references, kept in the same order as dnaas after the final sort.
    ''' </summary>
    Dim dnaan() As String
    ''' <summary>
    ''' For each top reference, the mean of its smallest distances to the other top references,
    ''' sorted ascending. The plot's vertical range comes from its last element.
    ''' </summary>
    Dim dnaas() As Single
    ''' <summary>
    ''' The query's unlikerate to its closest reference.
    ''' </summary>
    Dim minr As Single
    ''' <summary>
    ''' Mean of the dnaas values. It starts at 0 and is summed once, in the constructor, and it sets
    ''' the band boundaries of the plot.
    ''' </summary>
    Dim aver As Single

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.Width = 661
        Me.Height = 165

        '---------------------------------对p-distance作图
        Dim MyPath = System.IO.Directory.GetCurrentDirectory
        ' Leaving here keeps dnaas and dnaan Nothing, which Button1_Click checks.
        If MyPath.IndexOf(" ") >= 0 Then
            MessageBox.Show("Application-path should not contains blank. Please rename the foldername then try again.")
            Exit Sub
        End If

        '读取seqsa.fa文件的所有相似序列
        Dim vstrseq As String
        Dim mDna As Dna()    '动态数组
        vstrseq = IO.File.ReadAllText(MyPath + "\result\seqsa.fa")
        ' Sized by the number of ">" characters, found as the length lost by removing them. Four
        ' headers give indices 0 to 3.
        ReDim mDna(Len(vstrseq) - Len(Replace(vstrseq, ">", "")) - 1)
        Dim ii As Integer
        For ii = 0 To mDna.Length - 1
            mDna(ii) = New Dna
        Next
        Dim itmp As Integer
        itmp = 0
        Dim nameline As Boolean = True
        Dim vname, vseq As String
        ' Each CRLF becomes "$" and any other LF is dropped, so every record must be one header
        ' line followed by exactly one sequence line; nameline alternates between the two.
        vstrseq = Replace(Replace(Replace(vstrseq, ">", ""), vbCrLf, "$"), vbLf, "")
        Dim vData() As String = vstrseq.Split(New Char() {"$"c})
        For Each seq As String In vData
            ' Pieces beyond the counted records, like the one after a final line break, are ignored.
            If itmp >= mDna.Length Then Exit For
            If nameline Then
                Dim strIndex As Integer
                strIndex = seq.IndexOf(" ")
                ' A space at position 0 is kept, since only an index above 0 truncates.
                If strIndex > 0 Then
                    seq = seq.Substring(0, strIndex)
                End If
                ' Underscores become spaces after truncation, so ">Homo_sapiens acc1" gives "Homo
                ' sapiens".
                seq = Replace(seq, "_", " ")
                mDna(itmp).name = seq
            Else
                mDna(itmp).seq = seq
                itmp = itmp + 1
            End If
            nameline = Not nameline
        Next
        ' The first record is kept so it can be swapped into the slot that the query record
        ' leaves.
        vname = mDna(0).name
        vseq = mDna(0).seq
        Dim m As Integer
        For m = 1 To mDna.Length - 1
            ' The first record from index 1 whose name contains "your" trades places with record
            ' 0, which is then named "your_seq". If none matches, record 0 stays as read.
            If InStr(mDna(m).name, "your") <> 0 Then
                mDna(0).name = "your_seq"
                mDna(0).seq = mDna(m).seq
                mDna(m).name = vname
                mDna(m).seq = vseq
                Exit For
            End If
        Next

        ' Each reference is compared with the query. The unlike and unlikerate values read below
        ' are those left by these calls.
        For n = 1 To mDna.Length - 1
            mDna(n).Compare(mDna(0))
        Next

        Dim tmp As New Dna
        Dim j As Integer
        ' Pass i moves the smallest unlikerate from position i-1 onward into position i-1. After
        ' passes 2 to 11, positions 1 to 10 hold the ten lowest rates in ascending order, and
        ' later positions stay unordered. The loop stops early when there are fewer records.
        For i = 2 To 11 '选择第二个元素
            If mDna.Length <= i Then Exit For
            For j = i To mDna.Length - 1
                If mDna(j).unlikerate < mDna(i - 1).unlikerate Then '如果选择的元素比已排序的元素小
                    tmp = mDna(j).Copy
                    mDna(j) = mDna(i - 1).Copy
                    mDna(i - 1) = tmp.Copy
                End If
            Next
        Next
        ' Number of top references used, at most 10. With six records, m1 is 5.
        Dim m1 As Integer = 10
        If mDna.Length <= 10 Then m1 = mDna.Length - 1

        ' At least two records must exist. Rows two and three are filled only when those records
        ' exist.
        TextBox1.Text = mDna(1).name
        ' The rate is shown as a percent, so 0.01234567 appears as 1.23457%.
        lb1.Text = "The nucleotide differences: " & mDna(1).unlike.ToString & "     Different rate: " & Math.Round(mDna(1).unlikerate * 100, 5).ToString & "%"
        If mDna.Length > 2 Then
            TextBox2.Text = mDna(2).name
            lb2.Text = "The nucleotide differences: " & mDna(2).unlike.ToString & "     Different rate: " & Math.Round(mDna(2).unlikerate * 100, 5).ToString & "%"
        End If
        If mDna.Length > 3 Then
            TextBox3.Text = mDna(3).name
            lb3.Text = "The nucleotide differences: " & mDna(3).unlike.ToString & "     Different rate: " & Math.Round(mDna(3).unlikerate * 100, 5).ToString & "%"
        End If

        ' Taken before the loop below, which calls Compare between references and reads unlikerate
        ' after each call.
        minr = mDna(1).unlikerate
        ReDim dnaas(m1 - 1)
        ReDim dnaan(m1 - 1)
        ' One slot for each of the other top references.
        Dim da(m1 - 2) As Single
        ' For each top reference i, the rates to the other m1-1 references are gathered into da.
        For i = 1 To m1
            dnaan(i - 1) = mDna(i).name
            dnaas(i - 1) = 0
            For k = 1 To m1
                If k <> i Then
                    mDna(i).Compare(mDna(k))
                    ' The index skips i itself. With i=3, k=1 and k=2 go to slots 0 and 1, and k=4
                    ' to 10 go to slots 2 to 8.
                    da(If(k < i, k - 1, k - 2)) = mDna(i).unlikerate
                End If
            Next
            Dim x As Single, p As Integer
            ' Insertion sort of da, ascending.
            For j = 1 To m1 - 2
                x = da(j)
                p = j - 1
                Do While (p >= 0) AndAlso (da(p) > x) ' 查找元素x应该出现的位置 
                    da(p + 1) = da(p)
                    p = p - 1
                Loop
                da(p + 1) = x
            Next

            ' Five nearest neighbours are averaged, or all m1-1 others when m1 is 5 or less. With
            ' m1=4, the mean covers 3 values.
            Dim m01 As Integer = 5
            If m1 <= 5 Then m01 = m1 - 1
            For j = 1 To m01
                dnaas(i - 1) += da(j - 1)
            Next
            dnaas(i - 1) = dnaas(i - 1) / m01
            aver += dnaas(i - 1)
        Next
        ' The sum of the m1 means becomes their average.
        aver = aver / m1
        ' Insertion sort of dnaas, ascending. Names move in step, so dnaan(i) still labels
        ' dnaas(i).
        For i = 1 To m1 - 1
            Dim x As Single, xdes As String, jj As Integer
            x = dnaas(i)
            xdes = dnaan(i)
            jj = i - 1
            Do While (jj >= 0) AndAlso (dnaas(jj) > x) ' 查找元素x应该出现的位置 
                dnaas(jj + 1) = dnaas(jj)
                dnaan(jj + 1) = dnaan(jj)
                jj = jj - 1
            Loop
            dnaas(jj + 1) = x
            dnaan(jj + 1) = xdes
        Next

    End Sub

    Private Sub button_Click(sender As Object, e As EventArgs) Handles Button.Click
        Dim f8 As New Window8
        f8.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Nothing to draw when the constructor stopped before reading the alignment.
        If dnaas Is Nothing Then Exit Sub
        ' Each heading of the help text is found and set bold, with the first one larger.
        Dim sstr As String = "How to interpret this plot?"
        Dim istar As Integer = RichTextBox1.Text.IndexOf(sstr)
        If istar <> -1 Then
            RichTextBox1.Select(istar, sstr.Length)
        End If
        RichTextBox1.SelectionFont = New Font("Arial", 10, FontStyle.Bold)

        sstr = "Red square placed outside of graph:"
        istar = RichTextBox1.Text.IndexOf(sstr)
        If istar <> -1 Then
            RichTextBox1.Select(istar, sstr.Length)
        End If
        RichTextBox1.SelectionFont = New Font("Arial", 9, FontStyle.Bold)

        sstr = "Red square in top color block:"
        istar = RichTextBox1.Text.IndexOf(sstr)
        If istar <> -1 Then
            RichTextBox1.Select(istar, sstr.Length)
        End If
        RichTextBox1.SelectionFont = New Font("Arial", 9, FontStyle.Bold)

        sstr = "Red square in second color block:"
        istar = RichTextBox1.Text.IndexOf(sstr)
        If istar <> -1 Then
            RichTextBox1.Select(istar, sstr.Length)
        End If
        RichTextBox1.SelectionFont = New Font("Arial", 9, FontStyle.Bold)

        sstr = "Red square in bottom color block:"
        istar = RichTextBox1.Text.IndexOf(sstr)
        If istar <> -1 Then
            RichTextBox1.Select(istar, sstr.Length)
        End If
        RichTextBox1.SelectionFont = New Font("Arial", 9, FontStyle.Bold)

        ' The form is enlarged to reveal the plot and the help text.
        Me.Width = 1035
        Me.Height = 486


        '----------------------------------adjust coordinate------------------------------------
        Dim grap As System.Drawing.Graphics
        grap = PictureBox1.CreateGraphics
        ' Everything is drawn at mult times the PictureBox size. Coordinates in box units are
        ' multiplied by mult, and fontsize is added as a fixed vertical offset in output pixels.
        Dim mult As Integer = 5
        Dim fontsize As Integer = 20  '改变纵坐标
        Dim s5 As Integer = 5
        Dim font5 As Integer = 11  's5的高度

        ' The bitmap takes its resolution from the box's Graphics, which is disposed right after.
        Dim outimage As New Bitmap(PictureBox1.Width * mult, PictureBox1.Height * mult, _
                               grap)
        grap.Dispose()

        '对象是空的 - 需要分配
        grap = Graphics.FromImage(outimage)     '获得主要区域

        '清除多边形背景
        grap.Clear(PictureBox1.BackColor)

        '画笔
        Dim pen As New System.Drawing.Pen(Color.Black)
        pen.Width = mult
        '字体
        Dim fontfw As New FontFamily("Arial")
        Dim fontf As New Font(fontfw, 9 * mult, FontStyle.Regular, GraphicsUnit.Pixel, 2)


        Dim p As String
        Dim brush As New SolidBrush(Color.Black)    '文本颜色

        p = "Different rate"
        Dim p0 As New PointF(0, 0 + fontsize)
        ' Since dnaas is ascending, its last value is the largest, and it is given 1.5 times
        ' headroom. A largest value of 0.04 gives maxrate 0.06.
        Dim maxrate As Single = dnaas(dnaas.Length - 1) * 1.5
        Dim ratio As Single
        Dim wi As Single
        ' A rate v is drawn at y = (maxrate - v) * ratio * mult + fontsize, which puts maxrate at
        ' the top and 0 at the axis. With a box height of 300 and maxrate 0.06, ratio is about
        ' 4533, so a rate of 0.03 lands about 136 box pixels below the top.
        ratio = (PictureBox1.Height - 2 * font5 - 6) / maxrate
        ' The plot spans from x = 17*s5 to Width - 51*s5 - 4. That width is split into n+1 parts,
        ' so points at j*wi leave a gap at both ends.
        wi = (PictureBox1.Width - 68 * s5 - 4) / (dnaas.Length + 1)


        '注意字与图位置的顺序关系
        grap.DrawString(p, fontf, brush, p0)
        ' The label is placed at the height of the aver line.
        p0.Y = ((maxrate - aver) * ratio - font5 / 2) * mult + fontsize
        p = "Average distance"
        grap.DrawString(p, fontf, brush, p0)
        p0.X = 11 * s5 * mult
        p0.Y = ((maxrate - aver) * ratio + font5 / 2) * mult + fontsize
        p = Math.Round(aver * 100, 1).ToString & "%"
        grap.DrawString(p, fontf, brush, p0)

        p0.X = (PictureBox1.Width / 2 - 22 * s5 - 2) * mult
        p0.Y = (PictureBox1.Height - font5) * mult + fontsize / mult
        p = "Rank of different rate"
        grap.DrawString(p, fontf, brush, p0)
        pen.Color = Color.DarkGray
        ' Gray brackets on the right mark three bands: maxrate to aver, aver to aver/2, and aver/2
        ' to 0. The offsets of ±1 leave gaps between the brackets, and each bracket gets its
        ' caption.
        grap.DrawLine(pen, (PictureBox1.Width - 51 * s5 - 4) * mult, 0 + fontsize, (PictureBox1.Width - 51 * s5 - 2) * mult, 0 + fontsize)
        grap.DrawLine(pen, (PictureBox1.Width - 51 * s5 - 4) * mult, ((maxrate - aver) * ratio - 1) * mult + fontsize, (PictureBox1.Width - 51 * s5 - 2) * mult, ((maxrate - aver) * ratio - 1) * mult + fontsize)
        grap.DrawLine(pen, (PictureBox1.Width - 51 * s5 - 2) * mult, 0 + fontsize, (PictureBox1.Width - 51 * s5 - 2) * mult, ((maxrate - aver) * ratio - 1) * mult + fontsize)
        p0.X = (PictureBox1.Width - 51 * s5) * mult
        p0.Y = ((maxrate - aver) * ratio - 0.5 * font5) * mult / 2 + fontsize
        p = "Unlikely to be same species to the highest match taxon"
        grap.DrawString(p, fontf, brush, p0)

        grap.DrawLine(pen, (PictureBox1.Width - 51 * s5 - 4) * mult, ((maxrate - aver) * ratio + 1) * mult + fontsize, (PictureBox1.Width - 51 * s5 - 2) * mult, ((maxrate - aver) * ratio + 1) * mult + fontsize)
        grap.DrawLine(pen, (PictureBox1.Width - 51 * s5 - 4) * mult, ((maxrate - aver / 2) * ratio - 1) * mult + fontsize, (PictureBox1.Width - 51 * s5 - 2) * mult, ((maxrate - aver / 2) * ratio - 1) * mult + fontsize)
        grap.DrawLine(pen, (PictureBox1.Width - 51 * s5 - 2) * mult, ((maxrate - aver) * ratio + 1) * mult + fontsize, (PictureBox1.Width - 51 * s5 - 2) * mult, ((maxrate - aver / 2) * ratio - 1) * mult + fontsize)
        p0.X = (PictureBox1.Width - 51 * s5) * mult
        p0.Y = ((maxrate - aver * 3 / 4) * ratio - 1.1 * font5) * mult + fontsize
        p = "Less likely to be same species to the"
        grap.DrawString(p, fontf, brush, p0)
        p0.X = (PictureBox1.Width - 51 * s5) * mult
        p0.Y = ((maxrate - aver * 3 / 4) * ratio + 0.1 * font5) * mult + fontsize
        p = "highest match taxon"
        grap.DrawString(p, fontf, brush, p0)

        grap.DrawLine(pen, (PictureBox1.Width - 51 * s5 - 4) * mult, ((maxrate - aver / 2) * ratio + 1) * mult + fontsize, (PictureBox1.Width - 51 * s5 - 2) * mult, ((maxrate - aver / 2) * ratio + 1) * mult + fontsize)
        grap.DrawLine(pen, (PictureBox1.Width - 51 * s5 - 4) * mult, maxrate * ratio * mult + fontsize, (PictureBox1.Width - 51 * s5 - 2) * mult, maxrate * ratio * mult + fontsize)
        grap.DrawLine(pen, (PictureBox1.Width - 51 * s5 - 2) * mult, ((maxrate - aver / 2) * ratio + 1) * mult + fontsize, (PictureBox1.Width - 51 * s5 - 2) * mult, maxrate * ratio * mult + fontsize)
        p0.X = (PictureBox1.Width - 51 * s5) * mult
        p0.Y = ((maxrate - aver / 4) * ratio - 1.1 * font5) * mult + fontsize
        p = "Very likely to be same species to the"
        grap.DrawString(p, fontf, brush, p0)
        p0.X = (PictureBox1.Width - 51 * s5) * mult
        p0.Y = ((maxrate - aver / 4) * ratio + 0.1 * font5) * mult + fontsize
        p = "highest match taxon"
        grap.DrawString(p, fontf, brush, p0)

        brush.Color = Color.FromArgb(246, 228, 208)
        ' Filled bands matching the brackets, drawn from top to bottom.
        grap.FillRectangle(brush, 17 * s5 * mult, 0 + fontsize, (PictureBox1.Width - 68 * s5 - 4) * mult, (maxrate - aver) * ratio * mult)
        brush.Color = Color.Black
        p0.X = 11 * s5 * mult
        p0.Y = 0 + fontsize
        p = Math.Round(maxrate * 100, 1).ToString & "%"
        grap.DrawString(p, fontf, brush, p0)


        brush.Color = Color.FromArgb(220, 224, 227)
        grap.FillRectangle(brush, 17 * s5 * mult, ((maxrate - aver) * ratio) * mult + fontsize, (PictureBox1.Width - 68 * s5 - 4) * mult, aver / 2 * ratio * mult)

        brush.Color = Color.FromArgb(205, 211, 173)
        grap.FillRectangle(brush, 17 * s5 * mult, ((maxrate - aver / 2) * ratio) * mult + fontsize, (PictureBox1.Width - 68 * s5 - 4) * mult, aver / 2 * ratio * mult)

        brush.Color = Color.Black
        p0.X = 11 * s5 * mult
        p0.Y = ((maxrate - aver / 2) * ratio) * mult + fontsize
        p = Math.Round(aver / 2 * 100, 1).ToString & "%"
        grap.DrawString(p, fontf, brush, p0)

        ' A red dashed line is drawn at aver.
        pen.DashStyle = Drawing2D.DashStyle.Dash
        pen.Color = Color.Red
        grap.DrawLine(pen, 17 * s5 * mult, ((maxrate - aver) * ratio) * mult + fontsize, (PictureBox1.Width - 51 * s5 - 4) * mult, ((maxrate - aver) * ratio) * mult + fontsize)

        ' A minr above maxrate would fall outside the plot, so a message is shown instead.
        ' Otherwise a red square is centred on the rank-1 column at the height of minr.
        If minr > maxrate Then
            MessageBox.Show("P-distance exceed upper boarder! Unusual divergent input sequence, please check if you selected thecorrect database or gene; check sequence quality; or reverse and complementaryyour input sequences.")
        Else
            brush.Color = Color.Red
            grap.FillRectangle(brush, (17 * s5 + wi - 4) * mult, ((maxrate - minr) * ratio - 4) * mult + fontsize, 8 * mult, 8 * mult)
        End If


        brush.Color = Color.Black
        pen.Color = Color.Black
        p0.Y = (PictureBox1.Height - 2 * font5 - 2) * mult + fontsize
        ' Each dnaas value gets a black dot at rank j, plus a tick and the rank number under the
        ' axis.
        For j = 1 To dnaas.Length
            grap.FillEllipse(brush, (17 * s5 + j * wi - 3) * mult, ((maxrate - dnaas(j - 1)) * ratio - 3) * mult + fontsize, 6 * mult, 6 * mult)
            grap.DrawLine(pen, (17 * s5 + j * wi) * mult, (PictureBox1.Height - 2 * font5 - 6) * mult + fontsize, (17 * s5 + j * wi) * mult, (PictureBox1.Height - 2 * font5 - 4) * mult + fontsize)
            p0.X = (17 * s5 + j * wi - s5 / 2) * mult
            p = j.ToString
            grap.DrawString(p, fontf, brush, p0)
        Next
        pen.DashStyle = Drawing2D.DashStyle.Solid
        ' The axes are drawn last, over the bands.
        grap.DrawLine(pen, 17 * s5 * mult, 0, 17 * s5 * mult, (PictureBox1.Height - 2 * font5 - 6) * mult + fontsize)
        grap.DrawLine(pen, 17 * s5 * mult, (PictureBox1.Height - 2 * font5 - 6) * mult + fontsize, (PictureBox1.Width - 51 * s5 - 4) * mult, (PictureBox1.Height - 2 * font5 - 6) * mult + fontsize)

        ' The chart of an earlier click is freed once the new one is shown.
        Dim oldimage As Image = PictureBox1.Image
        PictureBox1.Image = outimage
        If oldimage IsNot Nothing Then oldimage.Dispose()


        '-------------------------------------------------------------分析图像保存
        Dim path As String = System.IO.Directory.GetCurrentDirectory
        ' FileMode.Create replaces the previous analysis.png on each click.
        Dim FS As System.IO.FileStream = New System.IO.FileStream(path + "\result\analysis.png", IO.FileMode.Create) 'analysis

        PictureBox1.Image.Save(FS, Imaging.ImageFormat.Png)

        FS.Close()
        ' outimage is not disposed here, because PictureBox1 keeps showing it until the next
        ' click.
        grap.Dispose()
        pen.Dispose()
        fontf.Dispose()
        fontfw.Dispose()
        brush.Dispose()

    End Sub

End Class
