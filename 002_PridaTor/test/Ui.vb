Imports System.IO
Imports System.Reflection

''' <summary>
''' What the tests share: a registry folder of their own (a fresh install, so the trial runs), the
''' calculator shown as the program shows it, and clicks raised as Windows raises them.
''' </summary>
Friend Module Ui

    Friend ReadOnly RepoRoot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../.."))

    Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
    End Sub

    Function ShowCalculator() As Calculator
        Dim calc As New Calculator
        calc.Show()
        Application.DoEvents()
        Return calc
    End Function

    ''' <summary>
    ''' Raises Click with MouseEventArgs, as a mouse click on Windows does; the form's own Handles
    ''' wiring runs the handler.
    ''' </summary>
    Sub Click(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Application.DoEvents()
    End Sub

End Module
