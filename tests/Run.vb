Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's folder as start.sh lays it out, and answers to the dialogs that the program opens.
''' </summary>
Module Run
    ReadOnly Repository As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))

    ''' <summary>
    ''' Closes the windows that earlier tests left open, then makes a new folder with muscle.exe,
    ''' PhyML.exe and phyml.exe from stubs\, a copy of database\ and an empty result\, and makes it
    ''' the current directory, as every path of the program hangs off it.
    ''' </summary>
    Function Folder() As String
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Dim dir As String = Path.Combine(Path.GetTempPath(), "ppnid-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "result"))
        Directory.CreateDirectory(Path.Combine(dir, "database"))
        For Each f As String In Directory.GetFiles(Path.Combine(Repository, "database"))
            File.Copy(f, Path.Combine(dir, "database", Path.GetFileName(f)))
        Next
        File.Copy(Path.Combine(Repository, "stubs", "muscle.exe"), Path.Combine(dir, "muscle.exe"))
        File.Copy(Path.Combine(Repository, "stubs", "PhyML.exe"), Path.Combine(dir, "PhyML.exe"))
        File.Copy(Path.Combine(Repository, "stubs", "PhyML.exe"), Path.Combine(dir, "phyml.exe"))
        Directory.SetCurrentDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' Starts a timer that hands each visible form of type T to answer, the given number of times,
    ''' so that the modal dialogs opened by the next call are answered.
    ''' </summary>
    Sub Answer(Of T As Form)(answer As Action(Of T), Optional times As Integer = 1)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f As T = Opened(Of T)()
                                   If f IsNot Nothing Then
                                       times -= 1
                                       If times = 0 Then timer.Stop()
                                       answer(f)
                                   End If
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Runs act, closing the message box it shows, and returns that box's title and text as
    ''' "title: text", or Nothing when it showed none. Mono shows a message box as a form that
    ''' holds its text in msgbox_text.
    ''' </summary>
    Function Message(act As Action) As String
        Dim said As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Visible AndAlso o.GetType().Name = "MessageBoxForm")
                                   If f IsNot Nothing Then
                                       timer.Stop()
                                       said = f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                                       f.Close()
                                   End If
                               End Sub
        timer.Start()
        act()
        timer.Stop()
        Return said
    End Function

    ''' <summary>
    ''' The first visible form of type T, or Nothing.
    ''' </summary>
    Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
    End Function

    ''' <summary>
    ''' Line n (1-based) of a file of database\, without its line end.
    ''' </summary>
    Function Reference(file As String, n As Integer) As String
        Return IO.File.ReadAllLines(Path.Combine("database", file))(n - 1)
    End Function

    ''' <summary>
    ''' Writes result\seqsa.fa as the program leaves it after muscle, from records "name sequence".
    ''' </summary>
    Sub Alignment(ParamArray records As String())
        File.WriteAllText(Path.Combine("result", "seqsa.fa"), String.Join(vbCrLf, records.Select(Function(r) ">" & r.Replace(" ", vbCrLf))))
    End Sub
End Module
