Public Class StartTests
    <Fact>
    Sub MainWindowButtonsOpenTheirWindows()
        Run.Folder()
        Dim w As New PPNID.Window0
        w.Show()
        w.Button1.PerformClick()
        Assert.NotNull(Run.Opened(Of PPNID.Window1)())
        w.Button2.PerformClick()
        Assert.NotNull(Run.Opened(Of PPNID.Window6)())
        w.Button3.PerformClick()
        Assert.Equal(2, Run.Opened(Of PPNID.Window3)().ComboBox.Items.Count)
        w.Button4.PerformClick()
        Assert.NotNull(Run.Opened(Of PPNID.Window4)())
    End Sub
End Class
