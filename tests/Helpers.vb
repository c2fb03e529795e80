Imports System.IO
Imports System.Reflection
Imports System.Threading

' The forms share one display connection: the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers

    ''' <summary>
    ''' Writes a dataset Test.ALL into a new temporary folder: a day from 01.01.2000 in steps of an
    ''' hour, unless other lines are given.
    ''' </summary>
    Friend Function WriteDataset(ParamArray lines() As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, "Test.ALL")
        If lines.Length = 0 Then lines = {"SimStart = 01.01.2000 00:00", "SimEnde = 02.01.2000 00:00", "dt = 3600"}
        System.IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    ''' <summary>
    ''' Opens the main window and, where given, chooses the dataset as the file dialog's OK does.
    ''' </summary>
    Friend Function OpenWindow(Optional ByVal dataset As String = Nothing) As BlueMWin
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim form As New BlueMWin()
        form.Show()
        If dataset IsNot Nothing Then
            GetType(BlueMWin).GetMethod("setDatensatz", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {dataset})
        End If
        Return form
    End Function

    ''' <summary>
    ''' Hands the next modal dialog to answer once it is open.
    ''' </summary>
    Friend Sub WhenDialogOpens(ByVal answer As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                If dialog Is Nothing Then Return
                timer.Dispose()
                answer(dialog)
            End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Lets the window work until condition holds, for seconds at the most.
    ''' </summary>
    Friend Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim timeout As DateTime = DateTime.Now.AddSeconds(seconds)
        While Not condition() AndAlso DateTime.Now < timeout
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Return condition()
    End Function

    Friend Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

End Module
