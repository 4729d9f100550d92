Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    ''' <summary>
    ''' The README's start command, with a fresh registry of its own: the window opens, is still open
    ''' after Timer1's first ticks, and the trial's start date is recorded.
    ''' </summary>
    <Fact>
    Public Sub StartOpensTheCalculatorAndRecordsTheTrialStart()
        Dim registry As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim start As New ProcessStartInfo("bash", Path.Combine(RepoRoot, "start.sh"))
        start.UseShellExecute = False
        start.EnvironmentVariables("MONO_REGISTRY_PATH") = registry
        Dim program As Process = Process.Start(start)
        Try
            Dim windows As String = ""
            For i As Integer = 1 To 600
                windows = Run("xdotool", "search --name ""Selvania Graphing Calculator""")
                If windows <> "" Then Exit For
                Threading.Thread.Sleep(200)
            Next
            Assert.NotEqual("", windows)
            Threading.Thread.Sleep(1500)
            Assert.False(program.HasExited)
            Assert.Contains(windows, Run("xdotool", "search --name ""Selvania Graphing Calculator"""))
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
        Dim values As String = File.ReadAllText(Directory.GetFiles(registry, "values.xml", SearchOption.AllDirectories)(0))
        Assert.Contains("name=""DOC""", values)
    End Sub

End Class
