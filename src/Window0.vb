''' <summary>
''' The main window: each button opens a new window of one part of the program.
''' </summary>
Public Class Window0
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim window As New Window1
        window.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim window As New Window6
        window.Show()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim window As New Window3
        window.Show()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim window As New Window4
        window.Show()
    End Sub
End Class
