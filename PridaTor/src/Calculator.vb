Imports CalriTor.BriteroMath


''' <summary>
''' Borderless calculator form with two modes: a text display where keys and buttons build an
''' expression, and a graph panel where the Yx1 editor's expressions are plotted by GraphViewer1.
''' Most handlers keep one rule: txtDisplay.Text is the first linechars characters of earlier
''' results followed by Display, the expression still being typed. Every append, backspace and
''' delete changes both so that they stay aligned.
''' </summary>
Public Class Calculator

 ''' <summary>
 ''' With WM_NCLBUTTONDOWN below, this is the standard Win32 pair: a non-client left-button-down
 ''' with hit-test HTCAPTION makes Windows start a title-bar drag, which Calculator_MouseDown uses
 ''' to move the form.
 ''' </summary>
 Private Const HT_CAPTION As Int32 = 2
 Private Const WM_NCLBUTTONDOWN As Int32 = 161
 Private Const PI As Double = Math.PI
 ''' <summary>
 ''' Holds only the part of the expression after the last result. This is what Evaluate receives, so
 ''' it must never contain the "=" and answer lines that txtDisplay also shows.
 ''' </summary>
 Private Display As String = "" 'String containing the input
 ''' <summary>
 ''' Result string of the last evaluation, inserted again by cmdPrevAns and Shift+A. It is empty
 ''' until the first evaluation and after Clear, and inserting it then adds nothing.
 ''' </summary>
 Private PrevAns As String = "" 'previous answer
 ''' <summary>
 ''' Length of txtDisplay.Text right after the last answer was appended. Backspace and Delete refuse
 ''' to touch positions below it, which protects the history; Clear sets it back to 0.
 ''' </summary>
 Private linechars As Integer = 0 'variable to store the number of characters written already on the textbox
 ''' <summary>
 ''' Returns a nonzero value when the given virtual key is down or was pressed since the previous
 ''' call. Timer1_Tick polls it for codes 1 to 255 to read the keyboard whichever control has focus.
 ''' </summary>
 Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Integer
 'Declare the function that returns the handle to the window that has the current focus.
 Declare Function GetForegroundWindow Lib "user32" () As System.IntPtr

 ''' <summary>
 ''' Trial and licence gate run before the form is used. If the trial has run out and no stored key
 ''' validates, the LicenseKey dialog is shown modally, and any result other than OK closes the form
 ''' and returns before the timers and tooltips are set up. While the trial is still running,
 ''' TrialTimer is armed to repeat the same check later. If the trial has expired but a valid key is
 ''' stored, TrialTimer is never started.
 ''' </summary>
 Private Sub Calculator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
  ' The trial lasts 1 hour, counted from the time stored on the first run (see isTrialExpired).
  If isTrialExpired(1, DateInterval.Hour) Then
   If Not CheckKey() Then
    Dim dlgResult As DialogResult
    dlgResult = LicenseKey.ShowDialog(Me)
    If dlgResult <> System.Windows.Forms.DialogResult.OK Then
     Me.Close()
     Return
    End If
   End If
  Else
   TrialTimer.Enabled = True '' Enabled Timer...
   ' 2 * 60000 ms = 120000 ms, so TrialTimer_Tick rechecks every two minutes.
   TrialTimer.Interval = 2 * 60000
   TrialTimer.Start() '' Start Timer...
  End If
  ' Timer1 drives the keyboard polling in Timer1_Tick. cmdGraph stops it while the graph panel is
  ' shown, and cmdExit restarts it.
  Timer1.Start() 'start the application's timer
  ToolTip1.SetToolTip(Me.cmdBackspace, "BackSpace")
  ToolTip1.SetToolTip(Me.cmdClose, "Close")
  ToolTip1.SetToolTip(Me.cmdMinimize, "Minimize")
  ToolTip1.SetToolTip(Me.cmdClear, "Clears the display")
  ToolTip1.SetToolTip(Me.cmdPrevAns, "Previous Answer")
 End Sub

 ''' <summary>
 ''' Lets the user drag the borderless form by any point of its client area.
 ''' </summary>
 Private Sub Calculator_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
  If e.Button = Windows.Forms.MouseButtons.Left Then
   ' Mouse capture is released first, the usual requirement for a simulated caption click to start
   ' the system move loop.
   Me.Capture = False
   Dim msg As Message = Message.Create(Me.Handle, WM_NCLBUTTONDOWN, New IntPtr(HT_CAPTION), IntPtr.Zero)
   ' Passing the message straight to WndProc lets the default window procedure treat it as a press
   ' on the caption.
   Me.WndProc(msg)
  End If
 End Sub

 ''' <summary>
 ''' Draws the background image with the colour of its pixel at (1, 1) made transparent, so areas of
 ''' that colour are left unpainted.
 ''' </summary>
 Private Sub Calculator_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
  If Me.Visible = True Then
   ' The resource is fetched on each paint and disposed after drawing, so no bitmap is kept
   ' between paints.
   Dim bmp As Bitmap = My.Resources.myBackground
   bmp.MakeTransparent(bmp.GetPixel(1, 1))
   e.Graphics.DrawImage(bmp, 0, 0)
   bmp.Dispose()
  End If
 End Sub

 ''' <summary>
 ''' Appends one digit to both Display and txtDisplay, but only while the calculator view is shown;
 ''' in graph mode txtDisplay is hidden and the click does nothing. The EventArgs.Empty guard drops
 ''' clicks raised without mouse data, such as those raised by PerformClick or by pressing Space or
 ''' Enter on a focused button, so keyboard input does not arrive twice alongside Timer1_Tick.
 ''' </summary>
 Private Sub cmd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd1.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    ' Display and the textbox get the same character in the same order; appending to only one
    ' would shift every later Delete index.
    Display = Display + "1"
    txtDisplay.Text = txtDisplay.Text & "1"  'display an output for the clicked number 1 button
    ' Puts the caret back at the end and returns focus to the textbox after the button took the
    ' mouse.
    FocusToDisplay()
   End If
  End If
 End Sub

 ''' <summary>
 ''' Shows the pressed image; the MouseUp handler restores the normal one.
 ''' </summary>
 Private Sub cmd1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd1.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmd1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd1.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd2.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "2"
    txtDisplay.Text = txtDisplay.Text & "2"  'display an output for the clicked number 2 button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmd2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd2.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmd2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd2.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmd3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd3.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "3"
    txtDisplay.Text = txtDisplay.Text & "3" 'display an output for the clicked number 3 button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmd3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd3.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmd3_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd3.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmd4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd4.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "4"
    txtDisplay.Text = txtDisplay.Text & "4" 'display an output for the clicked number 4 button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmd4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd4.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmd4_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd4.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmd5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd5.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "5"
    txtDisplay.Text = txtDisplay.Text & "5" 'display an output for the clicked number 5 button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmd5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd5.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmd5_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd5.MouseUp
  ButtonMouseUp(sender)
 End Sub

 Private Sub cmd6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd6.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "6"
    txtDisplay.Text = txtDisplay.Text & "6" 'display an output for the clicked number 6 button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmd6_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd6.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmd6_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd6.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmd7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd7.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "7"
    txtDisplay.Text = txtDisplay.Text & "7" 'display an output for the clicked number 7 button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmd7_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd7.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmd7_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd7.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmd8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd8.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "8"
    txtDisplay.Text = txtDisplay.Text & "8" 'display an output for the clicked number 8 button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmd8_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd8.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmd8_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd8.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmd9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd9.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "9"
    txtDisplay.Text = txtDisplay.Text & "9" 'display an output for the clicked number 9 button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmd9_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd9.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmd9_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd9.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmd0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd0.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "0"
    txtDisplay.Text = txtDisplay.Text & "0" 'display an output for the clicked number 0 button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmd0_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd0.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmd0_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmd0.MouseUp
  ButtonMouseUp(sender)
 End Sub


 ''' <summary>
 ''' Operators are appended as plain characters with no check for two in a row or for one at the
 ''' start, so such input reaches Evaluate exactly as typed.
 ''' </summary>
 Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
  If Not (e Is EventArgs.Empty) Then 'we already know that the empty event is signalled by the click event with specified 
   If txtDisplay.Visible = True Then 'arguments (System.EventArgs.Empty) so an if statement can separate the 2
    Display = Display + "+"
    txtDisplay.Text = txtDisplay.Text & "+" 'display an output for the clicked plus button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdAdd_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdAdd.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdAdd_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdAdd.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmdSub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSub.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "-"
    txtDisplay.Text = txtDisplay.Text & "-" 'display an output for the clicked number minus button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdSub_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSub.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdSub_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSub.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmdDiv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiv.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "/"
    txtDisplay.Text = txtDisplay.Text & "/" 'display an output for the clicked number divide button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdDiv_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdDiv.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdDiv_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdDiv.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmdMult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMult.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "*"
    txtDisplay.Text = txtDisplay.Text & "*" 'display an output for the clicked number multiplication button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdMult_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdMult.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdMult_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdMult.MouseUp
  ButtonMouseUp(sender)
 End Sub


 ''' <summary>
 ''' Parentheses are neither counted nor matched here; the text goes to Evaluate as typed.
 ''' </summary>
 Private Sub cmdLeftParenth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeftParenth.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "("
    txtDisplay.Text = txtDisplay.Text & "(" 'display an output for the clicked number left parenth button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdLeftParenth_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLeftParenth.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdLeftParenth_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLeftParenth.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmdRightParenth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRightParenth.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + ")"
    txtDisplay.Text = txtDisplay.Text & ")" 'display an output for the clicked number right parenth button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdRightParenth_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdRightParenth.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdRightParenth_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdRightParenth.MouseUp
  ButtonMouseUp(sender)
 End Sub


 ''' <summary>
 ''' Resets the whole calculator state, including the previous answer and the protected history
 ''' length, so afterwards Backspace can remove characters from position 0 again.
 ''' </summary>
 Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
  If Not (e Is EventArgs.Empty) Then
   If (txtDisplay.Visible = True) Then
    txtDisplay.Text = ""
    Display = "" 'clear the display screen
    PrevAns = "" 'clear the previous answer string
    linechars = 0 'no answer lines are left on the display
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdClear_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdClear.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdClear_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdClear.MouseUp
  ButtonMouseUp(sender)
 End Sub


 ''' <summary>
 ''' Removes the last character of the current expression from both strings, and the linechars test
 ''' stops it at the end of the last answer. If "2+3" evaluates to "5", the text is "2+3=" CRLF "5"
 ''' CRLF, 9 characters, and linechars is 9, so Backspace does nothing. Typing "4" makes the text 10
 ''' characters and Display "4", and one Backspace returns them to 9 characters and an empty string.
 ''' </summary>
 Private Sub cmdBackspace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackspace.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    If (Len(txtDisplay.Text) <> linechars) And Not (Len(txtDisplay.Text) = 0) Then 'if the textbox is empty don't remove any characters
     ' Because Display is the tail of the text, both lines drop the same character.
     txtDisplay.Text = txtDisplay.Text.Remove(Len(txtDisplay.Text) - 1, 1)
     Display = Display.Remove(Len(Display) - 1, 1)
     FocusToDisplay()
    End If
   End If
  End If
 End Sub

 Private Sub cmdBackspace_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdBackspace.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdBackspace_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdBackspace.MouseUp
  ButtonMouseUp(sender)
 End Sub


 ''' <summary>
 ''' Deletes the character just after the caret, as the Delete key does in a text box, but only
 ''' inside the current expression. The caret index in txtDisplay maps into Display by subtracting
 ''' linechars. With linechars 9 and the text being 9 history characters followed by "12+3", a caret
 ''' at 10 sits before "2", so text index 10 and Display index 1 are removed, leaving Display "1+3".
 ''' </summary>
 Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    If (((txtDisplay.SelectionStart >= linechars))) And Not (Len(txtDisplay.Text) = 0) Then 'if the textbox is empty don't remove any characters
     Dim startingPositionNow As Integer
     startingPositionNow = txtDisplay.SelectionStart 'get the current selection position
     ' A caret at the very end has no character after it, so nothing is removed, but focus and the
     ' caret are still restored below.
     If startingPositionNow <> txtDisplay.Text.Length Then 'allow deletion only if the starting position is not at the end of the string
      txtDisplay.Text = txtDisplay.Text.Remove(startingPositionNow, 1)
      Display = Display.Remove(startingPositionNow - linechars, 1)
     End If
     ' Reassigning Text moves the caret, so focus and the saved position are restored and scrolled
     ' into view.
     txtDisplay.Focus()
     txtDisplay.SelectionStart = startingPositionNow
     txtDisplay.ScrollToCaret()
    End If
   End If
  End If
 End Sub

 Private Sub cmdDelete_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdDelete.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdDelete_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdDelete.MouseUp
  ButtonMouseUp(sender)
 End Sub


 ''' <summary>
 ''' The decimal point is appended unconditionally; more than one "." in a number is not prevented
 ''' here.
 ''' </summary>
 Private Sub cmdDecimalPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDecimalPoint.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "."
    txtDisplay.Text = txtDisplay.Text & "." 'display an output for the clicked decimal point button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdDecimalPoint_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdDecimalPoint.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdDecimalPoint_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdDecimalPoint.MouseUp
  ButtonMouseUp(sender)
 End Sub


 ''' <summary>
 ''' Inserts the previous answer only when no expression has been started, so it becomes the first
 ''' operand; while Display holds anything the click is ignored. PrevAns goes into both strings, so
 ''' Backspace and Delete later treat its characters like typed ones.
 ''' </summary>
 Private Sub cmdPrevAns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevAns.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    If Display = "" Then 'if there is nothing yet in the display screen
     Display = Display + PrevAns
     txtDisplay.Text = txtDisplay.Text + PrevAns 'add the previous answer string to the text
     FocusToDisplay()
    End If
   End If
  End If
 End Sub

 Private Sub cmdPrevAns_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdPrevAns.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdPrevAns_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdPrevAns.MouseUp
  ButtonMouseUp(sender)
 End Sub


 ''' <summary>
 ''' Inserts the four-character token "sin(" as plain text. Backspace removes it one character at a
 ''' time, so deleting the whole token takes four presses; the same holds for cos(, tan( and log(
 ''' below.
 ''' </summary>
 Private Sub cmdSin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSin.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "sin("
    txtDisplay.Text = txtDisplay.Text & "sin(" 'display an output for the clicked sin button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdSin_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSin.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdSin_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSin.MouseUp
  ButtonMouseUp(sender)
 End Sub

 Private Sub cmdCos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCos.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "cos("
    txtDisplay.Text = txtDisplay.Text & "cos(" 'display an output for the clicked cos button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdCos_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdCos.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdCos_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdCos.MouseUp
  ButtonMouseUp(sender)
 End Sub

 Private Sub cmdTan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTan.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "tan("
    txtDisplay.Text = txtDisplay.Text & "tan(" 'display an output for the clicked tan button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdTan_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdTan.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdTan_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdTan.MouseUp
  ButtonMouseUp(sender)
 End Sub

 Private Sub cmdLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLog.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "log("
    txtDisplay.Text = txtDisplay.Text & "log(" 'display an output for the clicked log button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdLog_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLog.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdLog_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLog.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmdExponent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExponent.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "^"
    txtDisplay.Text = txtDisplay.Text & "^" 'display an output for the clicked exponent button
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdExponent_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdExponent.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdExponent_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdExponent.MouseUp
  ButtonMouseUp(sender)
 End Sub


 ''' <summary>
 ''' Evaluates Display in the angle mode chosen by rdoRadians, then writes "=", a line break, the
 ''' answer and another line break under the expression. Display is emptied and linechars moves to
 ''' the new end of the text, which turns everything shown so far into protected history. PrevAns
 ''' keeps the result string for later reuse.
 ''' </summary>
 Private Sub cmdEquals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEquals.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    ' Only Display is passed, never txtDisplay.Text, so earlier lines and answers take no part in
    ' the calculation.
    PrevAns = Evaluate(Display, rdoRadians.Checked) 'calculate the display String
    txtDisplay.Text = txtDisplay.Text + "=" + vbCrLf + PrevAns + vbCrLf 'display the answer
    Display = "" 'clear the Display string
    ' Must follow the text update so that the answer lines count as history.
    linechars = Len(txtDisplay.Text)
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdEquals_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdEquals.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdEquals_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdEquals.MouseUp
  ButtonMouseUp(sender)
 End Sub


 ''' <summary>
 ''' Appends the two-letter token "PI", which takes two Backspace presses to remove.
 ''' </summary>
 Private Sub cmdPI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPI.Click
  If Not (e Is EventArgs.Empty) Then
   If txtDisplay.Visible = True Then
    Display = Display + "PI"
    txtDisplay.Text = txtDisplay.Text & "PI" 'display an output for the PI constant
    FocusToDisplay()
   End If
  End If
 End Sub

 Private Sub cmdPI_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdPI.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdPI_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdPI.MouseUp
  ButtonMouseUp(sender)
 End Sub


 ''' <summary>
 ''' Close and Minimize also ignore clicks raised with EventArgs.Empty, like the input buttons do.
 ''' </summary>
 Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
  If Not (e Is EventArgs.Empty) Then
   Close() 'close the application
  End If
 End Sub


 Private Sub cmdMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMinimize.Click
  If Not (e Is EventArgs.Empty) Then
   Me.WindowState = FormWindowState.Minimized 'minimize the application
  End If
 End Sub


 ''' <summary>
 ''' The four pan buttons do nothing while the plot is hidden, for instance while the Yx1 editor is
 ''' showing.
 ''' </summary>
 Private Sub cmdLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeft.Click
  If GraphViewer1.Visible Then GraphViewer1.MoveLeft()
 End Sub

 Private Sub cmdLeft_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLeft.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdLeft_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLeft.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmdRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRight.Click
  If GraphViewer1.Visible Then GraphViewer1.MoveRight()
 End Sub

 Private Sub cmdRight_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdRight.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdRight_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdRight.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
  If GraphViewer1.Visible Then GraphViewer1.MoveUp()
 End Sub

 Private Sub cmdUp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdUp.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdUp_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdUp.MouseUp
  ButtonMouseUp(sender)
 End Sub


 Private Sub cmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDown.Click
  If GraphViewer1.Visible Then GraphViewer1.MoveDown()
 End Sub

 Private Sub cmdDown_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdDown.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdDown_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdDown.MouseUp
  ButtonMouseUp(sender)
 End Sub


 ''' <summary>
 ''' The zoom takes the angle mode, then the view is recentred and repainted at once; ZoomOut below
 ''' follows the same order.
 ''' </summary>
 Private Sub cmdZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomIn.Click
  If GraphViewer1.Visible Then
   GraphViewer1.ZoomIn(rdoRadians.Checked)
   GraphViewer1.Center()
   Me.GraphViewer1.Refresh()
  End If
 End Sub

 Private Sub cmdZoomIn_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdZoomIn.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdZoomIn_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdZoomIn.MouseUp
  ButtonMouseUp(sender)
 End Sub

 Private Sub cmdZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomOut.Click
  If GraphViewer1.Visible Then
   GraphViewer1.ZoomOut(rdoRadians.Checked)
   GraphViewer1.Center()
   Me.GraphViewer1.Refresh()
  End If
 End Sub

 Private Sub cmdZoomOut_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdZoomOut.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdZoomOut_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdZoomOut.MouseUp
  ButtonMouseUp(sender)
 End Sub


 ''' <summary>
 ''' Switches to graph mode. The text display is hidden and the graph panel opens on the Yx1
 ''' expression editor rather than the plot. Timer1 stops, so key polling does not run while
 ''' expressions are typed. txtDisplay, Display and linechars keep their values and reappear on
 ''' cmdExit.
 ''' </summary>
 Private Sub cmdGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGraph.Click
  txtDisplay.Visible = False
  Graphpanel.Visible = True
  ' GraphViewer1 stays hidden until cmdGraphDisplay plots, so the pan and zoom buttons have no
  ' effect meanwhile.
  GraphViewer1.Visible = False
  txtDisplay.Visible = False
  Yx1.Visible = True
  Timer1.Stop()
 End Sub

 Private Sub cmdGraph_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdGraph.MouseDown
  ButtonMouseDown(sender)
 End Sub

 Private Sub cmdGraph_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdGraph.MouseUp
  ButtonMouseUp(sender)
 End Sub

 ''' <summary>
 ''' Rebuilds the plot from the editor. GraphViewer1 is cleared first, so expressions from an
 ''' earlier plot do not remain. Each editor line is read, its "y=" removed and, if anything is
 ''' left, handed to AddExpression. The loop runs from 0 to LineCount inclusive, which is LineCount
 ''' + 1 calls to GetExpression. Graph then runs with the current angle mode before the viewer is
 ''' shown.
 ''' </summary>
 Private Sub cmdGraphDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGraphDisplay.Click
  Dim Expression As String = ""
  Dim i As Integer
  Timer1.Stop()
  GraphViewer1.Clear()
  Me.Yx1.Visible = False
  For i = 0 To Yx1.LineCount
   Expression = Yx1.GetExpression(i)
   ' Replace removes every "y=" in the string, so "y=2*x" becomes "2*x" and a bare "y=" becomes ""
   ' and is skipped.
   Expression = Expression.Replace("y=", "")
   If Expression <> "" Then GraphViewer1.AddExpression(Expression)
  Next
  Me.Yx1.Visible = False
  GraphViewer1.Graph(Me.rdoRadians.Checked)
  GraphViewer1.Refresh()
  GraphViewer1.Visible = True
 End Sub

 ''' <summary>
 ''' Returns from the plot to the editor without clearing the plotted expressions.
 ''' </summary>
 Private Sub cmdYX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYX.Click
  Me.GraphViewer1.Visible = False
  Yx1.Visible = True
 End Sub


 ''' <summary>
 ''' Leaves graph mode and restarts key polling; the calculator text is shown as it was left.
 ''' </summary>
 Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
  Graphpanel.Visible = False
  txtDisplay.Visible = True
  Timer1.Start()
  txtDisplay.Focus()
 End Sub


 ''' <summary>
 ''' The chosen printer settings are copied to PrintDocument1 before Print, which raises
 ''' PrintDocument1_PrintPage once per page.
 ''' </summary>
 Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
  If Me.PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
   PrintDocument1.PrinterSettings = Me.PrintDialog1.PrinterSettings
   PrintDocument1.Print()
  End If
 End Sub

 ''' <summary>
 ''' Restores the normal button image, then gives focus to the form.
 ''' </summary>
 Private Sub ButtonMouseUp(ByRef button1 As System.Windows.Forms.Button)
  button1.BackgroundImage = My.Resources.Button1
  button1.BackgroundImageLayout = ImageLayout.Stretch
  Me.Focus()
 End Sub

 ''' <summary>
 ''' Shows the highlighted image while the mouse is held; Stretch makes it fill the button whatever
 ''' its size.
 ''' </summary>
 Private Sub ButtonMouseDown(ByRef button1 As System.Windows.Forms.Button)
  button1.BackgroundImage = My.Resources.button1High
  button1.BackgroundImageLayout = ImageLayout.Stretch
 End Sub


 Private Sub txtXEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtXEntry.TextChanged
  Dim selectedExpressionIndex As Integer
  Dim expression As String
  ' Nothing happens unless the x text is numeric and an item is selected; with no selection
  ' SelectedItem is Nothing and the test fails.
  If IsNumeric(txtXEntry.Text) And Me.cmbExpression.SelectedItem <> "" Then
   selectedExpressionIndex = CInt(cmbExpression.SelectedItem) - 1
   expression = Yx1.GetExpression(selectedExpressionIndex)
   expression = expression.Replace("y=", "")
   If expression <> "" Then
    expression = expression.Replace("x", txtXEntry.Text)
    Me.txtYEntry.Text = Evaluate(expression, rdoRadians.Checked)
   End If
  End If
 End Sub

 ''' <summary>
 ''' Keeps both angle options from being checked at once. rdoRadians.Checked is the only value
 ''' passed on, so False means degrees.
 ''' </summary>
 Private Sub rdoRadians_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoRadians.CheckedChanged
  If rdoRadians.Checked Then rdoDegrees.Checked = False
 End Sub

 Private Sub rdoDegrees_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoDegrees.CheckedChanged
  If rdoDegrees.Checked Then rdoRadians.Checked = False
 End Sub

 ''' <summary>
 ''' Reads the keyboard by polling rather than key events, so keys are seen whichever control has
 ''' focus, provided a window of this application is in the foreground. Each tick scans virtual-key
 ''' codes 1 to 255 and acts on every key reported, turning the code into a character with Chr and
 ''' matching it. For letter keys and top-row digit keys the virtual-key code equals the ASCII code
 ''' of the uppercase letter or digit, so "1" and "S" match directly. A key held down over several
 ''' ticks is reported again on each one.
 ''' </summary>
 Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
  Dim shiftdown As Long
  Dim z As Integer
  Dim strKey As String
  ' The scan is skipped entirely when another program has focus, so typing elsewhere is not picked
  ' up.
  If IsApplicationActive() = True Then
   '=============================================================
   ' This part is for  the checkbuttonstates.
   '=============================================================
   shiftdown = GetAsyncKeyState(Keys.ShiftKey)
   ' shiftdown was read once before the scan, and nonzero means Shift is held. It selects the
   ' shifted symbol for 6, 8, 9, 0 and the equals key, as printed on a US layout, and it is
   ' required for the S, C, T and A shortcuts.
   For z = 1 To 255
    ' Any nonzero return counts as a press.
    If GetAsyncKeyState(z) Then
     strKey = Chr(z)
     Select Case (strKey)
      Case "1"
       If txtDisplay.Visible = True Then
        Display = Display + "1"
        txtDisplay.Text = txtDisplay.Text & "1" 'display an output for the clicked number 1 button
        FocusToDisplay()
       End If
      Case "2"
       If txtDisplay.Visible = True Then
        Display = Display + "2"
        txtDisplay.Text = txtDisplay.Text & "2" 'display an output for the clicked number 2 button
        FocusToDisplay()
       End If
      Case "3"
       If txtDisplay.Visible = True Then
        Display = Display + "3"
        txtDisplay.Text = txtDisplay.Text & "3" 'display an output for the clicked number 3 button
        FocusToDisplay()
       End If
      Case "4"
       If txtDisplay.Visible = True Then
        Display = Display + "4"
        txtDisplay.Text = txtDisplay.Text & "4" 'display an output for the clicked number 4 button
        FocusToDisplay()
       End If
      Case "5"
       If txtDisplay.Visible = True Then
        Display = Display + "5"
        txtDisplay.Text = txtDisplay.Text & "5" 'display an output for the clicked number 5 button
        FocusToDisplay()
       End If
      Case "6"
       ' Shift+6 gives "^", the symbol on that key.
       If shiftdown = 0 Then
        If txtDisplay.Visible = True Then
         Display = Display + "6"
         txtDisplay.Text = txtDisplay.Text & "6" 'display an output for the clicked number 6 button
         FocusToDisplay()
        End If
       Else 'shift is down
        If txtDisplay.Visible = True Then
         Display = Display + "^"
         txtDisplay.Text = txtDisplay.Text & "^" 'display the exponent symbol
         FocusToDisplay()
        End If
       End If
      Case "7"
       If txtDisplay.Visible = True Then
        Display = Display + "7"
        txtDisplay.Text = txtDisplay.Text & "7" 'display an output for the clicked number 7 button
        FocusToDisplay()
       End If
      Case "8"
       If shiftdown = 0 Then
        If txtDisplay.Visible = True Then
         Display = Display + "8"
         txtDisplay.Text = txtDisplay.Text & "8" 'display an output for the clicked number 8 button
         FocusToDisplay()
        End If
       Else 'shift is down
        If txtDisplay.Visible = True Then
         Display = Display + "*"
         txtDisplay.Text = txtDisplay.Text & "*" 'display the multiplication symbol
         FocusToDisplay()
        End If
       End If
      Case "9"
       If shiftdown = 0 Then
        If txtDisplay.Visible = True Then
         Display = Display + "9"
         txtDisplay.Text = txtDisplay.Text & "9" 'display an output for the clicked number 9 button
         FocusToDisplay()
        End If
       Else 'shift is down
        If txtDisplay.Visible = True Then
         Display = Display + "("
         txtDisplay.Text = txtDisplay.Text & "(" 'display an output for the clicked number left parenth button
         FocusToDisplay()
        End If
       End If
      Case "0"
       If shiftdown = 0 Then
        If txtDisplay.Visible = True Then
         Display = Display + "0"
         txtDisplay.Text = txtDisplay.Text & "0" 'display an output for the clicked number 0 button
         FocusToDisplay()
        End If
       Else  'shift is down
        If txtDisplay.Visible = True Then
         Display = Display + ")"
         txtDisplay.Text = txtDisplay.Text & ")"  'display an output for the clicked number right parenth button
         FocusToDisplay()
        End If
       End If
      ' The numeric keypad's decimal key is virtual key 0x6E, which Chr turns into "n"; the keypad
      ' operators below likewise arrive as "j", "k", "m" and "o".
      Case "n" 'the decimal keypad
       If shiftdown = 0 Then
        If txtDisplay.Visible = True Then
         Display = Display + "."
         txtDisplay.Text = txtDisplay.Text & "." 'display an output for the clicked decimal point button
         FocusToDisplay()
        End If
       End If
      ' Keys.OemPeriod is above 127, so Chr gives a non-ASCII character; the match still holds
      ' because the scanned code and the case label go through the same Chr call.
      Case Chr(Keys.OemPeriod) 'the period key
       If shiftdown = 0 Then
        If txtDisplay.Visible = True Then
         Display = Display + "."
         txtDisplay.Text = txtDisplay.Text & "." 'display an output for the clicked decimal point button
         FocusToDisplay()
        End If
       End If
      Case Chr(Keys.OemMinus) 'the minus key
       If shiftdown = 0 Then
        If txtDisplay.Visible = True Then
         Display = Display + "-"
         txtDisplay.Text = txtDisplay.Text & "-" 'display an output for the clicked minus button
         FocusToDisplay()
        End If
       End If
      ' Unshifted = evaluates like the Equals button, and Shift+= types a plus. Enter also
      ' evaluates.
      Case Chr(Keys.Oemplus) 'the equals/plus key
       If shiftdown = 0 Then
        If txtDisplay.Visible = True Then
         PrevAns = Evaluate(Display, rdoRadians.Checked) 'calculate the display String
         txtDisplay.Text = txtDisplay.Text + "=" + vbCrLf + PrevAns + vbCrLf 'display the answer
         Display = "" 'clear the Display string
         linechars = Len(txtDisplay.Text)
         FocusToDisplay()
        End If
       Else
        If txtDisplay.Visible = True Then
         Display = Display + "+"
         txtDisplay.Text = txtDisplay.Text & "+" 'display an output for the clicked number plus button
         FocusToDisplay()
        End If
       End If
      ' Keypad plus needs no Shift test, unlike the main-row "=" key.
      Case "k" 'the addition keypad
       If txtDisplay.Visible = True Then
        Display = Display + "+"
        txtDisplay.Text = txtDisplay.Text & "+" 'display an output for the clicked number plus button
        FocusToDisplay()
       End If
      Case "m" 'the subtraction keypad
       If txtDisplay.Visible = True Then
        Display = Display + "-"
        txtDisplay.Text = txtDisplay.Text & "-" 'display an output for the clicked minus button
        FocusToDisplay()
       End If
      ' Keys.OemQuestion is the slash key; only its unshifted press is used.
      Case Chr(Keys.OemQuestion) 'the slash key
       If shiftdown = 0 Then
        If txtDisplay.Visible = True Then
         Display = Display + "/"
         txtDisplay.Text = txtDisplay.Text & "/" 'display an output for the clicked number divide button
         FocusToDisplay()
        End If
       End If
      Case "o" 'the division keypad
       If txtDisplay.Visible = True Then
        Display = Display + "/"
        txtDisplay.Text = txtDisplay.Text & "/" 'display an output for the clicked number divide button
        FocusToDisplay()
       End If
      Case "j" 'the multiply keypad
       If txtDisplay.Visible = True Then
        Display = Display + "*"
        txtDisplay.Text = txtDisplay.Text & "*" 'display an output for the clicked number multiply button
        FocusToDisplay()
       End If
      ' Only Shift+S inserts "sin(". Without Shift the code matches but the branch is skipped, so
      ' plain letters type nothing.
      Case "S" 'the S key
       If shiftdown <> 0 Then 'shift is down
        If txtDisplay.Visible = True Then
         Display = Display + "sin("
         txtDisplay.Text = txtDisplay.Text & "sin(" 'display an output for the clicked number sin( button
         FocusToDisplay()
        End If
       End If
      Case "C" 'the C key
       If shiftdown <> 0 Then 'shift is down
        If txtDisplay.Visible = True Then
         Display = Display + "cos("
         txtDisplay.Text = txtDisplay.Text & "cos(" 'display an output for the clicked number cos( button
         FocusToDisplay()
        End If
       End If
      Case "T" 'the T key
       If shiftdown <> 0 Then 'shift is down
        If txtDisplay.Visible = True Then
         Display = Display + "tan("
         txtDisplay.Text = txtDisplay.Text & "tan(" 'display an output for the clicked number tan( button
         FocusToDisplay()
        End If
       End If
      ' Unlike cmdPrevAns_Click, this inserts PrevAns at any point in the expression.
      Case "A"
       If shiftdown <> 0 Then 'shift is down
        If txtDisplay.Visible = True Then
         Display = Display + PrevAns
         txtDisplay.Text = txtDisplay.Text + PrevAns 'add the previous answer string to the text
         FocusToDisplay()
        End If
       End If
      ' The Backspace key, with the same prefix rule as cmdBackspace_Click.
      Case Chr(Keys.Back)
       If txtDisplay.Visible = True Then
        If (Len(txtDisplay.Text) <> linechars) And Not (Len(txtDisplay.Text) = 0) Then 'if the textbox is empty don't remove any characters
         txtDisplay.Text = txtDisplay.Text.Remove(Len(txtDisplay.Text) - 1, 1)
         Display = Display.Remove(Len(Display) - 1, 1)
         FocusToDisplay()
        End If
       End If
      ' Enter, virtual key 13, runs the same evaluation as cmdEquals_Click.
      Case Chr(Keys.Enter)
       If txtDisplay.Visible = True Then
        PrevAns = Evaluate(Display, rdoRadians.Checked) 'calculate the display String
        txtDisplay.Text = txtDisplay.Text + "=" + vbCrLf + PrevAns + vbCrLf 'display the answer
        Display = "" 'clear the Display string
        linechars = Len(txtDisplay.Text)
        FocusToDisplay()
       End If
     End Select
    End If
   Next
  End If
 End Sub

 ''' <summary>
 ''' Focuses txtDisplay, puts the caret after the last character and scrolls it into view, so the
 ''' newest input or answer is visible. Both branches set the same position, and any exception is
 ''' swallowed, so callers never see a failure from here.
 ''' </summary>
 Private Sub FocusToDisplay()
  Try
   txtDisplay.Focus()
   If Me.txtDisplay.Text.Length <> Nothing Then
    Me.txtDisplay.SelectionStart = txtDisplay.Text.Length
   Else
    Me.txtDisplay.SelectionStart = Me.txtDisplay.Text.Length
   End If
   Me.txtDisplay.ScrollToCaret()
  Catch ex As Exception

  End Try
 End Sub

 ''' <summary>
 ''' True when the foreground window's handle belongs to any form in Application.OpenForms, meaning
 ''' any open form of this application and not only the calculator. Timer1_Tick uses it to ignore
 ''' keys typed into other programs.
 ''' </summary>
 Private Function IsApplicationActive() As Boolean
  Dim intCount As Integer
  Dim frmWinForm As System.Windows.Forms.Form
  Dim foregroundWindow As System.IntPtr
  foregroundWindow = GetForegroundWindow()
  For intCount = 0 To Windows.Forms.Application.OpenForms.Count - 1
   frmWinForm = Windows.Forms.Application.OpenForms.Item(intCount)
   If frmWinForm.Handle = foregroundWindow Then
    Return True
   End If
  Next
  Return False
 End Function

#Region "Printing Stuff"

 ''' <summary>
 ''' Prints one page per call. In calculator mode it prints txtDisplay's text, continuing across
 ''' pages; in graph mode it prints the expression list and a double-size image of the plot on a
 ''' single page. A timestamp goes in the top-left corner of every page.
 ''' </summary>
 Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
  ' Static, so it survives between the PrintPage calls of one job. It counts the characters
  ' already printed and is reset to 0 when the job ends.
  Static page2char As Integer
  Dim textit As New Font("Verdana", 14)
  Dim printleft As Integer
  Dim printtop As Integer
  Dim printhight As Integer
  Dim printwidth As Integer
  Dim temp As Integer

  ' The printable area comes from PrintDocument1.DefaultPageSettings: the margins are subtracted
  ' from the paper size.
  Dim pageset As Printing.PageSettings = PrintDocument1.DefaultPageSettings
  printhight = pageset.PaperSize.Height - pageset.Margins.Top - _
       pageset.Margins.Bottom
  printwidth = pageset.PaperSize.Width - pageset.Margins.Left - _
       pageset.Margins.Right
  printleft = pageset.Margins.Left
  printtop = pageset.Margins.Top
  pageset = Nothing

  ' PaperSize reports the sheet in portrait orientation, so width and height are swapped for
  ' landscape.
  If (PrintDocument1.DefaultPageSettings.Landscape) Then
   temp = printhight
   printhight = printwidth
   printwidth = temp
  End If
  ' Drawn at (1, 1), outside the margins and independent of the text area.
  e.Graphics.DrawString(DateTime.Now.ToString(), textit, Brushes.Black, 1, 1)


  Dim LinesPrinted As Integer
  Dim charsfit As Integer
  Dim charsconsumed As Integer
  Dim formatRect As RectangleF

  ' Calculator mode is chosen whenever txtDisplay is visible, and graph mode only when the plot
  ' itself shows. With the editor open neither branch runs, and only the timestamp prints.
  If Me.txtDisplay.Visible = True Then
   LinesPrinted = (printhight / textit.Height)

   formatRect = New RectangleF(printleft, printtop, printwidth, printhight)
   Dim StrFmt As New StringFormat(StringFormatFlags.LineLimit)
   ' LineLimit keeps a partly fitting last line off the page, so charsfit counts only the
   ' characters of whole lines that fit. Mid is 1-based, so page2char + 1 starts just after the
   ' part already printed.
   e.Graphics.MeasureString(Mid(Me.txtDisplay.Text, page2char + 1), textit, _
       New SizeF(printwidth, printhight), StrFmt, _
     charsfit, charsconsumed)

   e.Graphics.DrawString(Mid(Me.txtDisplay.Text, page2char + 1), textit, _
     Brushes.Black, formatRect, StrFmt)
   page2char = page2char + charsfit
   ' With 5000 characters and 3000 fitting on page one, page2char becomes 3000 and another page is
   ' requested. Page two prints from character 3001, fits the remaining 2000, and page2char
   ' reaches 5000, so printing stops. Requiring charsfit > 0 ends the job when not even one line
   ' fits, instead of requesting pages forever.
   e.HasMorePages = charsfit > 0 AndAlso page2char < Len(Me.txtDisplay.Text)
  ElseIf GraphViewer1.Visible = True Then
   Dim StrFmt As New StringFormat(StringFormatFlags.LineLimit)
   ' The expression text is drawn from y = 20, so placing the image at its measured height plus 20
   ' puts the plot right below the list.
   Dim StringSize = e.Graphics.MeasureString(Me.GetGraphExpressions, textit, New SizeF(printwidth, printhight), StrFmt)
   e.Graphics.DrawString(Me.GetGraphExpressions, textit, Brushes.Black, printleft, 20, StrFmt)

   ' Both images are disposed after drawing, and the graph always prints on one page.
   Dim formImage As Bitmap = GraphViewer1.GetFormImage
   Dim bigImage As Image = EnlargeImage(formImage, 2)
   e.Graphics.DrawImage(bigImage, printleft, StringSize.Height + 20)
   bigImage.Dispose()
   formImage.Dispose()

   e.HasMorePages = False
  End If

  ' At the end of a job page2char goes back to 0, so the next print starts at the first character
  ' again.
  If e.HasMorePages Then
  Else
   e.HasMorePages = False
   page2char = 0
  End If
 End Sub

 ''' <summary>
 ''' Returns a copy of img scaled by zoom in each dimension: a 300 by 200 bitmap with zoom 2 gives
 ''' 600 by 400. The resizing is done by the Bitmap constructor, and if it throws, the original img
 ''' is returned. img must be a Bitmap, or DirectCast throws before the Try is reached.
 ''' </summary>
 Private Function EnlargeImage(ByVal img As System.Drawing.Image, ByVal zoom As Integer) As System.Drawing.Image
  'multiply each dimension by the zoom and redraw the image into
  'a new Bitmap object of that size.

  Dim imgSmall As Bitmap
  imgSmall = DirectCast(img, Bitmap)
  Try
   imgSmall = New Bitmap(img, imgSmall.Width * zoom, imgSmall.Height * zoom)
   Dim g As Graphics = Graphics.FromImage(imgSmall)
   g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBilinear
   g.Dispose()

  Catch ex As Exception
  End Try
  Return imgSmall
 End Function

 ''' <summary>
 ''' Builds the text printed above the graph. It takes every editor line from 0 to LineCount
 ''' inclusive that is not exactly "y=", keeps its "y=", and puts one line each.
 ''' </summary>
 Private Function GetGraphExpressions() As String
  Dim returnval As String = ""
  Dim i As Integer
  Dim str As String
  For i = 0 To Yx1.LineCount
   str = Yx1.GetExpression(i)
   If str <> "y=" Then returnval = returnval + str + vbCrLf
  Next
  Return returnval
 End Function
#End Region


 ''' <summary>
 ''' Reruns the x-to-y evaluation of txtXEntry_TextChanged when another expression is chosen, so
 ''' txtYEntry follows the selection.
 ''' </summary>
 Private Sub cmbExpression_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExpression.SelectedIndexChanged
  Dim selectedExpressionIndex As Integer
  Dim expression As String
  If IsNumeric(txtXEntry.Text) And Me.cmbExpression.SelectedItem <> "" Then
   selectedExpressionIndex = CInt(cmbExpression.SelectedItem) - 1
   expression = Yx1.GetExpression(selectedExpressionIndex)
   expression = expression.Replace("y=", "")
   If expression <> "" Then
    expression = expression.Replace("x", txtXEntry.Text)
    Me.txtYEntry.Text = Evaluate(expression, rdoRadians.Checked)
   End If
  End If
 End Sub

 ''' <summary>
 ''' Reports whether the trial has ended. On the first run the program's subkey under
 ''' HKEY_LOCAL_MACHINE\SOFTWARE is created and the current time is stored in its DOC value. Later
 ''' runs read DOC back, parse it with CDate and add TrialPeriod units of interval. Example: DOC at
 ''' 10:00:00 AM with 1 hour gives an expiry of 11:00:00 AM; the trial counts as expired only once
 ''' DateTime.Now is strictly later, so at exactly 11:00:00 it is still running.
 ''' </summary>
 Private Function isTrialExpired(ByVal TrialPeriod As Integer, ByVal interval As DateInterval) As Boolean
  Dim rtn As Boolean = False
  Dim currentDate, expiryDate As Date
  Dim startDate As Date
  Dim RegKey As Microsoft.Win32.RegistryKey
  Dim getDocValue As String = ""

  RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Selvania Graphing Calculator", True)
  If RegKey Is Nothing Then
   RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
   RegKey = RegKey.CreateSubKey("Selvania Graphing Calculator")

   ' Stored in 12-hour form with AM/PM so that CDate can tell morning from afternoon when reading
   ' it back.
   RegKey.SetValue("DOC", Format(Date.Now, "MM/dd/yyyy hh:mm:ss tt"))
   RegKey.Close()
  End If

  ' Reopened so that the first run and later runs read DOC the same way.
  RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Selvania Graphing Calculator", True)
  getDocValue = RegKey.GetValue("DOC")

  startDate = CDate(getDocValue)

  currentDate = startDate
  expiryDate = DateAdd(interval, TrialPeriod, currentDate)

  If System.DateTime.Compare(System.DateTime.Now, expiryDate) > 0 Then
   rtn = True
  Else
   rtn = False
  End If

  Return rtn

 End Function

 ''' <summary>
 ''' Stores the given licence string in the License value, creating the program's subkey if it does
 ''' not exist; CheckKey reads it back.
 ''' </summary>
 Public Sub WriteKey(ByVal value As String)
  Dim RegKey As Microsoft.Win32.RegistryKey
  Dim getlicense As String = ""
  Dim isValid As Boolean = False

  RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Selvania Graphing Calculator", True)
  If RegKey Is Nothing Then
   RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
   RegKey = RegKey.CreateSubKey("Selvania Graphing Calculator")
  End If
  RegKey.SetValue("License", value)
  RegKey.Close()
 End Sub

 ''' <summary>
 ''' Reads the stored licence and runs it through ValidateKey. When no License value exists,
 ''' GetValue returns Nothing, which ValidateKey rejects, so a fresh install counts as unlicensed.
 ''' </summary>
 Public Function CheckKey() As Boolean
  Dim RegKey As Microsoft.Win32.RegistryKey
  Dim getlicense As String = ""
  Dim isValid As Boolean = False
  RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Selvania Graphing Calculator", True)
  If RegKey Is Nothing Then
   RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
   RegKey = RegKey.CreateSubKey("Selvania Graphing Calculator")
  End If
  getlicense = RegKey.GetValue("License")
  isValid = ValidateKey(getlicense)
  RegKey.Close()
  Return isValid
 End Function

 ''' <summary>
 ''' A key needs at least one "-". It is split at every "-" and each group is scored: a digit adds
 ''' its value, and any other character adds GetAlphabetIndexValue of its uppercase form. Each
 ''' group's score must be nonzero and divisible by 7, or the whole key is rejected at once. An
 ''' empty group, as in a trailing "-", scores 0 and fails. Example: group "AB1" scores 0 + 1 + 1 =
 ''' 2, remainder 2, so the key is rejected.
 ''' </summary>
 Public Function ValidateKey(ByVal keyvalue As String) As Boolean
  Dim rtn As Boolean = True
  Dim crazyremainder As Integer
  Dim crazyResult As Double
  If keyvalue IsNot Nothing AndAlso keyvalue.Contains("-") Then
   Dim keyArray() As String = keyvalue.Split("-")
   For m As Integer = 0 To keyArray.Length - 1 'OUTER
    crazyResult = 0
    For k As Integer = 0 To keyArray(m).Length - 1 'INNER
     Dim currentCharacter As String = keyArray(m)(k).ToString().ToUpper()
     If IsNumeric(currentCharacter) Then
      crazyResult = crazyResult + CType(currentCharacter, Double)
     Else
      Dim index As Integer
      index = GetAlphabetIndexValue(currentCharacter)
      crazyResult = crazyResult + index
     End If
    Next

    crazyremainder = 0
    ' DivRem leaves the remainder of the score divided by 7 in crazyremainder.
    System.Math.DivRem(CInt(crazyResult), 7, crazyremainder)

    If crazyremainder <> 0 Or crazyResult = 0.0 Then
     Return False
    End If
   Next
  Else
   rtn = False
  End If

  Return rtn
 End Function

 ''' <summary>
 ''' Maps the letters A to J to 0 to 9 by comparing with the names of the EnumAlphabet.Alphabet
 ''' members. Every other string, including K to Z and lowercase letters, returns 0, the same as A;
 ''' ValidateKey uppercases before calling.
 ''' </summary>
 Public Function GetAlphabetIndexValue(ByVal value As String) As Integer
  Dim indexValue As Integer = 0
  Select Case value
   Case EnumAlphabet.Alphabet.A.ToString
    indexValue = 0
   Case EnumAlphabet.Alphabet.B.ToString
    indexValue = 1
   Case EnumAlphabet.Alphabet.C.ToString
    indexValue = 2
   Case EnumAlphabet.Alphabet.D.ToString
    indexValue = 3
   Case EnumAlphabet.Alphabet.E.ToString
    indexValue = 4
   Case EnumAlphabet.Alphabet.F.ToString
    indexValue = 5
   Case EnumAlphabet.Alphabet.G.ToString
    indexValue = 6
   Case EnumAlphabet.Alphabet.H.ToString
    indexValue = 7
   Case EnumAlphabet.Alphabet.I.ToString
    indexValue = 8
   Case EnumAlphabet.Alphabet.J.ToString
    indexValue = 9
  End Select
  Return indexValue
 End Function

 ''' <summary>
 ''' Sums the character codes of the trimmed input: "AB" gives 65 + 66 = 131, and an empty string
 ''' gives 0.
 ''' </summary>
 Public Function ASCIIValue(ByVal input As String) As Integer
  Dim idxValue As Integer = 0
  input = input.Trim()
  If input IsNot Nothing Then
   For k As Integer = 0 To input.Length - 1
    idxValue = idxValue + Asc(input(k).ToString())
   Next
  End If
  Return idxValue
 End Function

 ''' <summary>
 ''' Runs every two minutes when the trial was still active at startup. Once isTrialExpired turns
 ''' true and no valid key is stored, the licence dialog is shown: cancelling closes the form, and
 ''' OK stops the timer so the dialog is not shown again. If a valid key is already stored, the
 ''' timer keeps ticking and repeats the check.
 ''' </summary>
 Private Sub TrialTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrialTimer.Tick
  If isTrialExpired(1, DateInterval.Hour) Then
   If Not CheckKey() Then
    Dim dlgResult As DialogResult
    dlgResult = LicenseKey.ShowDialog(Me)
    If dlgResult <> System.Windows.Forms.DialogResult.OK Then
     Me.Close()
     Return
    End If

    'timer stop
    TrialTimer.Stop()
    TrialTimer.Enabled = False
   End If
  End If
 End Sub

End Class
