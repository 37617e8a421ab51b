Public Class Iden
    ''' <summary>
    ''' name is the reference whose whole aligned sequence equals the user's. The window is not
    ''' modal.
    ''' </summary>
    Public Sub Action(name As String)
        Label1.Text = "Your sequence is identical to the reference sequence " & name & "."
        Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub
End Class
