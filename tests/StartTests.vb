''' <summary>
''' Checks that the main window's four buttons open Window1, Window6, Window3 and Window4, and that
''' the help buttons of Window1, Window2 and cytbin open Window4 on tabs 1, 2 and 3.
''' </summary>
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
        ' Window3's databank list holds the two databanks, CYTB and NAD5.
        Assert.Equal(2, Run.Opened(Of PPNID.Window3)().ComboBox.Items.Count)
        w.Button4.PerformClick()
        Assert.NotNull(Run.Opened(Of PPNID.Window4)())
    End Sub

    <Fact>
    Sub HelpButtonsOpenTheirTab()
        Run.Folder()
        Dim pairs As (Window As Form, Help As Button, Tab As Integer)()
        Dim w1 As New PPNID.Window1, w2 As New PPNID.Window2, c As New PPNID.cytbin
        pairs = {(w1, w1.Button, 1), (w2, w2.Button, 2), (c, c.Button, 3)}
        For Each p In pairs
            p.Window.Show()
            p.Help.PerformClick()
            Dim help As PPNID.Window4 = Run.Opened(Of PPNID.Window4)()
            Assert.Equal(p.Tab, help.TabControl1.SelectedIndex)
            ' Disposed, so the next Opened(Of Window4) finds the help window of the next click.
            help.Dispose()
        Next
    End Sub
End Class
