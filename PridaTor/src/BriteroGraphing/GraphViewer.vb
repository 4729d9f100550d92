Namespace BriteroGraphing

    ''' <summary>
    ''' Plots y = f(x) for each added expression over the window XMin..XMax by YMin..YMax, with the
    ''' axes. The plot is drawn into a bitmap, which Paint shows and GetFormImage copies.
    ''' </summary>
    Public Class GraphViewer
        Inherits System.Windows.Forms.UserControl

        Private Expressions As New List(Of String)
        Private XMin As Double = -10
        Private XMax As Double = 10
        Private YMin As Double = -10
        Private YMax As Double = 10
        Private Radians As Boolean = False 'angle mode of the last Graph, kept for moves and Center
        Private GraphImage As Bitmap

        Public Sub AddExpression(ByVal expression As String)
            Expressions.Add(expression)
        End Sub

        Public Sub Clear()
            Expressions.Clear()
        End Sub

        ''' <summary>
        ''' Works out every expression at each pixel column, x replaced by that column's number, and
        ''' draws the axes and the curves. Points with no finite value are left out. The caller
        ''' refreshes.
        ''' </summary>
        Public Sub Graph(ByVal radians As Boolean)
            Me.Radians = radians
            GraphImage = New Bitmap(Me.Width, Me.Height)
            Dim g As Graphics = Graphics.FromImage(GraphImage)
            g.Clear(Me.BackColor)
            g.DrawLine(Pens.Black, 0, ToRow(0), Me.Width, ToRow(0))
            g.DrawLine(Pens.Black, ToColumn(0), 0, ToColumn(0), Me.Height)
            For Each expression As String In Expressions
                Dim previous As PointF
                Dim hasPrevious As Boolean = False
                For column As Integer = 0 To Me.Width - 1
                    Dim x As Double = Math.Round(XMin + column * (XMax - XMin) / (Me.Width - 1), 10)
                    Dim y As Double = CalriTor.BriteroMath.Evaluate(expression.Replace("x", x.ToString), radians)
                    Dim row As Single = ToRow(y)
                    ' Rows far outside the view are left out too, so a steep curve stays drawable.
                    If Double.IsNaN(y) Or Double.IsInfinity(y) OrElse Math.Abs(row) > 10 * Me.Height Then
                        hasPrevious = False
                    Else
                        If hasPrevious Then g.DrawLine(Pens.Blue, previous, New PointF(column, row))
                        previous = New PointF(column, row)
                        hasPrevious = True
                    End If
                Next
            Next
            g.Dispose()
        End Sub

        Public Sub MoveLeft()
            Pan(-(XMax - XMin) / 10, 0)
        End Sub

        Public Sub MoveRight()
            Pan((XMax - XMin) / 10, 0)
        End Sub

        Public Sub MoveUp()
            Pan(0, (YMax - YMin) / 10)
        End Sub

        Public Sub MoveDown()
            Pan(0, -(YMax - YMin) / 10)
        End Sub

        ''' <summary>
        ''' Halves the visible x and y ranges about the middle of the view.
        ''' </summary>
        Public Sub ZoomIn(ByVal radians As Boolean)
            Zoom(0.5, radians)
        End Sub

        ''' <summary>
        ''' Doubles the visible x and y ranges about the middle of the view.
        ''' </summary>
        Public Sub ZoomOut(ByVal radians As Boolean)
            Zoom(2, radians)
        End Sub

        ''' <summary>
        ''' Puts the point (0,0) at the middle of the view, keeping the ranges.
        ''' </summary>
        Public Sub Center()
            Pan((XMin + XMax) / 2, (YMin + YMax) / 2)
        End Sub

        Public Function GetFormImage() As Bitmap
            Return New Bitmap(GraphImage)
        End Function

        ''' <summary>
        ''' Moves the plot by dx and dy (the window the other way), then redraws and shows it.
        ''' </summary>
        Private Sub Pan(ByVal dx As Double, ByVal dy As Double)
            XMin -= dx
            XMax -= dx
            YMin -= dy
            YMax -= dy
            Graph(Radians)
            Me.Refresh()
        End Sub

        Private Sub Zoom(ByVal factor As Double, ByVal radians As Boolean)
            Dim xMiddle As Double = (XMin + XMax) / 2
            Dim yMiddle As Double = (YMin + YMax) / 2
            XMin = xMiddle + (XMin - xMiddle) * factor
            XMax = xMiddle + (XMax - xMiddle) * factor
            YMin = yMiddle + (YMin - yMiddle) * factor
            YMax = yMiddle + (YMax - yMiddle) * factor
            Graph(radians)
        End Sub

        Private Function ToColumn(ByVal x As Double) As Single
            Return CSng((x - XMin) * (Me.Width - 1) / (XMax - XMin))
        End Function

        Private Function ToRow(ByVal y As Double) As Single
            Return CSng((YMax - y) * (Me.Height - 1) / (YMax - YMin))
        End Function

        Private Sub GraphViewer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
            If GraphImage IsNot Nothing Then e.Graphics.DrawImage(GraphImage, 0, 0)
        End Sub

    End Class

End Namespace
