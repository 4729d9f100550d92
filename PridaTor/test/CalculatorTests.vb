Imports Xunit

Public Class CalculatorTests

    <Fact>
    Public Sub ButtonsBuildTheExpressionAndEqualsAnswersIt()
        Using calc As Calculator = ShowCalculator()
            ' Each = appends the expression with "=" and then the answer, each on a line of its
            ' own, below the earlier lines.
            Click(calc.cmd1, calc.cmdAdd, calc.cmd2, calc.cmdEquals)
            Assert.Equal("1+2=" & vbCrLf & "3" & vbCrLf, calc.txtDisplay.Text)
            Click(calc.cmd6, calc.cmdMult, calc.cmd4, calc.cmdDiv, calc.cmd8, calc.cmdSub, calc.cmd0, calc.cmdDecimalPoint, calc.cmd5, calc.cmdEquals)
            ' 6*4/8-0.5 works out as 24/8 = 3, then 3-0.5 = 2.5.
            Assert.Equal("1+2=" & vbCrLf & "3" & vbCrLf & "6*4/8-0.5=" & vbCrLf & "2.5" & vbCrLf, calc.txtDisplay.Text)
            Click(calc.cmd3, calc.cmd7, calc.cmd9, calc.cmdExponent, calc.cmdLeftParenth, calc.cmdRightParenth, calc.cmdPI, calc.cmdSin, calc.cmdCos, calc.cmdTan, calc.cmdLog)
            ' Function buttons append their name with an opening bracket, while PI appends just
            ' "PI".
            Assert.EndsWith("2.5" & vbCrLf & "379^()PIsin(cos(tan(log(", calc.txtDisplay.Text)
            Dim before As String = calc.txtDisplay.Text
            calc.cmd1.PerformClick()
            Assert.Equal(before, calc.txtDisplay.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AngleModeSwitchesAndTrigonometryFollowsIt()
        Using calc As Calculator = ShowCalculator()
            ' Degrees is the starting mode, so sin(90) gives 1 before the switch and sin(PI/2)
            ' gives 1 after it.
            Assert.True(calc.rdoDegrees.Checked)
            Click(calc.cmdSin, calc.cmd9, calc.cmd0, calc.cmdRightParenth, calc.cmdEquals)
            Click(calc.rdoRadians)
            ' The two angle radio buttons exclude each other, so checking one clears the other.
            Assert.False(calc.rdoDegrees.Checked)
            Click(calc.cmdSin, calc.cmdPI, calc.cmdDiv, calc.cmd2, calc.cmdRightParenth, calc.cmdEquals)
            Assert.Equal("sin(90)=" & vbCrLf & "1" & vbCrLf & "sin(PI/2)=" & vbCrLf & "1" & vbCrLf, calc.txtDisplay.Text)
            Click(calc.rdoDegrees)
            Assert.False(calc.rdoRadians.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub BackSpaceNeverRemovesAnAnsweredLine()
        Using calc As Calculator = ShowCalculator()
            ' Backspace straight after = leaves the answered lines as they are.
            Click(calc.cmd1, calc.cmdAdd, calc.cmd2, calc.cmdEquals, calc.cmdBackspace)
            Assert.Equal("1+2=" & vbCrLf & "3" & vbCrLf, calc.txtDisplay.Text)
            ' On an open line Backspace takes off the last character, so 45 becomes 4 before =.
            Click(calc.cmd4, calc.cmd5, calc.cmdBackspace, calc.cmdEquals)
            Assert.EndsWith("3" & vbCrLf & "4=" & vbCrLf & "4" & vbCrLf, calc.txtDisplay.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AnsStartsANewExpressionOnlyAndClearForgetsIt()
        Using calc As Calculator = ShowCalculator()
            ' The first Ans, pressed right after =, starts the line with 3. The second, pressed
            ' mid-expression, adds nothing, which is why the line reads 3*2.
            Click(calc.cmd1, calc.cmdAdd, calc.cmd2, calc.cmdEquals, calc.cmdPrevAns, calc.cmdMult, calc.cmdPrevAns, calc.cmd2, calc.cmdEquals)
            Assert.EndsWith("3*2=" & vbCrLf & "6" & vbCrLf, calc.txtDisplay.Text)
            ' After Clear, Ans has no answer to bring back and the display stays empty.
            Click(calc.cmdClear, calc.cmdPrevAns)
            Assert.Equal("", calc.txtDisplay.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Keys held through xdotool and read by Timer1 through the user32 stand-in, one tick each.
    ''' </summary>
    <Fact>
    Public Sub KeyboardTypesWhileTheCalculatorHasTheFocus()
        Using calc As Calculator = ShowCalculator()
            ' Stopping Timer1 makes each key read happen only at an explicit Tick, at a known
            ' moment.
            calc.Timer1.Stop()
            Run("xdotool", "windowfocus --sync " & calc.Handle.ToString())
            ' A first tick, as the running program has had, so that the stand-in watches for presses.
            Tick(calc.Timer1)
            ' shift+equal is the + key and Return acts as =, giving 4+5 = 9.
            For Each keys As String In {"4", "shift+equal", "5", "Return", "shift+s", "BackSpace"}
                Tap(calc, keys)
            Next
            Assert.Equal("4+5=" & vbCrLf & "9" & vbCrLf & "sin", calc.txtDisplay.Text)
            ' While another window has the focus, a pressed key must not reach the display.
            Dim other As Process = Process.Start("xmessage", "other window")
            Try
                Run("xdotool", "search --sync --class xmessage windowfocus --sync")
                Tap(calc, "7")
            Finally
                ' Killing the message window in Finally keeps it from outliving a failed Tap.
                other.Kill()
            End Try
            Run("xdotool", "windowfocus --sync " & calc.Handle.ToString())
            ' The wait and the tick after focus returns show that the earlier 7 is not typed late
            ' either.
            Threading.Thread.Sleep(400)
            Tick(calc.Timer1)
            Assert.Equal("4+5=" & vbCrLf & "9" & vbCrLf & "sin", calc.txtDisplay.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CloseAndMinimizeButtonsWork()
        Using calc As Calculator = ShowCalculator()
            Assert.Equal("Close", calc.ToolTip1.GetToolTip(calc.cmdClose))
            ' Minimizing needs a window manager; plain Xvfb has none.
            Dim manager As Process = Process.Start("openbox")
            Try
                ' The pause gives the window manager time to start before Minimize is clicked.
                Threading.Thread.Sleep(1000)
                Click(calc.cmdMinimize)
                Threading.Thread.Sleep(500)
                ' Pumping messages lets the form take up the minimized state before WindowState is
                ' read.
                Application.DoEvents()
                Assert.Equal(FormWindowState.Minimized, calc.WindowState)
            Finally
                manager.Kill()
            End Try
            Click(calc.cmdClose)
            Assert.True(calc.IsDisposed)
        End Using
    End Sub

    ' A quick typist's tap: the key is down and up again before the tick that reads it.
    Private Sub Tap(ByVal calc As Calculator, ByVal keys As String)
        ' Both the press and the release go in one xdotool call.
        Run("xdotool", "keydown " & keys & " keyup " & keys)
        ' The pause lets both events arrive before the tick reads the keyboard.
        Threading.Thread.Sleep(50)
        Tick(calc.Timer1)
    End Sub

End Class
