Imports Xunit

Public Class LicenceTests

    Private Asked, Refused, StayedOpen As Boolean

    ''' <summary>
    ''' Two hours after the trial's start, with no stored key, the calculator asks for one while it
    ''' loads; an invalid key shows the error and keeps the dialog; Cancel closes the calculator.
    ''' </summary>
    <Fact>
    Public Sub AfterTheTrialAnInvalidKeyIsRefusedAndCancelCloses()
        SetTrialStart(Date.Now.AddHours(-2))
        Using answer As Timer = AnswerTheDialog("ABCD-EFGH-IJKL-MNOP")
            Dim calc As New Calculator
            calc.Show()
            Assert.True(Refused)
            Assert.True(StayedOpen)
            Assert.True(calc.IsDisposed)
            ' Mono keeps a form closed during its Load in Application.OpenForms, where the next
            ' tests' Timer1 would meet it.
            GetType(FormCollection).GetMethod("Remove", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Application.OpenForms, New Object() {calc})
        End Using
    End Sub

    <Fact>
    Public Sub TrialTimerAsksForTheKeyOnceTheHourHasPassed()
        Using calc As Calculator = ShowCalculator()
            Assert.True(calc.TrialTimer.Enabled)
            SetTrialStart(Date.Now.AddHours(-2))
            Using answer As Timer = AnswerTheDialog(Nothing)
                Tick(calc.TrialTimer)
            End Using
            Assert.True(Asked)
            Assert.True(calc.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub KeysWithoutADashOrWithAGroupScoringNothingFail()
        Using calc As New Calculator
            Assert.False(calc.ValidateKey("ABCDEFGH"))
            Assert.False(calc.ValidateKey("KKKK-KKKK"))
        End Using
    End Sub

    ''' <summary>
    ''' A timer that waits for the License Key dialog, tries the key (if any) with OK, notes what the
    ''' dialog then shows, and presses Cancel.
    ''' </summary>
    Private Function AnswerTheDialog(ByVal key As String) As Timer
        Dim answer As New Timer
        answer.Interval = 200
        AddHandler answer.Tick, Sub(sender As Object, e As EventArgs)
                                    Dim dialog As LicenseKey = Application.OpenForms.OfType(Of LicenseKey)().FirstOrDefault()
                                    If dialog Is Nothing OrElse Not dialog.Visible Then Return
                                    answer.Stop()
                                    Asked = True
                                    If key IsNot Nothing Then
                                        dialog.mtxtLicenseKey.Text = key
                                        Click(dialog.OK_Button)
                                        Refused = dialog.lblError.Visible
                                        StayedOpen = dialog.Visible
                                    End If
                                    Click(dialog.Cancel_Button)
                                End Sub
        answer.Start()
        Return answer
    End Function

End Class
