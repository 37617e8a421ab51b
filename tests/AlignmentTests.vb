Imports System.IO

Public Class AlignmentTests
    Const Query As String = "ATGGATCCGTCGGCGAACAATAGAGTTTTTTTGATAGGTT"

    ''' <summary>
    ''' Writes result\seqsa.fa with the user's sequence first and the given references after it,
    ''' and shows a Window5 built on it.
    ''' </summary>
    Shared Function Shown(ParamArray references As String()) As PPNID.Window5
        Run.Alignment({"your_sequence " & Query}.Concat(references).ToArray())
        Dim w As New PPNID.Window5
        w.Show()
        Return w
    End Function

    <Fact>
    Sub NextWindowFollowsTheClosestReference()
        Run.Folder()
        ' 2 of 40 columns differ (5%) from Query, and 9 of 40 (22.5%).
        Dim close As String = "ATGGATCCGTCGGCGAACAATAGAGTTTTTTTGATAGGAA"
        Dim far As String = "TTGCAACCGACGGCTAACTATTGAGATTTATTGATAGGTT"

        Dim w As PPNID.Window5 = Shown("Meloidogyne_incognita " & Query, "Pratylenchus_penetrans " & far)
        Assert.Equal(0, w.d)
        w.Button.PerformClick()
        Assert.NotNull(Run.Opened(Of PPNID.Window6)())

        w = Shown("Meloidogyne_hapla " & close, "Meloidogyne_incognita " & Query)
        Assert.Equal(1, w.d)
        w.Button.PerformClick()
        Assert.NotNull(Run.Opened(Of PPNID.Window7)())

        w = Shown("Pratylenchus_penetrans " & far, "Pratylenchus_vulnus " & far)
        Assert.Equal(2, w.d)
        w.Button.PerformClick()
        Assert.NotNull(Run.Opened(Of PPNID.Window9)())
    End Sub

    <Fact>
    Sub AlignmentIsDrawnWithTheUsersSequenceFirst()
        Run.Folder()
        Run.Alignment("Meloidogyne_incognita " & Query, "your_sequence " & Query.Replace("A", "C"), "Meloidogyne_javanica " & Query)
        ' A final line break, as a file usually ends, adds no record.
        File.AppendAllText(Path.Combine("result", "seqsa.fa"), vbCrLf)
        Dim cells As Bitmap = CType(New PPNID.Window5().PictureBox1.Image, Bitmap)
        Assert.Equal(New Size(12 * 40, 12 * 3), cells.Size)
        ' The second column holds T in every row, the fifth A in the references and C in the user's.
        Assert.Equal(Color.LightBlue.ToArgb(), cells.GetPixel(12 + 10, 3).ToArgb())
        Assert.Equal(Color.SpringGreen.ToArgb(), cells.GetPixel(48 + 10, 3).ToArgb())
        Assert.Equal(Color.Red.ToArgb(), cells.GetPixel(48 + 10, 12 + 3).ToArgb())
    End Sub

    <Fact>
    Sub SuggestedIdentificationRanksTheClosestReferences()
        Dim dir As String = Run.Folder()
        ' 3, 1, 9 and 2 of 40 columns differ from Query.
        Run.Alignment("your_sequence " & Query,
                      "Meloidogyne_arenaria ATGGATCCGTCGGCGAACAATAGAGTTTTTTTGATAGCAA",
                      "Meloidogyne_incognita ATGGATCCGTCGGCGAACAATAGAGTTTTTTTGATAGGTA",
                      "Pratylenchus_penetrans TTGCAACCGACGGCTAACTATTGAGATTTATTGATAGGTT",
                      "Meloidogyne_javanica ATGGATCCGTCGGCGAACAATAGAGTTTTTTTGATAGGAA")
        File.AppendAllText(Path.Combine(dir, "result", "seqsa.fa"), vbCrLf)
        Dim w As New PPNID.Window7
        w.Show()
        ' Each reference's mean distance, in 120ths, to the three others: 1, 2 and 10 of 40 columns
        ' for incognita, 1, 1 and 11 for javanica, 2, 1 and 12 for arenaria, 10, 11 and 12 for
        ' Pratylenchus.
        Dim means = CType(GetType(PPNID.Window7).GetField("dnaas", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(w), Single())
        Assert.Equal({13, 13, 15, 33}, means.Select(Function(x) CInt(x * 120)))
        Assert.Equal({"Meloidogyne incognita", "Meloidogyne javanica", "Meloidogyne arenaria"}, {w.TextBox1.Text, w.TextBox2.Text, w.TextBox3.Text})
        Assert.Equal("The nucleotide differences: 1     Different rate: 2.5%", w.lb1.Text)
        Assert.Equal("The nucleotide differences: 3     Different rate: 7.5%", w.lb3.Text)
        w.Button1.PerformClick()
        Assert.NotNull(w.PictureBox1.Image)
        Assert.True(File.Exists(Path.Combine(dir, "result", "analysis.png")))
    End Sub
End Class
