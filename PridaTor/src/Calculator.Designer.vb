<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Calculator
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
  Me.components = New System.ComponentModel.Container
  Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Calculator))
  Me.txtDisplay = New System.Windows.Forms.TextBox
  Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
  Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
  Me.cmdPrint = New System.Windows.Forms.Button
  Me.cmdTan = New System.Windows.Forms.Button
  Me.cmdCos = New System.Windows.Forms.Button
  Me.cmdSin = New System.Windows.Forms.Button
  Me.Graphpanel = New System.Windows.Forms.Panel
  Me.cmbExpression = New System.Windows.Forms.ComboBox
  Me.txtYEntry = New System.Windows.Forms.TextBox
  Me.Label2 = New System.Windows.Forms.Label
  Me.txtXEntry = New System.Windows.Forms.TextBox
  Me.Label1 = New System.Windows.Forms.Label
  Me.cmdYX = New System.Windows.Forms.Button
  Me.cmdGraphDisplay = New System.Windows.Forms.Button
  Me.GraphViewer1 = New BriteroGraphing.GraphViewer
  Me.Yx1 = New BriteroGraphing.yx
  Me.rdoDegrees = New System.Windows.Forms.RadioButton
  Me.rdoRadians = New System.Windows.Forms.RadioButton
  Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
  Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
  Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
  Me.cmdLog = New System.Windows.Forms.Button
  Me.cmdZoomOut = New System.Windows.Forms.Button
  Me.cmdZoomIn = New System.Windows.Forms.Button
  Me.cmdDown = New System.Windows.Forms.Button
  Me.cmdRight = New System.Windows.Forms.Button
  Me.cmdLeft = New System.Windows.Forms.Button
  Me.cmdUp = New System.Windows.Forms.Button
  Me.cmdExponent = New System.Windows.Forms.Button
  Me.cmdPI = New System.Windows.Forms.Button
  Me.cmdExit = New System.Windows.Forms.Button
  Me.cmdGraph = New System.Windows.Forms.Button
  Me.cmdPrevAns = New System.Windows.Forms.Button
  Me.cmdDecimalPoint = New System.Windows.Forms.Button
  Me.cmdBackspace = New System.Windows.Forms.Button
  Me.cmdClear = New System.Windows.Forms.Button
  Me.cmdRightParenth = New System.Windows.Forms.Button
  Me.cmdLeftParenth = New System.Windows.Forms.Button
  Me.cmdEquals = New System.Windows.Forms.Button
  Me.cmdMinimize = New System.Windows.Forms.Button
  Me.cmdClose = New System.Windows.Forms.Button
  Me.cmd0 = New System.Windows.Forms.Button
  Me.cmdAdd = New System.Windows.Forms.Button
  Me.cmdSub = New System.Windows.Forms.Button
  Me.cmdMult = New System.Windows.Forms.Button
  Me.cmdDiv = New System.Windows.Forms.Button
  Me.cmd3 = New System.Windows.Forms.Button
  Me.cmd2 = New System.Windows.Forms.Button
  Me.cmd4 = New System.Windows.Forms.Button
  Me.cmd6 = New System.Windows.Forms.Button
  Me.cmd5 = New System.Windows.Forms.Button
  Me.cmd7 = New System.Windows.Forms.Button
  Me.cmd9 = New System.Windows.Forms.Button
  Me.cmd8 = New System.Windows.Forms.Button
  Me.cmd1 = New System.Windows.Forms.Button
  Me.cmdDelete = New System.Windows.Forms.Button
  Me.TrialTimer = New System.Windows.Forms.Timer(Me.components)
  Me.Graphpanel.SuspendLayout()
  Me.SuspendLayout()
  '
  'txtDisplay
  '
  Me.txtDisplay.BackColor = System.Drawing.Color.GreenYellow
  Me.txtDisplay.BorderStyle = System.Windows.Forms.BorderStyle.None
  Me.txtDisplay.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
  Me.txtDisplay.Location = New System.Drawing.Point(28, 25)
  Me.txtDisplay.Multiline = True
  Me.txtDisplay.Name = "txtDisplay"
  Me.txtDisplay.ReadOnly = True
  Me.txtDisplay.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
  Me.txtDisplay.Size = New System.Drawing.Size(288, 200)
  Me.txtDisplay.TabIndex = 0
  Me.txtDisplay.TabStop = False
  '
  'Timer1
  '
  '
  'ToolTip1
  '
  Me.ToolTip1.AutoPopDelay = 5000
  Me.ToolTip1.InitialDelay = 1000
  Me.ToolTip1.ReshowDelay = 100
  '
  'cmdPrint
  '
  Me.cmdPrint.BackColor = System.Drawing.Color.Transparent
  Me.cmdPrint.BackgroundImage = CType(resources.GetObject("cmdPrint.BackgroundImage"), System.Drawing.Image)
  Me.cmdPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdPrint.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdPrint.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdPrint.ForeColor = System.Drawing.Color.Transparent
  Me.cmdPrint.Image = My.Resources.Resources.Printer_15px
  Me.cmdPrint.Location = New System.Drawing.Point(28, 229)
  Me.cmdPrint.Name = "cmdPrint"
  Me.cmdPrint.Size = New System.Drawing.Size(20, 20)
  Me.cmdPrint.TabIndex = 41
  Me.ToolTip1.SetToolTip(Me.cmdPrint, "Print")
  Me.cmdPrint.UseVisualStyleBackColor = False
  '
  'cmdTan
  '
  Me.cmdTan.BackColor = System.Drawing.Color.Transparent
  Me.cmdTan.BackgroundImage = CType(resources.GetObject("cmdTan.BackgroundImage"), System.Drawing.Image)
  Me.cmdTan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdTan.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdTan.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdTan.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdTan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdTan.ForeColor = System.Drawing.Color.Transparent
  Me.cmdTan.Location = New System.Drawing.Point(212, 320)
  Me.cmdTan.Name = "cmdTan"
  Me.cmdTan.Size = New System.Drawing.Size(40, 27)
  Me.cmdTan.TabIndex = 30
  Me.cmdTan.Text = "Tan"
  Me.ToolTip1.SetToolTip(Me.cmdTan, "SHIFT + T")
  Me.cmdTan.UseVisualStyleBackColor = False
  '
  'cmdCos
  '
  Me.cmdCos.BackColor = System.Drawing.Color.Transparent
  Me.cmdCos.BackgroundImage = CType(resources.GetObject("cmdCos.BackgroundImage"), System.Drawing.Image)
  Me.cmdCos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdCos.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdCos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdCos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdCos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdCos.ForeColor = System.Drawing.Color.Transparent
  Me.cmdCos.Location = New System.Drawing.Point(212, 287)
  Me.cmdCos.Name = "cmdCos"
  Me.cmdCos.Size = New System.Drawing.Size(40, 27)
  Me.cmdCos.TabIndex = 29
  Me.cmdCos.Text = "Cos"
  Me.ToolTip1.SetToolTip(Me.cmdCos, "SHIFT + C")
  Me.cmdCos.UseVisualStyleBackColor = False
  '
  'cmdSin
  '
  Me.cmdSin.BackColor = System.Drawing.Color.Transparent
  Me.cmdSin.BackgroundImage = CType(resources.GetObject("cmdSin.BackgroundImage"), System.Drawing.Image)
  Me.cmdSin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdSin.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdSin.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdSin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdSin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdSin.ForeColor = System.Drawing.Color.Transparent
  Me.cmdSin.Location = New System.Drawing.Point(212, 256)
  Me.cmdSin.Name = "cmdSin"
  Me.cmdSin.Size = New System.Drawing.Size(40, 27)
  Me.cmdSin.TabIndex = 28
  Me.cmdSin.Text = "Sin"
  Me.ToolTip1.SetToolTip(Me.cmdSin, "SHIFT + S")
  Me.cmdSin.UseVisualStyleBackColor = False
  '
  'Graphpanel
  '
  Me.Graphpanel.BackColor = System.Drawing.Color.GreenYellow
  Me.Graphpanel.Controls.Add(Me.cmbExpression)
  Me.Graphpanel.Controls.Add(Me.txtYEntry)
  Me.Graphpanel.Controls.Add(Me.Label2)
  Me.Graphpanel.Controls.Add(Me.txtXEntry)
  Me.Graphpanel.Controls.Add(Me.Label1)
  Me.Graphpanel.Controls.Add(Me.cmdYX)
  Me.Graphpanel.Controls.Add(Me.cmdGraphDisplay)
  Me.Graphpanel.Controls.Add(Me.GraphViewer1)
  Me.Graphpanel.Controls.Add(Me.Yx1)
  Me.Graphpanel.Location = New System.Drawing.Point(28, 25)
  Me.Graphpanel.Name = "Graphpanel"
  Me.Graphpanel.Size = New System.Drawing.Size(288, 200)
  Me.Graphpanel.TabIndex = 27
  Me.Graphpanel.Visible = False
  '
  'cmbExpression
  '
  Me.cmbExpression.BackColor = System.Drawing.Color.GreenYellow
  Me.cmbExpression.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmbExpression.FormattingEnabled = True
  Me.cmbExpression.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13"})
  Me.cmbExpression.Location = New System.Drawing.Point(232, 176)
  Me.cmbExpression.Name = "cmbExpression"
  Me.cmbExpression.Size = New System.Drawing.Size(50, 21)
  Me.cmbExpression.TabIndex = 8
  '
  'txtYEntry
  '
  Me.txtYEntry.BackColor = System.Drawing.Color.GreenYellow
  Me.txtYEntry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
  Me.txtYEntry.Location = New System.Drawing.Point(186, 177)
  Me.txtYEntry.Name = "txtYEntry"
  Me.txtYEntry.Size = New System.Drawing.Size(43, 20)
  Me.txtYEntry.TabIndex = 7
  '
  'Label2
  '
  Me.Label2.AutoSize = True
  Me.Label2.Location = New System.Drawing.Point(170, 181)
  Me.Label2.Name = "Label2"
  Me.Label2.Size = New System.Drawing.Size(14, 13)
  Me.Label2.TabIndex = 6
  Me.Label2.Text = "Y"
  '
  'txtXEntry
  '
  Me.txtXEntry.BackColor = System.Drawing.Color.GreenYellow
  Me.txtXEntry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
  Me.txtXEntry.Location = New System.Drawing.Point(121, 177)
  Me.txtXEntry.Name = "txtXEntry"
  Me.txtXEntry.Size = New System.Drawing.Size(43, 20)
  Me.txtXEntry.TabIndex = 5
  '
  'Label1
  '
  Me.Label1.AutoSize = True
  Me.Label1.Location = New System.Drawing.Point(105, 181)
  Me.Label1.Name = "Label1"
  Me.Label1.Size = New System.Drawing.Size(14, 13)
  Me.Label1.TabIndex = 4
  Me.Label1.Text = "X"
  '
  'cmdYX
  '
  Me.cmdYX.BackColor = System.Drawing.Color.GreenYellow
  Me.cmdYX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdYX.Location = New System.Drawing.Point(0, 177)
  Me.cmdYX.Name = "cmdYX"
  Me.cmdYX.Size = New System.Drawing.Size(51, 23)
  Me.cmdYX.TabIndex = 0
  Me.cmdYX.Text = "Y(x)"
  Me.cmdYX.UseVisualStyleBackColor = False
  '
  'cmdGraphDisplay
  '
  Me.cmdGraphDisplay.BackColor = System.Drawing.Color.GreenYellow
  Me.cmdGraphDisplay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdGraphDisplay.Location = New System.Drawing.Point(50, 177)
  Me.cmdGraphDisplay.Name = "cmdGraphDisplay"
  Me.cmdGraphDisplay.Size = New System.Drawing.Size(51, 23)
  Me.cmdGraphDisplay.TabIndex = 1
  Me.cmdGraphDisplay.Text = "Graph"
  Me.cmdGraphDisplay.UseVisualStyleBackColor = False
  '
  'GraphViewer1
  '
  Me.GraphViewer1.BackColor = System.Drawing.Color.GreenYellow
  Me.GraphViewer1.Location = New System.Drawing.Point(0, 0)
  Me.GraphViewer1.Name = "GraphViewer1"
  Me.GraphViewer1.Size = New System.Drawing.Size(285, 176)
  Me.GraphViewer1.TabIndex = 9
  Me.GraphViewer1.Visible = False
  '
  'Yx1
  '
  Me.Yx1.Location = New System.Drawing.Point(0, 0)
  Me.Yx1.Name = "Yx1"
  Me.Yx1.Size = New System.Drawing.Size(288, 171)
  Me.Yx1.TabIndex = 3
  Me.Yx1.Visible = False
  '
  'rdoDegrees
  '
  Me.rdoDegrees.AutoSize = True
  Me.rdoDegrees.BackColor = System.Drawing.Color.Black
  Me.rdoDegrees.Checked = True
  Me.rdoDegrees.ForeColor = System.Drawing.Color.White
  Me.rdoDegrees.Location = New System.Drawing.Point(52, 232)
  Me.rdoDegrees.Name = "rdoDegrees"
  Me.rdoDegrees.Size = New System.Drawing.Size(65, 17)
  Me.rdoDegrees.TabIndex = 39
  Me.rdoDegrees.TabStop = True
  Me.rdoDegrees.Text = "Degrees"
  Me.rdoDegrees.UseVisualStyleBackColor = False
  '
  'rdoRadians
  '
  Me.rdoRadians.AutoSize = True
  Me.rdoRadians.BackColor = System.Drawing.Color.Black
  Me.rdoRadians.ForeColor = System.Drawing.Color.White
  Me.rdoRadians.Location = New System.Drawing.Point(123, 232)
  Me.rdoRadians.Name = "rdoRadians"
  Me.rdoRadians.Size = New System.Drawing.Size(64, 17)
  Me.rdoRadians.TabIndex = 40
  Me.rdoRadians.Text = "Radians"
  Me.rdoRadians.UseVisualStyleBackColor = False
  '
  'PrintDocument1
  '
  '
  'PrintDialog1
  '
  Me.PrintDialog1.UseEXDialog = True
  '
  'cmdLog
  '
  Me.cmdLog.BackColor = System.Drawing.Color.Transparent
  Me.cmdLog.BackgroundImage = CType(resources.GetObject("cmdLog.BackgroundImage"), System.Drawing.Image)
  Me.cmdLog.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdLog.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdLog.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdLog.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdLog.ForeColor = System.Drawing.Color.Transparent
  Me.cmdLog.Location = New System.Drawing.Point(120, 386)
  Me.cmdLog.Name = "cmdLog"
  Me.cmdLog.Size = New System.Drawing.Size(40, 27)
  Me.cmdLog.TabIndex = 42
  Me.cmdLog.Text = "Log"
  Me.cmdLog.UseVisualStyleBackColor = False
  '
  'cmdZoomOut
  '
  Me.cmdZoomOut.BackColor = System.Drawing.Color.Transparent
  Me.cmdZoomOut.BackgroundImage = CType(resources.GetObject("cmdZoomOut.BackgroundImage"), System.Drawing.Image)
  Me.cmdZoomOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdZoomOut.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdZoomOut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdZoomOut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdZoomOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdZoomOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdZoomOut.ForeColor = System.Drawing.Color.Transparent
  Me.cmdZoomOut.Image = My.Resources.Resources.ZoomOut
  Me.cmdZoomOut.Location = New System.Drawing.Point(258, 428)
  Me.cmdZoomOut.Name = "cmdZoomOut"
  Me.cmdZoomOut.Size = New System.Drawing.Size(29, 27)
  Me.cmdZoomOut.TabIndex = 38
  Me.cmdZoomOut.UseVisualStyleBackColor = False
  '
  'cmdZoomIn
  '
  Me.cmdZoomIn.BackColor = System.Drawing.Color.Transparent
  Me.cmdZoomIn.BackgroundImage = CType(resources.GetObject("cmdZoomIn.BackgroundImage"), System.Drawing.Image)
  Me.cmdZoomIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdZoomIn.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdZoomIn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdZoomIn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdZoomIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdZoomIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdZoomIn.ForeColor = System.Drawing.Color.Transparent
  Me.cmdZoomIn.Image = My.Resources.Resources.ZoomIn
  Me.cmdZoomIn.Location = New System.Drawing.Point(258, 386)
  Me.cmdZoomIn.Name = "cmdZoomIn"
  Me.cmdZoomIn.Size = New System.Drawing.Size(29, 25)
  Me.cmdZoomIn.TabIndex = 37
  Me.cmdZoomIn.UseVisualStyleBackColor = False
  '
  'cmdDown
  '
  Me.cmdDown.BackColor = System.Drawing.Color.Transparent
  Me.cmdDown.BackgroundImage = CType(resources.GetObject("cmdDown.BackgroundImage"), System.Drawing.Image)
  Me.cmdDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdDown.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdDown.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdDown.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdDown.ForeColor = System.Drawing.Color.Transparent
  Me.cmdDown.Image = My.Resources.Resources.ArrowDown
  Me.cmdDown.Location = New System.Drawing.Point(222, 435)
  Me.cmdDown.Name = "cmdDown"
  Me.cmdDown.Size = New System.Drawing.Size(27, 20)
  Me.cmdDown.TabIndex = 36
  Me.cmdDown.UseVisualStyleBackColor = False
  '
  'cmdRight
  '
  Me.cmdRight.BackColor = System.Drawing.Color.Transparent
  Me.cmdRight.BackgroundImage = CType(resources.GetObject("cmdRight.BackgroundImage"), System.Drawing.Image)
  Me.cmdRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdRight.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdRight.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdRight.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdRight.ForeColor = System.Drawing.Color.Transparent
  Me.cmdRight.Image = My.Resources.Resources.ArrowRight
  Me.cmdRight.Location = New System.Drawing.Point(237, 407)
  Me.cmdRight.Name = "cmdRight"
  Me.cmdRight.Size = New System.Drawing.Size(20, 27)
  Me.cmdRight.TabIndex = 35
  Me.cmdRight.UseVisualStyleBackColor = False
  '
  'cmdLeft
  '
  Me.cmdLeft.BackColor = System.Drawing.Color.Transparent
  Me.cmdLeft.BackgroundImage = CType(resources.GetObject("cmdLeft.BackgroundImage"), System.Drawing.Image)
  Me.cmdLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdLeft.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdLeft.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdLeft.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdLeft.ForeColor = System.Drawing.Color.Transparent
  Me.cmdLeft.Image = My.Resources.Resources.ArrowLeft
  Me.cmdLeft.Location = New System.Drawing.Point(216, 407)
  Me.cmdLeft.Name = "cmdLeft"
  Me.cmdLeft.Size = New System.Drawing.Size(20, 27)
  Me.cmdLeft.TabIndex = 34
  Me.cmdLeft.UseVisualStyleBackColor = False
  '
  'cmdUp
  '
  Me.cmdUp.BackColor = System.Drawing.Color.Transparent
  Me.cmdUp.BackgroundImage = CType(resources.GetObject("cmdUp.BackgroundImage"), System.Drawing.Image)
  Me.cmdUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdUp.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdUp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdUp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdUp.ForeColor = System.Drawing.Color.Transparent
  Me.cmdUp.Image = My.Resources.Resources.ArrowUp
  Me.cmdUp.Location = New System.Drawing.Point(222, 386)
  Me.cmdUp.Name = "cmdUp"
  Me.cmdUp.Size = New System.Drawing.Size(27, 20)
  Me.cmdUp.TabIndex = 33
  Me.cmdUp.UseVisualStyleBackColor = False
  '
  'cmdExponent
  '
  Me.cmdExponent.BackColor = System.Drawing.Color.Transparent
  Me.cmdExponent.BackgroundImage = CType(resources.GetObject("cmdExponent.BackgroundImage"), System.Drawing.Image)
  Me.cmdExponent.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdExponent.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdExponent.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdExponent.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdExponent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdExponent.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdExponent.ForeColor = System.Drawing.Color.Transparent
  Me.cmdExponent.Location = New System.Drawing.Point(120, 355)
  Me.cmdExponent.Name = "cmdExponent"
  Me.cmdExponent.Size = New System.Drawing.Size(40, 27)
  Me.cmdExponent.TabIndex = 32
  Me.cmdExponent.Text = "^"
  Me.cmdExponent.UseVisualStyleBackColor = False
  '
  'cmdPI
  '
  Me.cmdPI.BackColor = System.Drawing.Color.Transparent
  Me.cmdPI.BackgroundImage = CType(resources.GetObject("cmdPI.BackgroundImage"), System.Drawing.Image)
  Me.cmdPI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdPI.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdPI.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdPI.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdPI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdPI.ForeColor = System.Drawing.Color.Transparent
  Me.cmdPI.Location = New System.Drawing.Point(166, 420)
  Me.cmdPI.Name = "cmdPI"
  Me.cmdPI.Size = New System.Drawing.Size(40, 27)
  Me.cmdPI.TabIndex = 31
  Me.cmdPI.Text = "PI"
  Me.cmdPI.UseVisualStyleBackColor = False
  '
  'cmdExit
  '
  Me.cmdExit.BackColor = System.Drawing.Color.Transparent
  Me.cmdExit.BackgroundImage = CType(resources.GetObject("cmdExit.BackgroundImage"), System.Drawing.Image)
  Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdExit.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdExit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdExit.ForeColor = System.Drawing.Color.Transparent
  Me.cmdExit.Location = New System.Drawing.Point(258, 354)
  Me.cmdExit.Name = "cmdExit"
  Me.cmdExit.Size = New System.Drawing.Size(40, 27)
  Me.cmdExit.TabIndex = 26
  Me.cmdExit.Text = "Exit"
  Me.cmdExit.UseVisualStyleBackColor = False
  '
  'cmdGraph
  '
  Me.cmdGraph.BackColor = System.Drawing.Color.Transparent
  Me.cmdGraph.BackgroundImage = CType(resources.GetObject("cmdGraph.BackgroundImage"), System.Drawing.Image)
  Me.cmdGraph.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdGraph.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdGraph.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdGraph.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdGraph.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdGraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdGraph.ForeColor = System.Drawing.Color.Transparent
  Me.cmdGraph.Location = New System.Drawing.Point(258, 321)
  Me.cmdGraph.Name = "cmdGraph"
  Me.cmdGraph.Size = New System.Drawing.Size(40, 27)
  Me.cmdGraph.TabIndex = 25
  Me.cmdGraph.Text = "Graph"
  Me.cmdGraph.UseVisualStyleBackColor = False
  '
  'cmdPrevAns
  '
  Me.cmdPrevAns.BackColor = System.Drawing.Color.Transparent
  Me.cmdPrevAns.BackgroundImage = CType(resources.GetObject("cmdPrevAns.BackgroundImage"), System.Drawing.Image)
  Me.cmdPrevAns.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdPrevAns.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdPrevAns.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdPrevAns.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdPrevAns.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdPrevAns.ForeColor = System.Drawing.Color.Transparent
  Me.cmdPrevAns.Location = New System.Drawing.Point(212, 355)
  Me.cmdPrevAns.Name = "cmdPrevAns"
  Me.cmdPrevAns.Size = New System.Drawing.Size(40, 27)
  Me.cmdPrevAns.TabIndex = 23
  Me.cmdPrevAns.Text = "Ans"
  Me.cmdPrevAns.UseVisualStyleBackColor = False
  '
  'cmdDecimalPoint
  '
  Me.cmdDecimalPoint.BackColor = System.Drawing.Color.Transparent
  Me.cmdDecimalPoint.BackgroundImage = CType(resources.GetObject("cmdDecimalPoint.BackgroundImage"), System.Drawing.Image)
  Me.cmdDecimalPoint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdDecimalPoint.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdDecimalPoint.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdDecimalPoint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdDecimalPoint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdDecimalPoint.ForeColor = System.Drawing.Color.Transparent
  Me.cmdDecimalPoint.Location = New System.Drawing.Point(28, 354)
  Me.cmdDecimalPoint.Name = "cmdDecimalPoint"
  Me.cmdDecimalPoint.Size = New System.Drawing.Size(40, 27)
  Me.cmdDecimalPoint.TabIndex = 22
  Me.cmdDecimalPoint.Text = "."
  Me.cmdDecimalPoint.UseVisualStyleBackColor = False
  '
  'cmdBackspace
  '
  Me.cmdBackspace.BackColor = System.Drawing.Color.Transparent
  Me.cmdBackspace.BackgroundImage = CType(resources.GetObject("cmdBackspace.BackgroundImage"), System.Drawing.Image)
  Me.cmdBackspace.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdBackspace.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdBackspace.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdBackspace.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdBackspace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdBackspace.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdBackspace.ForeColor = System.Drawing.Color.Transparent
  Me.cmdBackspace.Location = New System.Drawing.Point(258, 255)
  Me.cmdBackspace.Name = "cmdBackspace"
  Me.cmdBackspace.Size = New System.Drawing.Size(40, 27)
  Me.cmdBackspace.TabIndex = 21
  Me.cmdBackspace.Text = "Bksp"
  Me.cmdBackspace.UseVisualStyleBackColor = False
  '
  'cmdClear
  '
  Me.cmdClear.BackColor = System.Drawing.Color.Transparent
  Me.cmdClear.BackgroundImage = CType(resources.GetObject("cmdClear.BackgroundImage"), System.Drawing.Image)
  Me.cmdClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdClear.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdClear.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdClear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdClear.ForeColor = System.Drawing.Color.Transparent
  Me.cmdClear.Location = New System.Drawing.Point(258, 288)
  Me.cmdClear.Name = "cmdClear"
  Me.cmdClear.Size = New System.Drawing.Size(40, 27)
  Me.cmdClear.TabIndex = 20
  Me.cmdClear.Text = "Clear"
  Me.cmdClear.UseVisualStyleBackColor = False
  '
  'cmdRightParenth
  '
  Me.cmdRightParenth.BackColor = System.Drawing.Color.Transparent
  Me.cmdRightParenth.BackgroundImage = CType(resources.GetObject("cmdRightParenth.BackgroundImage"), System.Drawing.Image)
  Me.cmdRightParenth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdRightParenth.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdRightParenth.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdRightParenth.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdRightParenth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdRightParenth.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdRightParenth.ForeColor = System.Drawing.Color.Transparent
  Me.cmdRightParenth.Location = New System.Drawing.Point(74, 386)
  Me.cmdRightParenth.Name = "cmdRightParenth"
  Me.cmdRightParenth.Size = New System.Drawing.Size(40, 27)
  Me.cmdRightParenth.TabIndex = 19
  Me.cmdRightParenth.Text = ")"
  Me.cmdRightParenth.UseVisualStyleBackColor = False
  '
  'cmdLeftParenth
  '
  Me.cmdLeftParenth.BackColor = System.Drawing.Color.Transparent
  Me.cmdLeftParenth.BackgroundImage = CType(resources.GetObject("cmdLeftParenth.BackgroundImage"), System.Drawing.Image)
  Me.cmdLeftParenth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdLeftParenth.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdLeftParenth.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdLeftParenth.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdLeftParenth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdLeftParenth.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdLeftParenth.ForeColor = System.Drawing.Color.Transparent
  Me.cmdLeftParenth.Location = New System.Drawing.Point(28, 386)
  Me.cmdLeftParenth.Name = "cmdLeftParenth"
  Me.cmdLeftParenth.Size = New System.Drawing.Size(40, 27)
  Me.cmdLeftParenth.TabIndex = 18
  Me.cmdLeftParenth.Text = "("
  Me.cmdLeftParenth.UseVisualStyleBackColor = False
  '
  'cmdEquals
  '
  Me.cmdEquals.BackColor = System.Drawing.Color.Transparent
  Me.cmdEquals.BackgroundImage = CType(resources.GetObject("cmdEquals.BackgroundImage"), System.Drawing.Image)
  Me.cmdEquals.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdEquals.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdEquals.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdEquals.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdEquals.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdEquals.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdEquals.ForeColor = System.Drawing.Color.Transparent
  Me.cmdEquals.Location = New System.Drawing.Point(166, 387)
  Me.cmdEquals.Name = "cmdEquals"
  Me.cmdEquals.Size = New System.Drawing.Size(40, 27)
  Me.cmdEquals.TabIndex = 17
  Me.cmdEquals.Text = "="
  Me.cmdEquals.UseVisualStyleBackColor = False
  '
  'cmdMinimize
  '
  Me.cmdMinimize.BackColor = System.Drawing.Color.Transparent
  Me.cmdMinimize.BackgroundImage = CType(resources.GetObject("cmdMinimize.BackgroundImage"), System.Drawing.Image)
  Me.cmdMinimize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdMinimize.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdMinimize.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdMinimize.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdMinimize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdMinimize.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
  Me.cmdMinimize.ForeColor = System.Drawing.Color.Transparent
  Me.cmdMinimize.Location = New System.Drawing.Point(294, 2)
  Me.cmdMinimize.Name = "cmdMinimize"
  Me.cmdMinimize.Size = New System.Drawing.Size(16, 21)
  Me.cmdMinimize.TabIndex = 16
  Me.cmdMinimize.Text = "-"
  Me.cmdMinimize.UseVisualStyleBackColor = False
  '
  'cmdClose
  '
  Me.cmdClose.BackColor = System.Drawing.Color.Transparent
  Me.cmdClose.BackgroundImage = CType(resources.GetObject("cmdClose.BackgroundImage"), System.Drawing.Image)
  Me.cmdClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdClose.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdClose.ForeColor = System.Drawing.Color.Transparent
  Me.cmdClose.Location = New System.Drawing.Point(316, 2)
  Me.cmdClose.Name = "cmdClose"
  Me.cmdClose.Size = New System.Drawing.Size(16, 21)
  Me.cmdClose.TabIndex = 15
  Me.cmdClose.Text = "X"
  Me.cmdClose.UseVisualStyleBackColor = False
  '
  'cmd0
  '
  Me.cmd0.BackColor = System.Drawing.Color.Transparent
  Me.cmd0.BackgroundImage = CType(resources.GetObject("cmd0.BackgroundImage"), System.Drawing.Image)
  Me.cmd0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmd0.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmd0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmd0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmd0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmd0.ForeColor = System.Drawing.Color.Transparent
  Me.cmd0.Location = New System.Drawing.Point(74, 354)
  Me.cmd0.Name = "cmd0"
  Me.cmd0.Size = New System.Drawing.Size(40, 27)
  Me.cmd0.TabIndex = 14
  Me.cmd0.Text = "0"
  Me.cmd0.UseVisualStyleBackColor = False
  '
  'cmdAdd
  '
  Me.cmdAdd.BackColor = System.Drawing.Color.Transparent
  Me.cmdAdd.BackgroundImage = CType(resources.GetObject("cmdAdd.BackgroundImage"), System.Drawing.Image)
  Me.cmdAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdAdd.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdAdd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdAdd.ForeColor = System.Drawing.Color.Transparent
  Me.cmdAdd.Location = New System.Drawing.Point(166, 354)
  Me.cmdAdd.Name = "cmdAdd"
  Me.cmdAdd.Size = New System.Drawing.Size(40, 27)
  Me.cmdAdd.TabIndex = 13
  Me.cmdAdd.Text = "+"
  Me.cmdAdd.UseVisualStyleBackColor = False
  '
  'cmdSub
  '
  Me.cmdSub.BackColor = System.Drawing.Color.Transparent
  Me.cmdSub.BackgroundImage = CType(resources.GetObject("cmdSub.BackgroundImage"), System.Drawing.Image)
  Me.cmdSub.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdSub.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdSub.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdSub.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdSub.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdSub.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdSub.ForeColor = System.Drawing.Color.Transparent
  Me.cmdSub.Location = New System.Drawing.Point(166, 321)
  Me.cmdSub.Name = "cmdSub"
  Me.cmdSub.Size = New System.Drawing.Size(40, 27)
  Me.cmdSub.TabIndex = 12
  Me.cmdSub.Text = "-"
  Me.cmdSub.UseVisualStyleBackColor = False
  '
  'cmdMult
  '
  Me.cmdMult.BackColor = System.Drawing.Color.Transparent
  Me.cmdMult.BackgroundImage = CType(resources.GetObject("cmdMult.BackgroundImage"), System.Drawing.Image)
  Me.cmdMult.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdMult.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdMult.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdMult.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdMult.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdMult.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdMult.ForeColor = System.Drawing.Color.Transparent
  Me.cmdMult.Location = New System.Drawing.Point(166, 288)
  Me.cmdMult.Name = "cmdMult"
  Me.cmdMult.Size = New System.Drawing.Size(40, 27)
  Me.cmdMult.TabIndex = 11
  Me.cmdMult.Text = "x"
  Me.cmdMult.UseVisualStyleBackColor = False
  '
  'cmdDiv
  '
  Me.cmdDiv.BackColor = System.Drawing.Color.Transparent
  Me.cmdDiv.BackgroundImage = CType(resources.GetObject("cmdDiv.BackgroundImage"), System.Drawing.Image)
  Me.cmdDiv.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdDiv.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdDiv.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdDiv.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdDiv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdDiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdDiv.ForeColor = System.Drawing.Color.Transparent
  Me.cmdDiv.Location = New System.Drawing.Point(166, 255)
  Me.cmdDiv.Name = "cmdDiv"
  Me.cmdDiv.Size = New System.Drawing.Size(40, 27)
  Me.cmdDiv.TabIndex = 10
  Me.cmdDiv.Text = "/"
  Me.cmdDiv.UseVisualStyleBackColor = False
  '
  'cmd3
  '
  Me.cmd3.BackColor = System.Drawing.Color.Transparent
  Me.cmd3.BackgroundImage = CType(resources.GetObject("cmd3.BackgroundImage"), System.Drawing.Image)
  Me.cmd3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmd3.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmd3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmd3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmd3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmd3.ForeColor = System.Drawing.Color.Transparent
  Me.cmd3.Location = New System.Drawing.Point(120, 321)
  Me.cmd3.Name = "cmd3"
  Me.cmd3.Size = New System.Drawing.Size(40, 27)
  Me.cmd3.TabIndex = 9
  Me.cmd3.Text = "3"
  Me.cmd3.UseVisualStyleBackColor = False
  '
  'cmd2
  '
  Me.cmd2.BackColor = System.Drawing.Color.Transparent
  Me.cmd2.BackgroundImage = CType(resources.GetObject("cmd2.BackgroundImage"), System.Drawing.Image)
  Me.cmd2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmd2.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmd2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmd2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmd2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmd2.ForeColor = System.Drawing.Color.Transparent
  Me.cmd2.Location = New System.Drawing.Point(74, 321)
  Me.cmd2.Name = "cmd2"
  Me.cmd2.Size = New System.Drawing.Size(40, 27)
  Me.cmd2.TabIndex = 8
  Me.cmd2.TabStop = False
  Me.cmd2.Text = "2"
  Me.cmd2.UseVisualStyleBackColor = False
  '
  'cmd4
  '
  Me.cmd4.BackColor = System.Drawing.Color.Transparent
  Me.cmd4.BackgroundImage = CType(resources.GetObject("cmd4.BackgroundImage"), System.Drawing.Image)
  Me.cmd4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmd4.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmd4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmd4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmd4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmd4.ForeColor = System.Drawing.Color.Transparent
  Me.cmd4.Location = New System.Drawing.Point(28, 288)
  Me.cmd4.Name = "cmd4"
  Me.cmd4.Size = New System.Drawing.Size(40, 27)
  Me.cmd4.TabIndex = 7
  Me.cmd4.Text = "4"
  Me.cmd4.UseVisualStyleBackColor = False
  '
  'cmd6
  '
  Me.cmd6.BackColor = System.Drawing.Color.Transparent
  Me.cmd6.BackgroundImage = CType(resources.GetObject("cmd6.BackgroundImage"), System.Drawing.Image)
  Me.cmd6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmd6.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmd6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmd6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmd6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmd6.ForeColor = System.Drawing.Color.Transparent
  Me.cmd6.Location = New System.Drawing.Point(120, 288)
  Me.cmd6.Name = "cmd6"
  Me.cmd6.Size = New System.Drawing.Size(40, 27)
  Me.cmd6.TabIndex = 6
  Me.cmd6.Text = "6"
  Me.cmd6.UseVisualStyleBackColor = False
  '
  'cmd5
  '
  Me.cmd5.BackColor = System.Drawing.Color.Transparent
  Me.cmd5.BackgroundImage = CType(resources.GetObject("cmd5.BackgroundImage"), System.Drawing.Image)
  Me.cmd5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmd5.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmd5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmd5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmd5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmd5.ForeColor = System.Drawing.Color.Transparent
  Me.cmd5.Location = New System.Drawing.Point(74, 288)
  Me.cmd5.Name = "cmd5"
  Me.cmd5.Size = New System.Drawing.Size(40, 27)
  Me.cmd5.TabIndex = 5
  Me.cmd5.Text = "5"
  Me.cmd5.UseVisualStyleBackColor = False
  '
  'cmd7
  '
  Me.cmd7.BackColor = System.Drawing.Color.Transparent
  Me.cmd7.BackgroundImage = CType(resources.GetObject("cmd7.BackgroundImage"), System.Drawing.Image)
  Me.cmd7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmd7.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmd7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmd7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmd7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmd7.ForeColor = System.Drawing.Color.Transparent
  Me.cmd7.Location = New System.Drawing.Point(28, 255)
  Me.cmd7.Name = "cmd7"
  Me.cmd7.Size = New System.Drawing.Size(40, 27)
  Me.cmd7.TabIndex = 4
  Me.cmd7.Text = "7"
  Me.cmd7.UseVisualStyleBackColor = False
  '
  'cmd9
  '
  Me.cmd9.BackColor = System.Drawing.Color.Transparent
  Me.cmd9.BackgroundImage = CType(resources.GetObject("cmd9.BackgroundImage"), System.Drawing.Image)
  Me.cmd9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmd9.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmd9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmd9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmd9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmd9.ForeColor = System.Drawing.Color.Transparent
  Me.cmd9.Location = New System.Drawing.Point(120, 255)
  Me.cmd9.Name = "cmd9"
  Me.cmd9.Size = New System.Drawing.Size(40, 27)
  Me.cmd9.TabIndex = 3
  Me.cmd9.Text = "9"
  Me.cmd9.UseVisualStyleBackColor = False
  '
  'cmd8
  '
  Me.cmd8.BackColor = System.Drawing.Color.Transparent
  Me.cmd8.BackgroundImage = CType(resources.GetObject("cmd8.BackgroundImage"), System.Drawing.Image)
  Me.cmd8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmd8.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmd8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmd8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmd8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmd8.ForeColor = System.Drawing.Color.Transparent
  Me.cmd8.Location = New System.Drawing.Point(74, 255)
  Me.cmd8.Name = "cmd8"
  Me.cmd8.Size = New System.Drawing.Size(40, 27)
  Me.cmd8.TabIndex = 2
  Me.cmd8.Text = "8"
  Me.cmd8.UseVisualStyleBackColor = False
  '
  'cmd1
  '
  Me.cmd1.BackColor = System.Drawing.Color.Transparent
  Me.cmd1.BackgroundImage = CType(resources.GetObject("cmd1.BackgroundImage"), System.Drawing.Image)
  Me.cmd1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmd1.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmd1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmd1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmd1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmd1.ForeColor = System.Drawing.Color.Transparent
  Me.cmd1.Location = New System.Drawing.Point(28, 321)
  Me.cmd1.Name = "cmd1"
  Me.cmd1.Size = New System.Drawing.Size(40, 27)
  Me.cmd1.TabIndex = 1
  Me.cmd1.Text = "1"
  Me.cmd1.UseVisualStyleBackColor = False
  '
  'cmdDelete
  '
  Me.cmdDelete.BackColor = System.Drawing.Color.Transparent
  Me.cmdDelete.BackgroundImage = CType(resources.GetObject("cmdDelete.BackgroundImage"), System.Drawing.Image)
  Me.cmdDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
  Me.cmdDelete.FlatAppearance.BorderColor = System.Drawing.Color.Black
  Me.cmdDelete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
  Me.cmdDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
  Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
  Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cmdDelete.ForeColor = System.Drawing.Color.Transparent
  Me.cmdDelete.Location = New System.Drawing.Point(120, 420)
  Me.cmdDelete.Name = "cmdDelete"
  Me.cmdDelete.Size = New System.Drawing.Size(40, 27)
  Me.cmdDelete.TabIndex = 43
  Me.cmdDelete.Text = "Del"
  Me.cmdDelete.UseVisualStyleBackColor = False
  Me.cmdDelete.Visible = False
  '
  'TrialTimer
  '
  '
  'Calculator
  '
  Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
  Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
  Me.BackColor = System.Drawing.SystemColors.ControlDark
  Me.ClientSize = New System.Drawing.Size(344, 480)
  Me.Controls.Add(Me.cmdDelete)
  Me.Controls.Add(Me.cmdLog)
  Me.Controls.Add(Me.cmdPrint)
  Me.Controls.Add(Me.rdoRadians)
  Me.Controls.Add(Me.rdoDegrees)
  Me.Controls.Add(Me.cmdZoomOut)
  Me.Controls.Add(Me.cmdZoomIn)
  Me.Controls.Add(Me.cmdDown)
  Me.Controls.Add(Me.cmdRight)
  Me.Controls.Add(Me.cmdLeft)
  Me.Controls.Add(Me.cmdUp)
  Me.Controls.Add(Me.cmdExponent)
  Me.Controls.Add(Me.cmdPI)
  Me.Controls.Add(Me.cmdTan)
  Me.Controls.Add(Me.cmdCos)
  Me.Controls.Add(Me.cmdSin)
  Me.Controls.Add(Me.Graphpanel)
  Me.Controls.Add(Me.cmdExit)
  Me.Controls.Add(Me.cmdGraph)
  Me.Controls.Add(Me.cmdPrevAns)
  Me.Controls.Add(Me.cmdDecimalPoint)
  Me.Controls.Add(Me.cmdBackspace)
  Me.Controls.Add(Me.cmdClear)
  Me.Controls.Add(Me.cmdRightParenth)
  Me.Controls.Add(Me.cmdLeftParenth)
  Me.Controls.Add(Me.cmdEquals)
  Me.Controls.Add(Me.cmdMinimize)
  Me.Controls.Add(Me.cmdClose)
  Me.Controls.Add(Me.cmd0)
  Me.Controls.Add(Me.cmdAdd)
  Me.Controls.Add(Me.cmdSub)
  Me.Controls.Add(Me.cmdMult)
  Me.Controls.Add(Me.cmdDiv)
  Me.Controls.Add(Me.cmd3)
  Me.Controls.Add(Me.cmd2)
  Me.Controls.Add(Me.cmd4)
  Me.Controls.Add(Me.cmd6)
  Me.Controls.Add(Me.cmd5)
  Me.Controls.Add(Me.cmd7)
  Me.Controls.Add(Me.cmd9)
  Me.Controls.Add(Me.cmd8)
  Me.Controls.Add(Me.cmd1)
  Me.Controls.Add(Me.txtDisplay)
  Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
  Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
  Me.KeyPreview = True
  Me.Name = "Calculator"
  Me.Text = "Selvania Graphing Calculator"
  Me.TransparencyKey = System.Drawing.SystemColors.ControlDark
  Me.Graphpanel.ResumeLayout(False)
  Me.Graphpanel.PerformLayout()
  Me.ResumeLayout(False)
  Me.PerformLayout()

 End Sub
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents cmd1 As System.Windows.Forms.Button
    Friend WithEvents cmd8 As System.Windows.Forms.Button
    Friend WithEvents cmd9 As System.Windows.Forms.Button
    Friend WithEvents cmd7 As System.Windows.Forms.Button
    Friend WithEvents cmd5 As System.Windows.Forms.Button
    Friend WithEvents cmd6 As System.Windows.Forms.Button
    Friend WithEvents cmd4 As System.Windows.Forms.Button
    Friend WithEvents cmd2 As System.Windows.Forms.Button
    Friend WithEvents cmd3 As System.Windows.Forms.Button
    Friend WithEvents cmdDiv As System.Windows.Forms.Button
    Friend WithEvents cmdMult As System.Windows.Forms.Button
    Friend WithEvents cmdSub As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmd0 As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdMinimize As System.Windows.Forms.Button
    Friend WithEvents cmdEquals As System.Windows.Forms.Button
    Friend WithEvents cmdLeftParenth As System.Windows.Forms.Button
    Friend WithEvents cmdRightParenth As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdBackspace As System.Windows.Forms.Button
    Friend WithEvents cmdDecimalPoint As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmdPrevAns As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdGraph As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents Graphpanel As System.Windows.Forms.Panel
    Friend WithEvents cmdGraphDisplay As System.Windows.Forms.Button
    Friend WithEvents cmdYX As System.Windows.Forms.Button
    Friend WithEvents Yx1 As BriteroGraphing.yx
    Friend WithEvents cmdSin As System.Windows.Forms.Button
    Friend WithEvents cmdCos As System.Windows.Forms.Button
    Friend WithEvents cmdTan As System.Windows.Forms.Button
    Friend WithEvents txtYEntry As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtXEntry As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbExpression As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPI As System.Windows.Forms.Button
    Friend WithEvents cmdExponent As System.Windows.Forms.Button
 Friend WithEvents GraphViewer1 As BriteroGraphing.GraphViewer
 Friend WithEvents cmdUp As System.Windows.Forms.Button
 Friend WithEvents cmdLeft As System.Windows.Forms.Button
 Friend WithEvents cmdRight As System.Windows.Forms.Button
 Friend WithEvents cmdDown As System.Windows.Forms.Button
 Friend WithEvents cmdZoomIn As System.Windows.Forms.Button
 Friend WithEvents cmdZoomOut As System.Windows.Forms.Button
 Friend WithEvents rdoDegrees As System.Windows.Forms.RadioButton
 Friend WithEvents rdoRadians As System.Windows.Forms.RadioButton
 Friend WithEvents cmdPrint As System.Windows.Forms.Button
 Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
 Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
 Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
 Friend WithEvents cmdLog As System.Windows.Forms.Button
 Friend WithEvents cmdDelete As System.Windows.Forms.Button
 Friend WithEvents TrialTimer As System.Windows.Forms.Timer

End Class
