''' <summary>
''' Opened when the closest reference is one of the tropical root-knot nematodes, which NAD5 or CYTB
''' tell apart.
''' </summary>
Public Class Window6
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim window As New Window2
        window.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim window As New cytbin
        window.Show()
    End Sub
End Class
