Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' Window0 is the main window; closing it ends the program.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PPNID.Window0
        End Sub
    End Class
End Namespace
