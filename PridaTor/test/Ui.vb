Imports System.IO
Imports System.Reflection

''' <summary>
''' What the tests share: a registry folder of their own, the calculator shown as the program shows
''' it within the trial, clicks and timer ticks raised as Windows raises them, and xdotool.
''' </summary>
Friend Module Ui

    Friend ReadOnly RepoRoot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../.."))

    Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
    End Sub

    Function ShowCalculator() As Calculator
        SetTrialStart(Date.Now)
        Dim calc As New Calculator
        calc.Show()
        Application.DoEvents()
        Return calc
    End Function

    ''' <summary>
    ''' Records the trial's start as the program writes it, with no licence key stored.
    ''' </summary>
    Sub SetTrialStart(ByVal start As Date)
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Selvania Graphing Calculator")
            key.SetValue("DOC", Format(start, "MM/dd/yyyy hh:mm:ss tt"))
            key.DeleteValue("License", False)
        End Using
    End Sub

    ''' <summary>
    ''' Raises Click with MouseEventArgs, as a mouse click on Windows does; the form's own Handles
    ''' wiring runs the handler.
    ''' </summary>
    Sub Click(ByVal ParamArray controls() As Control)
        For Each control As Control In controls
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Graph mode, the lines typed into the Y= editor from line 1 on, then the editor's Graph button.
    ''' </summary>
    Sub Plot(ByVal calc As Calculator, ByVal ParamArray lines() As String)
        Click(calc.cmdGraph)
        For i As Integer = 0 To lines.Length - 1
            calc.Yx1.txtLines(i).Text = lines(i)
        Next
        Click(calc.cmdGraphDisplay)
    End Sub

    Sub Tick(ByVal timer As Timer)
        GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(timer, New Object() {EventArgs.Empty})
    End Sub

    Function Run(ByVal command As String, ByVal arguments As String) As String
        Dim info As New ProcessStartInfo(command, arguments)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using child As Process = Process.Start(info)
            Dim output As String = child.StandardOutput.ReadToEnd()
            child.WaitForExit()
            Return output.Trim()
        End Using
    End Function

End Module
