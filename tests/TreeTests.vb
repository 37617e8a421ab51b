Imports System.IO
Imports System.Reflection

''' <summary>
''' Checks how Window8 builds its tree. It maps leaf numbers to the lines of result\name.txt, splits
''' a root with three children into two, and reads branch lengths written with a dot under any
''' culture. It also checks that neither Window8 nor Window7 writes a file when PhyML.exe is missing
''' or the path holds a blank. The private ctree array is read by reflection, and a timer answers
''' the Attention dialog.
''' </summary>
Public Class TreeTests
    ''' <summary>
    ''' The tree that Window8 read, from its private field ctree.
    ''' </summary>
    Shared Function Nodes(w As PPNID.Window8) As PPNID.Tree()
        ' ctree is private, so it is read by reflection as an array of Tree nodes.
        Return CType(GetType(PPNID.Window8).GetField("ctree", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(w), PPNID.Tree())
    End Function

    <Fact>
    Sub TreeLeavesCarryTheNamesOfNameTxt()
        Dim dir As String = Run.Folder()
        Dim names As String() = {"your_sequence", "Meloidogyne_incognita", "Meloidogyne_javanica", "Pratylenchus_penetrans"}
        ' Each line of name.txt, counted from 0, names the sequence labelled with that number in
        ' seqp.phy.
        File.WriteAllText(Path.Combine(dir, "result", "name.txt"), String.Join(vbLf, names) & vbLf)
        File.WriteAllText(Path.Combine(dir, "result", "seqp.phy"), "4 40" & vbLf &
                          "0" & vbLf & "ATGGATCCGTCGGCGAACAATAGAGTTTTTTTGATAGGTT" & vbLf &
                          "1" & vbLf & "ATGGATCCGTCGGCGAACAATAGAGTTTTTTTGATAGGTA" & vbLf &
                          "2" & vbLf & "ATGCATCCGTCGGCGAACTATAGAGTTTTTTTGATAGGTA" & vbLf &
                          "3" & vbLf & "TTGCAACCGACGGCTAACTATTGAGATTTATTCATAGCTA" & vbLf)
        ' Attention is modal, so its button is clicked from the timer.
        Run.Answer(Of PPNID.Attention)(Sub(f) f.Button1.PerformClick())
        Dim w As New PPNID.Window8
        w.Show()
        w.Button1.PerformClick()
        Dim ctree As PPNID.Tree() = Nodes(w)
        ' aen and ben mark a and b as leaf names; sorting both sides checks that each of the four
        ' names appears exactly once.
        Dim leaves = ctree.Where(Function(t) t.aen).Select(Function(t) t.a).Concat(ctree.Where(Function(t) t.ben).Select(Function(t) t.b))
        Assert.Equal(names.OrderBy(Function(s) s), leaves.OrderBy(Function(s) s))
        Assert.True(File.Exists(Path.Combine(dir, "result", "Tree.png")))
    End Sub

    <Fact>
    Sub RootWithThreeChildrenIsMadeBinary()
        Dim dir As String = Run.Folder()
        File.WriteAllText(Path.Combine(dir, "result", "name.txt"), "a" & vbCrLf & "b" & vbCrLf & "c" & vbCrLf & "d" & vbCrLf)
        ' In place of PhyML, a program that writes this tree.
        File.WriteAllText(Path.Combine(dir, "phyml.exe"), "#!/bin/sh" & vbLf & "echo '(0:0.1,1:0.2,(2:0.3,3:0.4)0.95:0.5);' > result/seqp.phy_phyml_tree.txt" & vbLf)
        Run.Answer(Of PPNID.Attention)(Sub(f) f.Button1.PerformClick())
        ' PhyML writes a dot for the decimal separator, whatever the culture reads there.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Window8 reads the tree in its constructor, so only New runs under de-DE, and the Finally
        ' restores the culture even if New throws.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Dim w As PPNID.Window8
        Try
            w = New PPNID.Window8
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Dim ctree As PPNID.Tree() = Nodes(w)
        ' The root keeps two children: #1, a new node holding leaves a (0.1) and b (0.2) with
        ' length 0, and #2 at 0.5. #2 holds c (0.3) and d (0.4) and carries the support 0.95 in
        ' bt.
        Assert.Equal({"#1 0 #2 0.5 ", "a 0.1 b 0.2 ", "c 0.3 d 0.4 0.95"},
                     ctree.Select(Function(t) If(t.aen, "", "#") & t.a & " " & t.ac & " " & If(t.ben, "", "#") & t.b & " " & t.bc & " " & t.bt))
    End Sub

    <Fact>
    Sub ChartAndTreeButtonsDrawNothingWithoutTheirData()
        Dim dir As String = Run.Folder()
        File.Delete(Path.Combine(dir, "PhyML.exe"))
        Dim tree As PPNID.Window8 = Nothing
        ' Without PhyML.exe the constructor shows a message but still returns a window, whose
        ' button is then clicked.
        Assert.Contains(": PhyML.exe not found.", Run.Message(Sub() tree = New PPNID.Window8))
        tree.Show()
        tree.Button1.PerformClick()
        ' The current directory moves into a folder whose path holds a space, and Window7 refuses
        ' that with a message.
        Directory.SetCurrentDirectory(Directory.CreateDirectory(Path.Combine(dir, "a blank")).FullName)
        Dim chart As PPNID.Window7 = Nothing
        Assert.Contains("should not contains blank", Run.Message(Sub() chart = New PPNID.Window7))
        chart.Show()
        chart.Button1.PerformClick()
        ' Neither window wrote Tree.png, analysis.png or any other file into the first folder's
        ' result\.
        Assert.Empty(Directory.GetFiles(Path.Combine(dir, "result")))
    End Sub
End Class
