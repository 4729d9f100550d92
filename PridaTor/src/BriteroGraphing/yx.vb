Namespace BriteroGraphing

    ''' <summary>
    ''' The Y= editor: 13 lines, each an expression in x typed after its "yN=" label. Line i is
    ''' what cmbExpression item i + 1 picks.
    ''' </summary>
    Public Class yx
        Inherits System.Windows.Forms.UserControl

        Friend txtLines(12) As TextBox

        Public Sub New()
            Me.Size = New Size(288, 171)
            For i As Integer = 0 To LineCount
                Dim lblLine As New Label
                lblLine.Text = "y" & (i + 1) & "="
                lblLine.Location = New Point(0, i * 13)
                lblLine.Size = New Size(30, 13)
                txtLines(i) = New TextBox
                txtLines(i).AutoSize = False
                txtLines(i).BorderStyle = BorderStyle.None
                txtLines(i).BackColor = Color.GreenYellow
                txtLines(i).Location = New Point(30, i * 13)
                txtLines(i).Size = New Size(Me.Width - 30, 13)
                txtLines(i).Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                Me.Controls.Add(lblLine)
                Me.Controls.Add(txtLines(i))
            Next
        End Sub

        ''' <summary>
        ''' The highest line index, so callers loop For i = 0 To LineCount.
        ''' </summary>
        Public ReadOnly Property LineCount() As Integer
            Get
                Return txtLines.Length - 1
            End Get
        End Property

        ''' <summary>
        ''' "y=" followed by the text of line index; "y=" alone for an empty line.
        ''' </summary>
        Public Function GetExpression(ByVal index As Integer) As String
            Return "y=" & txtLines(index).Text.Trim()
        End Function

    End Class

End Namespace
