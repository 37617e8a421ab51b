Imports System.IO

Public Class AlignmentTests
    Const Query As String = "ATGGATCCGTCGGCGAACAATAGAGTTTTTTTGATAGGTT"

    ''' <summary>
    ''' Writes result\seqsa.fa with the user's sequence first and the given references after it,
    ''' and shows a Window5 built on it.
    ''' </summary>
    Shared Function Shown(ParamArray references As String()) As PPNID.Window5
        Dim fa As String = ">your_sequence" & vbCrLf & Query
        For Each r As String In references
            fa &= vbCrLf & ">" & r.Replace(" ", vbCrLf)
        Next
        File.WriteAllText(Path.Combine("result", "seqsa.fa"), fa)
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
End Class
