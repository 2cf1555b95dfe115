<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMount
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Focus_Renamed As System.Windows.Forms.Button
	Public WithEvents chkMountpoints As System.Windows.Forms.CheckBox
	Public WithEvents chkOrientationVectors As System.Windows.Forms.CheckBox
    Public WithEvents chkAxes As System.Windows.Forms.CheckBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Cancel As System.Windows.Forms.Button
    Public WithEvents OK As System.Windows.Forms.Button
    Public WithEvents tmrTransition As System.Windows.Forms.Timer
    Public WithEvents vertAngle As System.Windows.Forms.TextBox
    Public WithEvents rollAngle As System.Windows.Forms.TextBox
    Public WithEvents horAngle As System.Windows.Forms.TextBox
    Public WithEvents cmbAntMountPoint As System.Windows.Forms.ComboBox
    Public WithEvents Frame As System.Windows.Forms.PictureBox
    Public WithEvents lblMaxVisVert As System.Windows.Forms.Label
    Public WithEvents lblMaxVisHor As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents lblMaxRotRoll As System.Windows.Forms.Label
    Public WithEvents lblMaxRotVert As System.Windows.Forms.Label
    Public WithEvents lblMaxRotHor As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents txtSide As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMount))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Focus_Renamed = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.chkMountpoints = New System.Windows.Forms.CheckBox
        Me.chkOrientationVectors = New System.Windows.Forms.CheckBox
        Me.chkAxes = New System.Windows.Forms.CheckBox
        Me.Cancel = New System.Windows.Forms.Button
        Me.OK = New System.Windows.Forms.Button
        Me.tmrTransition = New System.Windows.Forms.Timer(Me.components)
        Me.vertAngle = New System.Windows.Forms.TextBox
        Me.rollAngle = New System.Windows.Forms.TextBox
        Me.horAngle = New System.Windows.Forms.TextBox
        Me.cmbAntMountPoint = New System.Windows.Forms.ComboBox
        Me.Frame = New System.Windows.Forms.PictureBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.lblMaxVisVert = New System.Windows.Forms.Label
        Me.lblMaxVisHor = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblMaxRotRoll = New System.Windows.Forms.Label
        Me.lblMaxRotVert = New System.Windows.Forms.Label
        Me.lblMaxRotHor = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtSide = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.rfshPic = New System.Windows.Forms.Timer(Me.components)
        Me.sldPoleLength = New System.Windows.Forms.TrackBar
        Me.sldVertical = New System.Windows.Forms.TrackBar
        Me.sldRoll = New System.Windows.Forms.TrackBar
        Me.sldHorizontal = New System.Windows.Forms.TrackBar
        Me.Frame1.SuspendLayout()
        CType(Me.Frame, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        CType(Me.sldPoleLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldVertical, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldRoll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Focus_Renamed
        '
        Me.Focus_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Focus_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Focus_Renamed.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Focus_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Focus_Renamed.Location = New System.Drawing.Point(199, 326)
        Me.Focus_Renamed.Name = "Focus_Renamed"
        Me.Focus_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Focus_Renamed.Size = New System.Drawing.Size(81, 25)
        Me.Focus_Renamed.TabIndex = 29
        Me.Focus_Renamed.Text = "focus"
        Me.Focus_Renamed.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkMountpoints)
        Me.Frame1.Controls.Add(Me.chkOrientationVectors)
        Me.Frame1.Controls.Add(Me.chkAxes)
        Me.Frame1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(43, 360)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(172, 88)
        Me.Frame1.TabIndex = 25
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Drawing options"
        '
        'chkMountpoints
        '
        Me.chkMountpoints.AutoSize = True
        Me.chkMountpoints.BackColor = System.Drawing.SystemColors.Control
        Me.chkMountpoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMountpoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMountpoints.Location = New System.Drawing.Point(14, 40)
        Me.chkMountpoints.Name = "chkMountpoints"
        Me.chkMountpoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMountpoints.Size = New System.Drawing.Size(113, 20)
        Me.chkMountpoints.TabIndex = 28
        Me.chkMountpoints.Text = "mount points"
        Me.chkMountpoints.UseVisualStyleBackColor = False
        '
        'chkOrientationVectors
        '
        Me.chkOrientationVectors.AutoSize = True
        Me.chkOrientationVectors.BackColor = System.Drawing.SystemColors.Control
        Me.chkOrientationVectors.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOrientationVectors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOrientationVectors.Location = New System.Drawing.Point(14, 60)
        Me.chkOrientationVectors.Name = "chkOrientationVectors"
        Me.chkOrientationVectors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOrientationVectors.Size = New System.Drawing.Size(134, 20)
        Me.chkOrientationVectors.TabIndex = 27
        Me.chkOrientationVectors.Text = "pointing vectors"
        Me.chkOrientationVectors.UseVisualStyleBackColor = False
        '
        'chkAxes
        '
        Me.chkAxes.AutoSize = True
        Me.chkAxes.BackColor = System.Drawing.SystemColors.Control
        Me.chkAxes.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAxes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAxes.Location = New System.Drawing.Point(14, 20)
        Me.chkAxes.Name = "chkAxes"
        Me.chkAxes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAxes.Size = New System.Drawing.Size(57, 20)
        Me.chkAxes.TabIndex = 26
        Me.chkAxes.Text = "axes"
        Me.chkAxes.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(173, 459)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(104, 28)
        Me.Cancel.TabIndex = 24
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'OK
        '
        Me.OK.BackColor = System.Drawing.SystemColors.Control
        Me.OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.OK.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OK.Location = New System.Drawing.Point(43, 459)
        Me.OK.Name = "OK"
        Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OK.Size = New System.Drawing.Size(105, 28)
        Me.OK.TabIndex = 0
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = False
        '
        'tmrTransition
        '
        Me.tmrTransition.Interval = 10
        '
        'vertAngle
        '
        Me.vertAngle.AcceptsReturn = True
        Me.vertAngle.BackColor = System.Drawing.SystemColors.Window
        Me.vertAngle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.vertAngle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.vertAngle.Location = New System.Drawing.Point(95, 62)
        Me.vertAngle.MaxLength = 0
        Me.vertAngle.Name = "vertAngle"
        Me.vertAngle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.vertAngle.Size = New System.Drawing.Size(57, 23)
        Me.vertAngle.TabIndex = 12
        Me.vertAngle.Text = "0"
        '
        'rollAngle
        '
        Me.rollAngle.AcceptsReturn = True
        Me.rollAngle.BackColor = System.Drawing.SystemColors.Window
        Me.rollAngle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.rollAngle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rollAngle.Location = New System.Drawing.Point(95, 90)
        Me.rollAngle.MaxLength = 0
        Me.rollAngle.Name = "rollAngle"
        Me.rollAngle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rollAngle.Size = New System.Drawing.Size(57, 23)
        Me.rollAngle.TabIndex = 11
        Me.rollAngle.Text = "0"
        '
        'horAngle
        '
        Me.horAngle.AcceptsReturn = True
        Me.horAngle.BackColor = System.Drawing.SystemColors.Window
        Me.horAngle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.horAngle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.horAngle.Location = New System.Drawing.Point(95, 34)
        Me.horAngle.MaxLength = 0
        Me.horAngle.Name = "horAngle"
        Me.horAngle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.horAngle.Size = New System.Drawing.Size(57, 23)
        Me.horAngle.TabIndex = 10
        Me.horAngle.Text = "0"
        '
        'cmbAntMountPoint
        '
        Me.cmbAntMountPoint.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAntMountPoint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAntMountPoint.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAntMountPoint.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAntMountPoint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAntMountPoint.Location = New System.Drawing.Point(73, 14)
        Me.cmbAntMountPoint.Name = "cmbAntMountPoint"
        Me.cmbAntMountPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAntMountPoint.Size = New System.Drawing.Size(231, 24)
        Me.cmbAntMountPoint.TabIndex = 1
        '
        'Frame
        '
        Me.Frame.BackColor = System.Drawing.SystemColors.Control
        Me.Frame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Frame.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame.Location = New System.Drawing.Point(328, 14)
        Me.Frame.Name = "Frame"
        Me.Frame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame.Size = New System.Drawing.Size(470, 470)
        Me.Frame.TabIndex = 0
        Me.Frame.TabStop = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.lblMaxVisVert)
        Me.Frame2.Controls.Add(Me.lblMaxVisHor)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.lblMaxRotRoll)
        Me.Frame2.Controls.Add(Me.lblMaxRotVert)
        Me.Frame2.Controls.Add(Me.lblMaxRotHor)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.rollAngle)
        Me.Frame2.Controls.Add(Me.vertAngle)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.horAngle)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(15, 158)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(292, 122)
        Me.Frame2.TabIndex = 13
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Angles"
        '
        'lblMaxVisVert
        '
        Me.lblMaxVisVert.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxVisVert.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxVisVert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxVisVert.Location = New System.Drawing.Point(237, 65)
        Me.lblMaxVisVert.Name = "lblMaxVisVert"
        Me.lblMaxVisVert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxVisVert.Size = New System.Drawing.Size(25, 17)
        Me.lblMaxVisVert.TabIndex = 33
        Me.lblMaxVisVert.Text = "XX°"
        '
        'lblMaxVisHor
        '
        Me.lblMaxVisHor.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxVisHor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxVisHor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxVisHor.Location = New System.Drawing.Point(237, 37)
        Me.lblMaxVisHor.Name = "lblMaxVisHor"
        Me.lblMaxVisHor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxVisHor.Size = New System.Drawing.Size(25, 17)
        Me.lblMaxVisHor.TabIndex = 32
        Me.lblMaxVisHor.Text = "XX°"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(237, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(27, 16)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Vis"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(92, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(57, 16)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Current"
        '
        'lblMaxRotRoll
        '
        Me.lblMaxRotRoll.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxRotRoll.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxRotRoll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxRotRoll.Location = New System.Drawing.Point(178, 93)
        Me.lblMaxRotRoll.Name = "lblMaxRotRoll"
        Me.lblMaxRotRoll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxRotRoll.Size = New System.Drawing.Size(33, 17)
        Me.lblMaxRotRoll.TabIndex = 22
        Me.lblMaxRotRoll.Text = "XX°"
        '
        'lblMaxRotVert
        '
        Me.lblMaxRotVert.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxRotVert.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxRotVert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxRotVert.Location = New System.Drawing.Point(177, 65)
        Me.lblMaxRotVert.Name = "lblMaxRotVert"
        Me.lblMaxRotVert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxRotVert.Size = New System.Drawing.Size(33, 17)
        Me.lblMaxRotVert.TabIndex = 21
        Me.lblMaxRotVert.Text = "XX°"
        '
        'lblMaxRotHor
        '
        Me.lblMaxRotHor.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxRotHor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxRotHor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxRotHor.Location = New System.Drawing.Point(178, 35)
        Me.lblMaxRotHor.Name = "lblMaxRotHor"
        Me.lblMaxRotHor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxRotHor.Size = New System.Drawing.Size(33, 17)
        Me.lblMaxRotHor.TabIndex = 20
        Me.lblMaxRotHor.Text = "XX°"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(177, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(34, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Max"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(52, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(30, 16)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Roll"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(24, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(58, 16)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Vertical"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Horizontal"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(40, 294)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(87, 16)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Pole length:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(28, 330)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(99, 16)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Side in focus:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSide
        '
        Me.txtSide.AutoSize = True
        Me.txtSide.BackColor = System.Drawing.SystemColors.Control
        Me.txtSide.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtSide.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSide.Location = New System.Drawing.Point(130, 330)
        Me.txtSide.Name = "txtSide"
        Me.txtSide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSide.Size = New System.Drawing.Size(34, 16)
        Me.txtSide.TabIndex = 8
        Me.txtSide.Text = "side"
        Me.txtSide.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(190, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(100, 57)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Up vector orientation (roll) "
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(27, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(107, 57)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Horizontal and vertical orientation (direction) "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, -1)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(65, 43)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Mount point"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'rfshPic
        '
        Me.rfshPic.Enabled = True
        Me.rfshPic.Interval = 1000
        '
        'sldPoleLength
        '
        Me.sldPoleLength.AutoSize = False
        Me.sldPoleLength.Location = New System.Drawing.Point(133, 285)
        Me.sldPoleLength.Maximum = 100
        Me.sldPoleLength.Name = "sldPoleLength"
        Me.sldPoleLength.Size = New System.Drawing.Size(153, 35)
        Me.sldPoleLength.TabIndex = 30
        '
        'sldVertical
        '
        Me.sldVertical.Location = New System.Drawing.Point(137, 51)
        Me.sldVertical.Maximum = 180
        Me.sldVertical.Minimum = -180
        Me.sldVertical.Name = "sldVertical"
        Me.sldVertical.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.sldVertical.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sldVertical.Size = New System.Drawing.Size(45, 106)
        Me.sldVertical.TabIndex = 31
        Me.sldVertical.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'sldRoll
        '
        Me.sldRoll.AutoSize = False
        Me.sldRoll.Location = New System.Drawing.Point(188, 53)
        Me.sldRoll.Maximum = 180
        Me.sldRoll.Minimum = -180
        Me.sldRoll.Name = "sldRoll"
        Me.sldRoll.Size = New System.Drawing.Size(102, 35)
        Me.sldRoll.TabIndex = 32
        '
        'sldHorizontal
        '
        Me.sldHorizontal.AutoSize = False
        Me.sldHorizontal.Location = New System.Drawing.Point(27, 51)
        Me.sldHorizontal.Maximum = 180
        Me.sldHorizontal.Minimum = -180
        Me.sldHorizontal.Name = "sldHorizontal"
        Me.sldHorizontal.Size = New System.Drawing.Size(104, 35)
        Me.sldHorizontal.TabIndex = 33
        '
        'frmMount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(816, 499)
        Me.ControlBox = False
        Me.Controls.Add(Me.sldHorizontal)
        Me.Controls.Add(Me.sldRoll)
        Me.Controls.Add(Me.sldVertical)
        Me.Controls.Add(Me.sldPoleLength)
        Me.Controls.Add(Me.Focus_Renamed)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.cmbAntMountPoint)
        Me.Controls.Add(Me.Frame)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtSide)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMount"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Antenna Attitude"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.Frame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.sldPoleLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldVertical, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldRoll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rfshPic As System.Windows.Forms.Timer
    Friend WithEvents sldPoleLength As System.Windows.Forms.TrackBar
    Friend WithEvents sldVertical As System.Windows.Forms.TrackBar
    Friend WithEvents sldRoll As System.Windows.Forms.TrackBar
    Friend WithEvents sldHorizontal As System.Windows.Forms.TrackBar
#End Region 
End Class
