Imports System.IO

Public Class AmbiguityTests
    <Fact>
    Sub CancelAbandonsTheSubmission()
        Dim dir As String = Run.Folder()
        Dim w As New PPNID.Window1
        w.Show()
        w.ComboBox.SelectedIndex = 0
        w.ComboBox1.SelectedIndex = 0
        w.TextBox.Text = "ACGTYACGT"
        Dim asked As String = ""
        Run.Answer(Of PPNID.Form10)(Sub(f)
                                        asked = f.Label1.Text
                                        f.Button2.PerformClick()
                                    End Sub)
        w.Button2.PerformClick()
        Assert.Contains("position 5.", asked)
        Assert.Empty(Directory.GetFiles(Path.Combine(dir, "result")))
    End Sub
End Class
