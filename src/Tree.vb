Public Class Tree '树的类定义
    Public num As Integer = 0 '用来确定此分支名字
    ''' <summary>
    ''' Holds a leaf name when aen is True, otherwise the ctree index of the child subtree as text.
    ''' </summary>
    Public a As String = "" '分支节点
    Public b As String = ""
    Public aen As Boolean = False '分支是否只是终端
    Public ben As Boolean = False
    Public ac As Single = 0 '数据
    Public bc As Single = 0
    Public ay As Single = 0 '绘画的坐标
    Public by As Single = 0
    Public bt As String = "" '分支上的BootStrap值
    Public re As Boolean = False '是否更改过
    ''' <summary>
    ''' Number of leaves under this node; sets the height of its band.
    ''' </summary>
    Public ctend As Integer = 0 '终端的数量

    '将所保存的数据转化成字符串显示
    Public Function Tostr() As String
        Dim stra As String = a
        Dim strb As String = b
        If aen = True Then stra = a Else stra = "#" & a
        If ben = True Then strb = b Else strb = "#" & b

        Tostr = "Nr:" & num.ToString & " me.a: " & stra & " me.b: " & strb & " me.ac: " & ac.ToString & " me.bc: " & bc.ToString & " me.bt: " & bt & " WE:" & ctend.ToString & "*" & vbNewLine
    End Function
End Class
