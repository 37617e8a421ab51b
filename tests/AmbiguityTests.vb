Imports System.IO

''' <summary>
''' Checks how Window1 treats ambiguity letters in a pasted sequence. A timer answers each Form10
''' dialog the submission raises. Cancelling leaves result\ empty, while continuing writes every
''' such letter as N in result\seq.fa.
''' </summary>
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
        ' Form10 is shown modally, so the answer has to come from the timer while PerformClick is
        ' still blocked inside the dialog.
        Run.Answer(Of PPNID.Form10)(Sub(f)
                                        asked = f.Label1.Text
                                        f.Button2.PerformClick()
                                    End Sub)
        w.Button2.PerformClick()
        Assert.Contains("position 5.", asked)
        Assert.Empty(Directory.GetFiles(Path.Combine(dir, "result")))
    End Sub

    <Fact>
    Sub ContinueTurnsAmbiguitiesIntoN()
        Dim dir As String = Run.Folder()
        Dim w As New PPNID.Window1
        w.Show()
        w.ComboBox.SelectedIndex = 0
        w.ComboBox1.SelectedItem = " NAD5"
        Dim sequence As String = Run.Reference("Meloidogyne NAD5.fa", 2).Substring(0, 400)
        w.TextBox.Text = sequence.Substring(0, 100).ToLower() & "yrswkmbhdvn" & sequence.Substring(100)
        ' Ten answers cover the ten distinct letters yrswkmbhdv, and n raises no dialog.
        Run.Answer(Of PPNID.Form10)(Sub(f) f.Button1.PerformClick(), 10)
        w.Button2.PerformClick()
        ' The lowercase prefix comes back uppercase, and all eleven inserted letters, n included,
        ' become N.
        Assert.EndsWith(">your_sequence$" & vbCrLf & sequence.Substring(0, 100) & New String("N"c, 11) & sequence.Substring(100),
                        File.ReadAllText(Path.Combine(dir, "result", "seq.fa")))
    End Sub
End Class
