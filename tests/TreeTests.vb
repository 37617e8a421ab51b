Imports System.IO
Imports System.Reflection

Public Class TreeTests
    <Fact>
    Sub TreeLeavesCarryTheNamesOfNameTxt()
        Dim dir As String = Run.Folder()
        Dim names As String() = {"your_sequence", "Meloidogyne_incognita", "Meloidogyne_javanica", "Pratylenchus_penetrans"}
        File.WriteAllText(Path.Combine(dir, "result", "name.txt"), String.Join(vbLf, names) & vbLf)
        File.WriteAllText(Path.Combine(dir, "result", "seqp.phy"), "4 40" & vbLf &
                          "0" & vbLf & "ATGGATCCGTCGGCGAACAATAGAGTTTTTTTGATAGGTT" & vbLf &
                          "1" & vbLf & "ATGGATCCGTCGGCGAACAATAGAGTTTTTTTGATAGGTA" & vbLf &
                          "2" & vbLf & "ATGCATCCGTCGGCGAACTATAGAGTTTTTTTGATAGGTA" & vbLf &
                          "3" & vbLf & "TTGCAACCGACGGCTAACTATTGAGATTTATTCATAGCTA" & vbLf)
        Run.Answer(Of PPNID.Attention)(Sub(f) f.Button1.PerformClick())
        Dim w As New PPNID.Window8
        w.Show()
        w.Button1.PerformClick()
        Dim ctree = CType(GetType(PPNID.Window8).GetField("ctree", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(w), PPNID.Tree())
        Dim leaves = ctree.Where(Function(t) t.aen).Select(Function(t) t.a).Concat(ctree.Where(Function(t) t.ben).Select(Function(t) t.b))
        Assert.Equal(names.OrderBy(Function(s) s), leaves.OrderBy(Function(s) s))
        Assert.True(File.Exists(Path.Combine(dir, "result", "Tree.png")))
    End Sub
End Class
