Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's folder as the tests lay it out, and answers to the dialogs that the program opens.
''' </summary>
Module Run
    ''' <summary>
    ''' Makes a new folder with result\ and database\ and makes it the current directory, as every
    ''' path of the program hangs off it.
    ''' </summary>
    Function Folder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "ppnid-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "result"))
        Directory.CreateDirectory(Path.Combine(dir, "database"))
        Directory.SetCurrentDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' Starts a timer that hands the first open form of type T to answer, so a modal dialog opened
    ''' by the next call is closed.
    ''' </summary>
    Sub Answer(Of T As Form)(answer As Action(Of T))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                   If f IsNot Nothing Then
                                       timer.Stop()
                                       answer(f)
                                   End If
                               End Sub
        timer.Start()
    End Sub
End Module
