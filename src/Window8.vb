' Runs PhyML on result\seqp.phy when the form is built, parses the Newick tree it writes into the
' ctree array of binary Tree nodes, then draws that tree on a bitmap each time DRAW is clicked.
' The constructor parses the root clade and Findtree recurses into each inner clade, giving nodes
' preorder indexes from the shared Ind counter. A leaf child keeps its name from sname, and an
' inner child keeps its node index as text. DRAW sets the x scale with Howlong and splits the
' height into bands by leaf count. Drawmore fills each node's ay and by before its parent reads
' them, and the picture is shown and saved as result\Tree.png.
Imports System.Drawing.Imaging
Imports System.IO
Public Class Window8
    ''' <summary>
    ''' Last node index handed out by Findtree; the root uses 0, so the first inner clade gets 1.
    ''' </summary>
    Dim Ind As Integer = 0 '计数器
    Dim ctree() As Tree '用于储存构化树
    Dim sname() As String '用于储存序列名
    Private g As Graphics  '要画画的东西
    Private bmp As Bitmap  '创建位图
    Dim zoom As Single  '放大倍数
    ''' <summary>
    ''' Every coordinate is multiplied by n on the bitmap, which is n times the picture box size.
    ''' </summary>
    Dim n As Integer = 5   ' n倍大小的图像

    Public Sub New()
        InitializeComponent()
        '检查PhyML是否存在

        Dim bap As String = Directory.GetCurrentDirectory() 'path

        If bap.IndexOf(" ") >= 0 Then
            MessageBox.Show("Application-path should not contains blank. Please rename the foldername then try again.")
            Exit Sub
        End If

        Dim phymlpath As String = bap & "\PhyML.exe"

        If My.Computer.FileSystem.FileExists(phymlpath) Then

        Else
            MsgBox("PhyML.exe not found." & vbCrLf & "Please copy PhyML.exe to " + bap)
            Exit Sub
        End If

        ' ShowDialog blocks, so PhyML only starts after the Attention dialog is closed.
        Dim attent As New Attention
        attent.ShowDialog()

        Label1.Text = "Constructing tree..."

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '构建生化树
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim dir1 As String = bap & "\result"  '正文文件夹路径

        Dim process1name As String
        Dim process1input As String
        process1input = "-i """ & dir1 & "\seqp.phy"" -q"
        process1name = bap & "\phyml.exe"

        Dim process1 As New Process
        With process1.StartInfo '开始一个线程
            .FileName = process1name
            .Arguments = process1input
        End With
        process1.Start() '程序开始
        ' The tree file is read only after PhyML has exited, so its output is complete.
        process1.WaitForExit() '等待程序结束
        process1.Close() '关闭程序

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '建立生化树
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim tre As String = System.IO.File.ReadAllText(dir1 & "\seqp.phy_phyml_tree.txt")  '读入生化树序列


        tre = Replace(tre, vbCrLf, "") '取消换行符
        tre = Replace(tre, " ", "")  '取消空格
        tre = Replace(tre, ";", "")  '取消分号


        '计数逗号，确定有多少个节点（序列）
        Dim num As Integer = Len(tre) - Len(Replace(tre, ",", ""))

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '再将序列名输入（因为目前只有序列的索引）
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim namepath As String = dir1 & "\name.txt"

        ' A tree with k leaves has k-1 commas, so num is k-1 and sname gets k slots (0..num), one
        ' per leaf index; name.txt line i names leaf label i.
        ReDim sname(num) '用于储存序列名
        Dim i0 As Integer = 0
        For Each line As String In File.ReadAllText(namepath).Split(ControlChars.Lf)


            ' Lines past index num are ignored, such as an empty piece after a trailing line end.
            If i0 > num Then Exit For

            sname(i0) = line
            i0 += 1
        Next

        ' Splitting on LF leaves the CR of a CRLF line end; it is removed here.
        For i1 = 0 To sname.Length - 1
            sname(i1) = Replace(sname(i1), vbCr, "")
        Next

        '首先生成整颗生化树，用0代表
        ReDim ctree(num - 1)
        ' ctree has num slots, one for each of the k-1 inner nodes of a binary tree with k leaves;
        ' the root's ctend is its k leaves.
        ctree(0) = New Tree
        ctree(0).ctend = num + 1
        ctree(0).num = 0
        ctree(0).re = True
        '根的srt为最原始的那个
        ''''''''''''''''''''''''''开始
        Dim str0 As String = ""
        Dim str1 As String = ""
        Dim la1 As Integer = tre.LastIndexOf(")")
        ' Drops the outer parentheses and anything after the last ")", e.g.
        ' "(0:0.1,1:0.2,(2:0.3,3:0.1)0.9:0.05)" becomes "0:0.1,1:0.2,(2:0.3,3:0.1)0.9:0.05".
        tre = tre.Substring(1, la1 - 1)
        Dim si As Integer = tre.IndexOf(",") '开始判断逗号的位置
        Dim si1 As Integer = 0
        Dim si2 As Integer = 0
        While si >= 0
            str0 = tre.Substring(0, si)
            str1 = tre.Substring(si + 1)
            ' A comma is top level only when the text on both sides has balanced parentheses; si1
            ' keeps the first such comma and si2 the last.
            If Isroot(str0) AndAlso Isroot(str1) Then
                '适当处理!
                If si1 = 0 Then
                    si1 = si
                Else
                    si2 = si
                End If

                si = tre.IndexOf(",", si + 1)
            Else '做记号后继续判断下一个逗号
                si = tre.IndexOf(",", si + 1)
            End If
        End While
        ' With three or more top-level parts, everything before the last top-level comma is
        ' wrapped into one clade with a zero branch. In the example, si2 is 11, becomes 12 after
        ' the prepended "(", and the text becomes "(0:0.1,1:0.2):0,(2:0.3,3:0.1)0.9:0.05".
        If si2 <> 0 Then
            tre = "(" & tre
            si2 = si2 + 1
            tre = tre.Insert(si2, "):0")
        End If

        si = tre.IndexOf(",") '开始判断逗号的位置
        While si >= 0
            str0 = tre.Substring(0, si)
            str1 = tre.Substring(si + 1)
            ' Splits at the first top-level comma; the example gives "(0:0.1,1:0.2):0" and
            ' "(2:0.3,3:0.1)0.9:0.05".
            If Isroot(str0) AndAlso Isroot(str1) Then
                '适当处理!
                si = -1
            Else '做记号后继续判断下一个逗号
                si = tre.IndexOf(",", si + 1)
            End If
        End While

        ' Child a becomes the side with more commas, that is more leaves; on a tie the order is
        ' kept.
        If Len(str1) - Len(Replace(str1, ",", "")) > Len(str0) - Len(Replace(str0, ",", "")) Then
            Dim pb As String = str1
            str1 = str0
            str0 = pb
        End If

        '把A分支的bootstrap切下来，并重新给tr.a赋值
        la1 = str0.LastIndexOf(":")   '找到最后一个冒号
        ' Val reads a dot as the decimal separator, as PhyML writes it, whatever the culture.
        ctree(0).ac = Val(str0.Substring(la1 + 1))
        ' For a leaf such as "0:0.1", ac is 0.1 and "0" is left, which converts to the sname
        ' index.
        str0 = str0.Substring(0, la1)
        If Isend(str0) Then
            ctree(0).a = sname(str0) '若A分支为末端物，则tr.a为末端物名
            ctree(0).aen = True
        Else
            ctree(0).aen = False
            ' Findtree returns the new node's index as text; later code converts it back to an
            ' Integer to index ctree.
            ctree(0).a = Findtree(str0) '若A为分支，则通过findtree获取分支
        End If

        '把B分支的bootstrap切下来，并重新给tr.b赋值
        la1 = str1.LastIndexOf(":")   '找到最后一个冒号
        ctree(0).bc = Val(str1.Substring(la1 + 1))
        str1 = str1.Substring(0, la1)
        If Isend(str1) Then
            ctree(0).b = sname(str1)
            ctree(0).ben = True
        Else
            ctree(0).ben = False
            ctree(0).b = Findtree(str1)
        End If

        Label1.Text = "Click DRAW to draw the tree, click DRAW after change the size of this window to refresh the tree."

    End Sub

    ''' <summary>
    ''' A clade with no comma is a single leaf label.
    ''' </summary>
    Private Function Isend(ByVal a As String) As Boolean
        Dim t1 As Integer = a.IndexOf(",")

        If t1 >= 0 Then
            Isend = False
        Else
            Isend = True
        End If
    End Function

    ''' <summary>
    ''' True when the counts of "(" and ")" match; only the final count is checked.
    ''' </summary>
    Private Function Isroot(ByVal s As String) As Boolean
        Dim t As Integer = 0
        For i = 1 To Len(s)
            If GetChar(s, i) = "(" Then
                t = t + 1
            End If

            If GetChar(s, i) = ")" Then
                t = t - 1
            End If
        Next

        If t = 0 Then
            Isroot = True
        Else
            Isroot = False
        End If
    End Function


    '构造全部的生化树
    Private Function Findtree(ByVal str As String) As String
        ' Indexes are given in preorder: this node takes the next number before its children
        ' recurse.
        Ind += 1
        Dim indt As Integer = Ind
        Dim retur As String = indt.ToString()

        '构建二级结构
        Dim num As Integer = Len(str) - Len(Replace(str, ",", ""))
        num += 1

        ctree(indt) = New Tree
        ctree(indt).ctend = num
        ctree(indt).num = indt '定义该分支的名称

        Dim str0 As String = ""
        Dim str1 As String = ""
        Dim la1 As Integer = str.LastIndexOf(")")
        ' The caller has already cut ":length", so the text after the last ")" is the support
        ' value, e.g. "0.9"; a clade wrapped with "):0" gets "".
        ctree(indt).bt = str.Substring(la1 + 1)
        str = str.Substring(1, la1 - 1)
        Dim si As Integer = str.IndexOf(",") '开始判断逗号的位置
        Dim si1 = 0
        Dim si2 = 0
        While si >= 0
            str0 = str.Substring(0, si)
            str1 = str.Substring(si + 1)
            If Isroot(str0) AndAlso Isroot(str1) Then
                '适当处理!
                If si1 = 0 Then
                    si1 = si
                Else
                    si2 = si
                End If

                si = str.IndexOf(",", si + 1)
            Else '做记号后继续判断下一个逗号
                si = str.IndexOf(",", si + 1)
            End If
        End While
        ' Same top-level splitting, grouping and ordering as the root, so multifurcating inner
        ' clades become binary too.
        If si2 <> 0 Then
            str = "(" & str
            si2 = si2 + 1
            str = str.Insert(si2, "):0")
        End If

        si = str.IndexOf(",") '开始判断逗号的位置
        While si >= 0
            str0 = str.Substring(0, si)
            str1 = str.Substring(si + 1)
            If Isroot(str0) AndAlso Isroot(str1) Then
                '适当处理!
                si = -1
            Else
                si = str.IndexOf(",", si + 1)
            End If
        End While

        If Len(str1) - Len(Replace(str1, ",", "")) > Len(str0) - Len(Replace(str0, ",", "")) Then
            Dim pb As String = str1
            str1 = str0
            str0 = pb
        End If

        '读取AN的bootstrap
        la1 = str0.LastIndexOf(":")   '找到最后一个冒号
        ctree(indt).ac = Val(str0.Substring(la1 + 1))
        str0 = str0.Substring(0, la1)
        If Isend(str0) Then
            ctree(indt).a = sname(str0)
            ctree(indt).aen = True
        Else
            ctree(indt).aen = False
            ctree(indt).a = Findtree(str0)
        End If


        '读取BN的Bootstrap
        la1 = str1.LastIndexOf(":")  '找到最后一个冒号
        ctree(indt).bc = Val(str1.Substring(la1 + 1))
        str1 = str1.Substring(0, la1)
        If Isend(str1) Then
            ctree(indt).b = sname(str1)
            ctree(indt).ben = True
        Else
            ctree(indt).ben = False
            ctree(indt).b = Findtree(str1)
        End If


        Findtree = retur
    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Nothing to draw when the constructor stopped before reading a tree.
        If ctree Is Nothing Then Exit Sub
        Dim pwidth As Single
        Dim pheigth As Single
        pwidth = PictureBox1.Width '画布的最大宽度
        pheigth = PictureBox1.Height '画布的最大高度

        Dim namelen As Single
        zoom = 1
        For i = 0 To ctree.Length - 1
            ' zoom briefly holds the longest leaf-name length, at least 1.
            If ctree(i).aen AndAlso Len(ctree(i).a) > zoom Then zoom = Len(ctree(i).a)
            If ctree(i).ben AndAlso Len(ctree(i).b) > zoom Then zoom = Len(ctree(i).b)
        Next
        namelen = Howlong(0)

        ' zoom becomes pixels per unit of branch length, leaving about 6 pixels per name character
        ' and a 30-pixel margin: width 600, names of 10, depth 0.5 gives (600-60-30)/0.5 = 1020.
        zoom = (pwidth - 6 * zoom - 30) / namelen


        '计算比例，将画布分配
        Dim tot As Integer = ctree(0).ctend '总面积
        Dim tata As Integer '最顶上的那个子树的终端数

        ' tata is the leaf count of child a, or 1 when a is a leaf.
        If ctree(0).aen Then tata = 1 Else tata = ctree(ctree(0).a).ctend
        '0-根的末端数

        Dim tbtm As Integer = tot - tata '最底下的那个子树的终端数
        ' atop is the middle of a's band at the top and abtm the middle of b's band at the bottom:
        ' height 400, 8 leaves, tata 3 gives 75 and 400-400*5/16 = 275.
        Dim atop As Single = pheigth * tata / 2 / tot
        Dim abtm As Single = pheigth - pheigth * tbtm / 2 / tot
        '有序分配画布，最上最下留的空白
        g = PictureBox1.CreateGraphics '初始化


        '创建画布
        bmp = New Bitmap(PictureBox1.Width * n, PictureBox1.Height * n, g)
        g.Dispose()
        g = Graphics.FromImage(bmp) '初始化
        g.Clear(PictureBox1.BackColor)

        Dim pen As Pen = New Pen(Color.Black) 'black
        pen.Width = n '线宽
        Dim strFont As New FontFamily("Arial") '通用字体
        Dim font As New Font(strFont, 9 * n, FontStyle.Regular, GraphicsUnit.Pixel, 2) '字体，大小为9
        Dim pstr As String = "" '字符串
        Dim bsb As New SolidBrush(Color.Black) '字符颜色
        Dim point As PointF  '写字的位置
        point = New PointF(5 * n, ((atop + abtm) / 2 - 5) * n) '点坐标 
        If pstr <> "" Then g.DrawString(pstr, font, bsb, point)

        If ctree(0).aen = True Then

            ctree(0).ay = atop
            point.X = (5 + zoom * ctree(0).ac) * n
            point.Y = (atop - 5) * n
            pstr = ctree(0).a
            g.DrawString(pstr, font, bsb, point)
        Else
            ' Drawmore has to run first, since it sets the child's ay and by that the next line
            ' averages.
            Drawmore(ctree(0).a, 0, 5 + zoom * ctree(0).ac)
            ctree(0).ay = (ctree(ctree(0).a).ay + ctree(ctree(0).a).by) / 2
        End If

        g.DrawLine(pen, 5 * n, ctree(0).ay * n, (5 + zoom * ctree(0).ac) * n, ctree(0).ay * n)


        If ctree(0).ben = True Then

            ctree(0).by = abtm
            point.X = (5 + zoom * ctree(0).bc) * n
            point.Y = (abtm - 5) * n
            pstr = ctree(0).b
            g.DrawString(pstr, font, bsb, point)
        Else
            ' b's band starts below a's leaves: 400/8*3 = 150.
            Drawmore(ctree(0).b, pheigth / tot * tata, 5 + zoom * ctree(0).bc)
            ctree(0).by = (ctree(ctree(0).b).ay + ctree(ctree(0).b).by) / 2
        End If

        g.DrawLine(pen, 5 * n, ctree(0).by * n, (5 + zoom * ctree(0).bc) * n, ctree(0).by * n)

        ' The vertical line at x=5 joins the two root branches.
        g.DrawLine(pen, 5 * n, ctree(0).ay * n, 5 * n, ctree(0).by * n)

        '根树大体画完，准备写数据长度(比例尺)
        Dim containt As Single = 0
        For i = 0 To ctree.Length - 1
            If ctree(i).ac > containt Then containt = ctree(i).ac
            If ctree(i).bc > containt Then containt = ctree(i).bc
        Next
        ' The longest branch picks a round scale-bar length, e.g. 0.12 gives 0.1.
        If containt < 0.00055 Then
            containt = 0.0001
        ElseIf containt < 0.003 Then
            containt = 0.001
        ElseIf containt < 0.0525 Then
            containt = 0.005
        ElseIf containt < 0.3 Then
            containt = 0.1
        Else
            containt = 0.5
        End If
        ' Halved until the bar is no more than a fifteenth of the width: with zoom 1020 and width
        ' 600, 0.1 goes to 0.05 and then 0.025, about 25 pixels long.
        Do While containt * zoom * 15 > pwidth
            containt = containt / 2
        Loop

        ' Scale bar at y=5 with end ticks up to y=2, labeled below at y=6.
        g.DrawLine(pen, 5 * n, 5 * n, (5 + zoom * containt) * n, 5 * n)
        g.DrawLine(pen, 5 * n, 5 * n, 5 * n, 2 * n)
        g.DrawLine(pen, (5 + zoom * containt) * n, 5 * n, (5 + zoom * containt) * n, 2 * n)

        point.X = zoom * containt / 2 * n
        point.Y = 6 * n
        g.DrawString(containt.ToString, font, bsb, point)

        ' The tree of an earlier DRAW is freed once the new one is shown.
        Dim oldimage As Image = PictureBox1.Image
        PictureBox1.Image = bmp '载入bitmap，完成
        If oldimage IsNot Nothing Then oldimage.Dispose()

        '保存
        Dim apppath As String = Directory.GetCurrentDirectory() 'path
        ' FileMode.Create replaces any Tree.png from an earlier DRAW.
        Dim fs As New FileStream(apppath & "\result\Tree.png", FileMode.Create)
        PictureBox1.Image.Save(fs, ImageFormat.Png)
        fs.Close()

        ' g is whichever graphics was set last, possibly one made inside Drawmore.
        g.Dispose()
        pen.Dispose()
        font.Dispose()
        strFont.Dispose()
        bsb.Dispose()
    End Sub

    ''' <summary>
    ''' Draws node tr inside a horizontal band starting at y up, its node at x root, recursing into
    ''' inner children and setting ay and by for the parent. Height 400, 8 leaves, stot 4, stata 1,
    ''' up 150 gives band 200, atop 175, btop 275, and b's band starts at 200.
    ''' </summary>
    Public Sub Drawmore(ByVal tr As Integer, ByVal up As Single, ByVal root As Single)
        Dim stot As Integer = ctree(tr).ctend
        Dim stata As Integer

        If ctree(tr).aen Then
            stata = 1
        Else
            stata = ctree(ctree(tr).a).ctend
        End If

        Dim sbtm As Integer = stot - stata

        ' Band height is the box height times this clade's share of all leaves.
        Dim tata As Double = PictureBox1.Height * stot / ctree(0).ctend
        '计算顶部的大小


        Dim abtm As Single = up + tata
        Dim atop As Single = up + tata * stata / 2 / stot
        ' btop is the middle of b's share, measured up from the band bottom.
        Dim btop As Single = abtm - tata * sbtm / 2 / stot

        ' Each subtree draws with a graphics of its own; the caller's is disposed first and the
        ' caller goes on with this one, which DRAW disposes at the end.
        g.Dispose()
        g = PictureBox1.CreateGraphics '初始化

        '创建画布
        g.Dispose()
        g = Graphics.FromImage(bmp) '初始化

        Dim pen As Pen = New Pen(Color.Black) 'black
        pen.Width = n '线宽
        Dim strFont As New FontFamily("Arial") '通用字体
        ' Labels here use a 12-pixel font; root-level leaves use 9.
        Dim font As New Font(strFont, 12 * n, FontStyle.Regular, GraphicsUnit.Pixel, 2) '字体，大小为12
        Dim tmpstr As String = "" '字符串
        Dim bsb As New SolidBrush(Color.Black) '字符颜色
        Dim point As New PointF  '写字的位置

        If ctree(tr).aen = True Then

            ctree(tr).ay = atop
            point.X = (5 + root + zoom * ctree(tr).ac) * n
            point.Y = (atop - 5) * n
            tmpstr = ctree(tr).a
            g.DrawString(tmpstr, font, bsb, point)
        Else
            ' Child a shares this band's top; its branch starts at this node's x plus ac scaled.
            Drawmore(ctree(tr).a, up, root + zoom * ctree(tr).ac)
            ctree(tr).ay = (ctree(ctree(tr).a).ay + ctree(ctree(tr).a).by) / 2
        End If

        g.DrawLine(pen, root * n, ctree(tr).ay * n, (root + zoom * ctree(tr).ac) * n, ctree(tr).ay * n)

        If ctree(tr).ben = True Then

            ctree(tr).by = btop
            point.X = (5 + root + zoom * ctree(tr).bc) * n
            point.Y = (btop - 5) * n
            tmpstr = ctree(tr).b
            g.DrawString(tmpstr, font, bsb, point)
        Else
            ' Child b's band starts after a's stata leaves.
            Drawmore(ctree(tr).b, up + tata / stot * stata, root + zoom * ctree(tr).bc)
            ctree(tr).by = (ctree(ctree(tr).b).ay + ctree(ctree(tr).b).by) / 2
        End If

        g.DrawLine(pen, root * n, ctree(tr).by * n, (root + zoom * ctree(tr).bc) * n, ctree(tr).by * n)

        g.DrawLine(pen, root * n, ctree(tr).ay * n, root * n, ctree(tr).by * n)

        '************
        '数值准备
        '************
        tmpstr = ctree(tr).bt


        If tmpstr <> "" Then

            ' Support text is read with a dot as the decimal separator and rounded to two places,
            ' e.g. 0.956 to 0.96.
            Dim tempti As Double = Val(tmpstr)
            tempti = Math.Round(tempti, 2)
            tmpstr = tempti.ToString

        End If

        ' The support value is written just right of the node, halfway between its two branches.
        point = New PointF((root + 5) * n, ((ctree(tr).ay + ctree(tr).by) / 2 - 5) * n) '点坐标 
        If tmpstr <> "" Then g.DrawString(tmpstr, font, bsb, point)
        pen.Dispose()
        font.Dispose()
        strFont.Dispose()
        bsb.Dispose()

    End Sub

    ''' <summary>
    ''' Longest branch-length path from node tr down to any leaf. A leaf child counts its branch
    ''' only, an inner child its branch plus its own Howlong; child indexes convert from text. ac
    ''' 0.1 to a leaf and bc 0.2 to a node of depth 0.3 give 0.5.
    ''' </summary>
    Public Function Howlong(ByVal tr As Integer) As Single
        If ctree(tr).aen AndAlso ctree(tr).ben Then
            If ctree(tr).ac > ctree(tr).bc Then
                Howlong = ctree(tr).ac
            Else
                Howlong = ctree(tr).bc
            End If
        Else
            If ctree(tr).aen Then '只有a
                Dim cr As Single
                cr = Howlong(ctree(tr).b) + ctree(tr).bc
                If ctree(tr).ac > cr Then
                    Howlong = ctree(tr).ac
                Else
                    Howlong = cr
                End If
            ElseIf ctree(tr).ben Then
                Dim cr As Single
                cr = Howlong(ctree(tr).a) + ctree(tr).ac
                If ctree(tr).bc > cr Then
                    Howlong = ctree(tr).bc
                Else
                    Howlong = cr
                End If
            Else
                Dim am As Single
                Dim bm As Single
                am = ctree(tr).ac + Howlong(ctree(tr).a)
                bm = ctree(tr).bc + Howlong(ctree(tr).b)
                If am > bm Then
                    Howlong = am
                Else
                    Howlong = bm
                End If
            End If
        End If

    End Function

    'scientific
    Public Function scientific(ByVal boot As String) As String
        Dim tempre As Double = Val(boot)
        Dim time As Integer = 0
        ' Values between 0 and 0.01 are multiplied by 10 until at least 1, counting a negative
        ' exponent: 0.005 takes three steps, giving exponent -3. The result is then below 10, so
        ' the next block skips it.
        If tempre > 0 AndAlso tempre < 0.01 Then '小于0.01
            Do While tempre < 1
                tempre = tempre * 10
                time = time - 1
            Loop
            boot = tempre.ToString & "e" & time.ToString
        End If
        If tempre >= 10 Then '大于10
            ' Only multiples of 1000 are rewritten: 3000 becomes 3e3, while 2500 is returned
            ' unchanged, as is any other value.
            If tempre Mod 1000 = 0 Then
                Do While tempre >= 10
                    tempre = tempre / 10
                    time = time + 1
                Loop
                boot = tempre.ToString & "e" & time.ToString
            End If
        End If
        scientific = boot
    End Function
End Class
