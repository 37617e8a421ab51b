Imports System.IO

''' <summary>
''' Checks Window3's search: it warns until a databank is chosen, shows the whole file when no
''' record is picked, and otherwise shows only the picked record.
''' </summary>
Public Class ReferenceTests
    <Fact>
    Sub SearchShowsTheRecordOrTheWholeFile()
        Dim dir As String = Run.Folder()
        Dim w As New PPNID.Window3
        w.Show()
        Assert.Equal({"Meloidogyne CYTB", "Meloidogyne NAD5"}, w.ComboBox.Items.Cast(Of String)().OrderBy(Function(s) s))
        Assert.Equal("Warning: Please choose a databank.", Run.Message(Sub() w.Button.PerformClick()))
        w.ComboBox.SelectedItem = "Meloidogyne NAD5"
        Assert.Equal("Meloidogyne javanica", w.ComboBox1.Items(1))
        w.Button.PerformClick()
        Dim lines As String() = File.ReadAllLines(Path.Combine(dir, "database", "Meloidogyne NAD5.fa"))
        Assert.Equal(File.ReadAllText(Path.Combine(dir, "database", "Meloidogyne NAD5.fa")), w.TextBox.Text)
        w.ComboBox1.SelectedIndex = 1
        w.Button.PerformClick()
        ' Index 1 is the second record: the file's third and fourth lines, joined by CRLF with no
        ' line end after them.
        Assert.Equal(lines(2) & vbCrLf & lines(3), w.TextBox.Text)
    End Sub
End Class
