Imports Xunit

Public Class GraphTests

    <Fact>
    Public Sub GraphShowsTheEditorAndExitBringsTheDisplayBack()
        Using calc As Calculator = ShowCalculator()
            Click(calc.cmdGraph)
            Assert.False(calc.txtDisplay.Visible)
            Assert.True(calc.Yx1.Visible)
            Click(calc.cmdExit)
            Assert.True(calc.txtDisplay.Visible)
            Assert.False(calc.Graphpanel.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub GraphPlotsEveryLineAndYxGoesBackToTheEditor()
        Using calc As Calculator = ShowCalculator()
            Plot(calc, "x^2", "2*x+1")
            Assert.True(calc.GraphViewer1.Visible)
            Assert.False(calc.Yx1.Visible)
            Dim image As Bitmap = calc.GraphViewer1.GetFormImage()
            ' (1,3) lies on 2x+1 and (2,4) on x^2. At x = -5 the curves give 25 and -9, so no
            ' curve comes near (-5,5).
            Assert.True(OnCurve(image, 1, 3, -10, -10, 20))
            Assert.True(OnCurve(image, 2, 4, -10, -10, 20))
            Assert.False(OnCurve(image, -5, 5, -10, -10, 20))
            ' The Y= button swaps the plot back for the editor.
            Click(calc.cmdYX)
            Assert.True(calc.Yx1.Visible)
            Assert.False(calc.GraphViewer1.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' y=2x+1 through (0,1): each arrow moves the plot a tenth of the view (2 units) its way; zoom
    ''' in then centre shows -5 to 5 with the axes crossing in the middle, zoom out -10 to 10.
    ''' </summary>
    <Fact>
    Public Sub ArrowsMoveThePlotAndZoomRescalesAndCentresIt()
        Using calc As Calculator = ShowCalculator()
            Plot(calc, "2*x+1")
            Click(calc.cmdRight)
            ' Points are read in the default -10..10 frame, so after the move the curve's point
            ' (0,1) is found at x = 2.
            Assert.True(OnCurve(calc.GraphViewer1.GetFormImage(), 2, 1, -10, -10, 20))
            Assert.False(OnCurve(calc.GraphViewer1.GetFormImage(), 0, 1, -10, -10, 20))
            Click(calc.cmdUp)
            Assert.True(OnCurve(calc.GraphViewer1.GetFormImage(), 2, 3, -10, -10, 20))
            Click(calc.cmdZoomIn)
            Dim image As Bitmap = calc.GraphViewer1.GetFormImage()
            ' After the two moves the window is -12..8 both ways. Halving it about its middle (-2)
            ' would give -7..3, so the expected -5..5 also includes the centring on the origin.
            Assert.True(OnCurve(image, 1, 3, -5, -5, 10))
            ' With the view centred, the middle pixel is where the black axes cross.
            Assert.Equal(Color.Black.ToArgb(), image.GetPixel((image.Width - 1) \ 2, (image.Height - 1) \ 2).ToArgb())
            Click(calc.cmdZoomOut)
            ' Doubling -5..5 gives -10..10 again, and 2*4+1 = 9.
            Assert.True(OnCurve(calc.GraphViewer1.GetFormImage(), 4, 9, -10, -10, 20))
        End Using
    End Sub

    <Fact>
    Public Sub ValueLookupGivesTheLinesY()
        Using calc As Calculator = ShowCalculator()
            Click(calc.cmdGraph)
            calc.Yx1.txtLines(0).Text = "x^2"
            calc.txtXEntry.Text = "3"
            calc.cmbExpression.SelectedIndex = 0
            Assert.Equal("9", calc.txtYEntry.Text)
            ' An x that is not a number leaves the last y in place.
            calc.txtXEntry.Text = "a"
            Assert.Equal("9", calc.txtYEntry.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Whether a curve pixel lies within two pixels of (x, y), in a view of the given span whose
    ''' lower left corner is (xMin, yMin).
    ''' </summary>
    Private Function OnCurve(ByVal image As Bitmap, ByVal x As Double, ByVal y As Double, ByVal xMin As Double, ByVal yMin As Double, ByVal span As Double) As Boolean
        ' This is the same mapping as GraphViewer's ToColumn and ToRow. Rows count down from the
        ' top edge yMin+span, so a larger y gives a smaller row.
        Dim column As Integer = CInt((x - xMin) * (image.Width - 1) / span)
        Dim row As Integer = CInt((yMin + span - y) * (image.Height - 1) / span)
        ' The 5 by 5 search box is clipped to the image, so points near an edge don't read past
        ' it.
        For i As Integer = Math.Max(column - 2, 0) To Math.Min(column + 2, image.Width - 1)
            For j As Integer = Math.Max(row - 2, 0) To Math.Min(row + 2, image.Height - 1)
                Dim pixel As Color = image.GetPixel(i, j)
                ' Curves are drawn with the blue pen. The black axes fail the B > 200 test, so an
                ' axis pixel never counts as a curve.
                If pixel.B > 200 AndAlso pixel.R < 80 AndAlso pixel.G < 80 Then Return True
            Next
        Next
        Return False
    End Function

End Class
