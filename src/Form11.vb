Public Class Form11
    ''' <summary>
    ''' name is the reference that matches the user's sequence at every barcoding site, though not
    ''' over the whole sequence. The window is not modal.
    ''' </summary>
    Public Sub Action(name As String)
        Label1.Text = "Your sequence matches the reference sequence " & name & " at every barcoding site, though not over the whole sequence."
        Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub
End Class
