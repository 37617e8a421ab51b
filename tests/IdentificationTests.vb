Imports System.IO

Public Class IdentificationTests
    ''' <summary>
    ''' Line n (1-based) of a file of database\, without its line end.
    ''' </summary>
    Shared Function Reference(file As String, n As Integer) As String
        Return IO.File.ReadAllLines(Path.Combine("database", file))(n - 1)
    End Function

    <Fact>
    Sub StandardIdentificationAlignsAndShowsTheAlignment()
        Dim dir As String = Run.Folder()
        Dim w As New PPNID.Window1
        w.Show()
        Assert.Equal({"Meloidogyne"}, w.ComboBox.Items.Cast(Of String)())
        w.ComboBox.SelectedIndex = 0
        Assert.Equal({" CYTB", " NAD5"}, w.ComboBox1.Items.Cast(Of String)().OrderBy(Function(s) s))
        w.ComboBox1.SelectedItem = " NAD5"
        w.TextBox.Text = Reference("Meloidogyne NAD5.fa", 4)
        w.Button2.PerformClick()
        Assert.Contains(">your_sequence", File.ReadAllText(Path.Combine(dir, "result", "seqsa.fa")))
        Assert.Contains("your_sequence", File.ReadAllLines(Path.Combine(dir, "result", "name.txt")))
        Assert.StartsWith("6 480", File.ReadAllText(Path.Combine(dir, "result", "seqp.phy")))
        Assert.NotNull(Run.Opened(Of PPNID.Window5)())
    End Sub

    <Fact>
    Sub CytbSubmitShowsTheBarcodingSites()
        Run.Folder()
        Dim w As New PPNID.cytbin
        w.Show()
        w.TextBox.Text = Reference("Meloidogyne CYTB.fa", 2)
        w.Button2.PerformClick()
        Dim table As ListView = Run.Opened(Of PPNID.cytb)().ListView
        Dim headers = table.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text)
        Assert.Equal({"name/position", "24", "97", "210", "326", "481", "625", "646"}, headers)
        Assert.Equal("your sequence", table.Items(0).Text)
    End Sub
End Class
