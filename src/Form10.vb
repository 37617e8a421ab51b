''' <summary>
''' Asks whether to go on when the pasted sequence holds an ambiguity letter.
''' </summary>
Public Class Form10
    ''' <summary>
    ''' position is the 1-based place of the letter's first occurrence. Returns 1 to continue, and 2
    ''' when the user cancels or closes the dialog.
    ''' </summary>
    Public Function Action(position As Integer) As Integer
        Label1.Text = "An ambiguous site was found at position " & position.ToString & "." & vbCrLf & vbCrLf & "Continue with it, or cancel the submission?"
        If ShowDialog() = DialogResult.OK Then Return 1
        Return 2
    End Function
End Class
