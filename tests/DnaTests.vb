''' <summary>
''' Checks that Dna.Compare skips gapped columns: one difference in four shared columns gives a rate
''' of 0.25, and with none shared all five columns count as unlike.
''' </summary>
Public Class DnaTests
    <Fact>
    Sub CompareCountsOnlySharedColumns()
        Dim d As New PPNID.Dna With {.seq = "-ACGT"}
        d.Compare(New PPNID.Dna With {.seq = "AACGA"})
        Assert.Equal({4}, d.diff)
        Assert.Equal(1, d.unlike)
        Assert.Equal(0.25, d.unlikerate)
        d = New PPNID.Dna With {.seq = "---GT"}
        d.Compare(New PPNID.Dna With {.seq = "AC---"})
        Assert.Equal(5, d.unlike)
        Assert.Equal(1.0, d.unlikerate)
    End Sub
End Class
