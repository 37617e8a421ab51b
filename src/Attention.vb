''' <summary>
''' Closes itself when Button1 is clicked, with no other action.
''' </summary>
Public Class Attention
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub
End Class
