Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmStation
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
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents lblName As System.Windows.Forms.Label
	Public WithEvents txtName As System.Windows.Forms.TextBox
	Public WithEvents fraPosition As System.Windows.Forms.GroupBox
	Public WithEvents lblLongitude As System.Windows.Forms.Label
	Public WithEvents txtLongitude As System.Windows.Forms.TextBox
	Public WithEvents lblLongitudeUnit As System.Windows.Forms.Label
	Public WithEvents lblLatitude As System.Windows.Forms.Label
	Public WithEvents txtLatitude As System.Windows.Forms.TextBox
	Public WithEvents lblLatitudeUnit As System.Windows.Forms.Label
	Public WithEvents lblAltitude As System.Windows.Forms.Label
	Public WithEvents txtAltitude As System.Windows.Forms.TextBox
	Public WithEvents lblAltitudeUnit As System.Windows.Forms.Label
	Public WithEvents fraVisibility As System.Windows.Forms.GroupBox
	Public WithEvents lblMinElevation As System.Windows.Forms.Label
	Public WithEvents txtMinElevation As System.Windows.Forms.TextBox
	Public WithEvents lblMinElevationUnit As System.Windows.Forms.Label
	Public WithEvents lblMaxElevation As System.Windows.Forms.Label
	Public WithEvents txtMaxElevation As System.Windows.Forms.TextBox
	Public WithEvents lblMaxElevationUnit As System.Windows.Forms.Label
	Public WithEvents lblMaxRange As System.Windows.Forms.Label
	Public WithEvents txtMaxRange As System.Windows.Forms.TextBox
	Public WithEvents lblMaxRangeUnit As System.Windows.Forms.Label
	Public WithEvents fraGraphics As System.Windows.Forms.GroupBox
	Public WithEvents chkPlot As System.Windows.Forms.CheckBox
	Friend WithEvents previewColorSta As System.Windows.Forms.PictureBox
	Friend WithEvents btnColorSta As System.Windows.Forms.Button
	Friend WithEvents colorSta As System.Windows.Forms.ColorDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdOk = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.lblName = New System.Windows.Forms.Label
		Me.txtName = New System.Windows.Forms.TextBox
		Me.fraPosition = New System.Windows.Forms.GroupBox
		Me.lblLongitude = New System.Windows.Forms.Label
		Me.txtLongitude = New System.Windows.Forms.TextBox
		Me.lblLongitudeUnit = New System.Windows.Forms.Label
		Me.lblLatitude = New System.Windows.Forms.Label
		Me.txtLatitude = New System.Windows.Forms.TextBox
		Me.lblLatitudeUnit = New System.Windows.Forms.Label
		Me.lblAltitude = New System.Windows.Forms.Label
		Me.txtAltitude = New System.Windows.Forms.TextBox
		Me.lblAltitudeUnit = New System.Windows.Forms.Label
		Me.fraVisibility = New System.Windows.Forms.GroupBox
		Me.lblMinElevation = New System.Windows.Forms.Label
		Me.txtMinElevation = New System.Windows.Forms.TextBox
		Me.lblMinElevationUnit = New System.Windows.Forms.Label
		Me.lblMaxElevation = New System.Windows.Forms.Label
		Me.txtMaxElevation = New System.Windows.Forms.TextBox
		Me.lblMaxElevationUnit = New System.Windows.Forms.Label
		Me.lblMaxRange = New System.Windows.Forms.Label
		Me.txtMaxRange = New System.Windows.Forms.TextBox
		Me.lblMaxRangeUnit = New System.Windows.Forms.Label
		Me.fraGraphics = New System.Windows.Forms.GroupBox
		Me.btnColorSta = New System.Windows.Forms.Button
		Me.previewColorSta = New System.Windows.Forms.PictureBox
		Me.chkPlot = New System.Windows.Forms.CheckBox
		Me.colorSta = New System.Windows.Forms.ColorDialog
		Me.fraPosition.SuspendLayout()
		Me.fraVisibility.SuspendLayout()
		Me.fraGraphics.SuspendLayout()
		CType(Me.previewColorSta, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdOk
		'
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(190, 352)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(69, 31)
		Me.cmdOk.TabIndex = 4
		Me.cmdOk.Text = "&Ok"
		Me.cmdOk.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(268, 352)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(75, 31)
		Me.cmdCancel.TabIndex = 5
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'lblName
		'
		Me.lblName.AutoSize = True
		Me.lblName.BackColor = System.Drawing.SystemColors.Control
		Me.lblName.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblName.Location = New System.Drawing.Point(20, 17)
		Me.lblName.Name = "lblName"
		Me.lblName.Size = New System.Drawing.Size(52, 18)
		Me.lblName.TabIndex = 6
		Me.lblName.Text = "Name"
		'
		'txtName
		'
		Me.txtName.AcceptsReturn = True
		Me.txtName.BackColor = System.Drawing.SystemColors.Window
		Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtName.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtName.Location = New System.Drawing.Point(96, 14)
		Me.txtName.MaxLength = 0
		Me.txtName.Name = "txtName"
		Me.txtName.Size = New System.Drawing.Size(194, 26)
		Me.txtName.TabIndex = 0
		'
		'fraPosition
		'
		Me.fraPosition.BackColor = System.Drawing.SystemColors.Control
		Me.fraPosition.Controls.Add(Me.lblLongitude)
		Me.fraPosition.Controls.Add(Me.txtLongitude)
		Me.fraPosition.Controls.Add(Me.lblLongitudeUnit)
		Me.fraPosition.Controls.Add(Me.lblLatitude)
		Me.fraPosition.Controls.Add(Me.txtLatitude)
		Me.fraPosition.Controls.Add(Me.lblLatitudeUnit)
		Me.fraPosition.Controls.Add(Me.lblAltitude)
		Me.fraPosition.Controls.Add(Me.txtAltitude)
		Me.fraPosition.Controls.Add(Me.lblAltitudeUnit)
		Me.fraPosition.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPosition.ForeColor = System.Drawing.Color.Brown
		Me.fraPosition.Location = New System.Drawing.Point(12, 52)
		Me.fraPosition.Name = "fraPosition"
		Me.fraPosition.Size = New System.Drawing.Size(331, 112)
		Me.fraPosition.TabIndex = 1
		Me.fraPosition.TabStop = False
		Me.fraPosition.Text = "Position"
		'
		'lblLongitude
		'
		Me.lblLongitude.AutoSize = True
		Me.lblLongitude.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLongitude.ForeColor = System.Drawing.Color.Black
		Me.lblLongitude.Location = New System.Drawing.Point(13, 29)
		Me.lblLongitude.Name = "lblLongitude"
		Me.lblLongitude.Size = New System.Drawing.Size(72, 16)
		Me.lblLongitude.TabIndex = 3
		Me.lblLongitude.Text = "Longitude"
		'
		'txtLongitude
		'
		Me.txtLongitude.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLongitude.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLongitude.Location = New System.Drawing.Point(150, 26)
		Me.txtLongitude.Name = "txtLongitude"
		Me.txtLongitude.Size = New System.Drawing.Size(110, 23)
		Me.txtLongitude.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.txtLongitude, "Degrees, positive east")
		'
		'lblLongitudeUnit
		'
		Me.lblLongitudeUnit.AutoSize = True
		Me.lblLongitudeUnit.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLongitudeUnit.ForeColor = System.Drawing.Color.Black
		Me.lblLongitudeUnit.Location = New System.Drawing.Point(266, 29)
		Me.lblLongitudeUnit.Name = "lblLongitudeUnit"
		Me.lblLongitudeUnit.Size = New System.Drawing.Size(30, 16)
		Me.lblLongitudeUnit.TabIndex = 4
		Me.lblLongitudeUnit.Text = "deg"
		'
		'lblLatitude
		'
		Me.lblLatitude.AutoSize = True
		Me.lblLatitude.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLatitude.ForeColor = System.Drawing.Color.Black
		Me.lblLatitude.Location = New System.Drawing.Point(13, 56)
		Me.lblLatitude.Name = "lblLatitude"
		Me.lblLatitude.Size = New System.Drawing.Size(61, 16)
		Me.lblLatitude.TabIndex = 5
		Me.lblLatitude.Text = "Latitude"
		'
		'txtLatitude
		'
		Me.txtLatitude.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLatitude.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLatitude.Location = New System.Drawing.Point(150, 53)
		Me.txtLatitude.Name = "txtLatitude"
		Me.txtLatitude.Size = New System.Drawing.Size(110, 23)
		Me.txtLatitude.TabIndex = 1
		Me.ToolTip1.SetToolTip(Me.txtLatitude, "Degrees, positive north")
		'
		'lblLatitudeUnit
		'
		Me.lblLatitudeUnit.AutoSize = True
		Me.lblLatitudeUnit.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLatitudeUnit.ForeColor = System.Drawing.Color.Black
		Me.lblLatitudeUnit.Location = New System.Drawing.Point(266, 56)
		Me.lblLatitudeUnit.Name = "lblLatitudeUnit"
		Me.lblLatitudeUnit.Size = New System.Drawing.Size(30, 16)
		Me.lblLatitudeUnit.TabIndex = 6
		Me.lblLatitudeUnit.Text = "deg"
		'
		'lblAltitude
		'
		Me.lblAltitude.AutoSize = True
		Me.lblAltitude.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAltitude.ForeColor = System.Drawing.Color.Black
		Me.lblAltitude.Location = New System.Drawing.Point(13, 83)
		Me.lblAltitude.Name = "lblAltitude"
		Me.lblAltitude.Size = New System.Drawing.Size(58, 16)
		Me.lblAltitude.TabIndex = 7
		Me.lblAltitude.Text = "Altitude"
		'
		'txtAltitude
		'
		Me.txtAltitude.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAltitude.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAltitude.Location = New System.Drawing.Point(150, 80)
		Me.txtAltitude.Name = "txtAltitude"
		Me.txtAltitude.Size = New System.Drawing.Size(110, 23)
		Me.txtAltitude.TabIndex = 2
		'
		'lblAltitudeUnit
		'
		Me.lblAltitudeUnit.AutoSize = True
		Me.lblAltitudeUnit.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAltitudeUnit.ForeColor = System.Drawing.Color.Black
		Me.lblAltitudeUnit.Location = New System.Drawing.Point(266, 83)
		Me.lblAltitudeUnit.Name = "lblAltitudeUnit"
		Me.lblAltitudeUnit.Size = New System.Drawing.Size(18, 16)
		Me.lblAltitudeUnit.TabIndex = 8
		Me.lblAltitudeUnit.Text = "m"
		'
		'fraVisibility
		'
		Me.fraVisibility.BackColor = System.Drawing.SystemColors.Control
		Me.fraVisibility.Controls.Add(Me.lblMinElevation)
		Me.fraVisibility.Controls.Add(Me.txtMinElevation)
		Me.fraVisibility.Controls.Add(Me.lblMinElevationUnit)
		Me.fraVisibility.Controls.Add(Me.lblMaxElevation)
		Me.fraVisibility.Controls.Add(Me.txtMaxElevation)
		Me.fraVisibility.Controls.Add(Me.lblMaxElevationUnit)
		Me.fraVisibility.Controls.Add(Me.lblMaxRange)
		Me.fraVisibility.Controls.Add(Me.txtMaxRange)
		Me.fraVisibility.Controls.Add(Me.lblMaxRangeUnit)
		Me.fraVisibility.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraVisibility.ForeColor = System.Drawing.Color.Brown
		Me.fraVisibility.Location = New System.Drawing.Point(12, 170)
		Me.fraVisibility.Name = "fraVisibility"
		Me.fraVisibility.Size = New System.Drawing.Size(331, 112)
		Me.fraVisibility.TabIndex = 2
		Me.fraVisibility.TabStop = False
		Me.fraVisibility.Text = "Visibility"
		'
		'lblMinElevation
		'
		Me.lblMinElevation.AutoSize = True
		Me.lblMinElevation.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMinElevation.ForeColor = System.Drawing.Color.Black
		Me.lblMinElevation.Location = New System.Drawing.Point(13, 29)
		Me.lblMinElevation.Name = "lblMinElevation"
		Me.lblMinElevation.Size = New System.Drawing.Size(121, 16)
		Me.lblMinElevation.TabIndex = 3
		Me.lblMinElevation.Text = "Minimum elevation"
		'
		'txtMinElevation
		'
		Me.txtMinElevation.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMinElevation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMinElevation.Location = New System.Drawing.Point(150, 26)
		Me.txtMinElevation.Name = "txtMinElevation"
		Me.txtMinElevation.Size = New System.Drawing.Size(110, 23)
		Me.txtMinElevation.TabIndex = 0
		'
		'lblMinElevationUnit
		'
		Me.lblMinElevationUnit.AutoSize = True
		Me.lblMinElevationUnit.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMinElevationUnit.ForeColor = System.Drawing.Color.Black
		Me.lblMinElevationUnit.Location = New System.Drawing.Point(266, 29)
		Me.lblMinElevationUnit.Name = "lblMinElevationUnit"
		Me.lblMinElevationUnit.Size = New System.Drawing.Size(30, 16)
		Me.lblMinElevationUnit.TabIndex = 4
		Me.lblMinElevationUnit.Text = "deg"
		'
		'lblMaxElevation
		'
		Me.lblMaxElevation.AutoSize = True
		Me.lblMaxElevation.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMaxElevation.ForeColor = System.Drawing.Color.Black
		Me.lblMaxElevation.Location = New System.Drawing.Point(13, 56)
		Me.lblMaxElevation.Name = "lblMaxElevation"
		Me.lblMaxElevation.Size = New System.Drawing.Size(125, 16)
		Me.lblMaxElevation.TabIndex = 5
		Me.lblMaxElevation.Text = "Maximum elevation"
		'
		'txtMaxElevation
		'
		Me.txtMaxElevation.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMaxElevation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMaxElevation.Location = New System.Drawing.Point(150, 53)
		Me.txtMaxElevation.Name = "txtMaxElevation"
		Me.txtMaxElevation.Size = New System.Drawing.Size(110, 23)
		Me.txtMaxElevation.TabIndex = 1
		'
		'lblMaxElevationUnit
		'
		Me.lblMaxElevationUnit.AutoSize = True
		Me.lblMaxElevationUnit.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMaxElevationUnit.ForeColor = System.Drawing.Color.Black
		Me.lblMaxElevationUnit.Location = New System.Drawing.Point(266, 56)
		Me.lblMaxElevationUnit.Name = "lblMaxElevationUnit"
		Me.lblMaxElevationUnit.Size = New System.Drawing.Size(30, 16)
		Me.lblMaxElevationUnit.TabIndex = 6
		Me.lblMaxElevationUnit.Text = "deg"
		'
		'lblMaxRange
		'
		Me.lblMaxRange.AutoSize = True
		Me.lblMaxRange.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMaxRange.ForeColor = System.Drawing.Color.Black
		Me.lblMaxRange.Location = New System.Drawing.Point(13, 83)
		Me.lblMaxRange.Name = "lblMaxRange"
		Me.lblMaxRange.Size = New System.Drawing.Size(107, 16)
		Me.lblMaxRange.TabIndex = 7
		Me.lblMaxRange.Text = "Maximum range"
		'
		'txtMaxRange
		'
		Me.txtMaxRange.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMaxRange.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMaxRange.Location = New System.Drawing.Point(150, 80)
		Me.txtMaxRange.Name = "txtMaxRange"
		Me.txtMaxRange.Size = New System.Drawing.Size(110, 23)
		Me.txtMaxRange.TabIndex = 2
		'
		'lblMaxRangeUnit
		'
		Me.lblMaxRangeUnit.AutoSize = True
		Me.lblMaxRangeUnit.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMaxRangeUnit.ForeColor = System.Drawing.Color.Black
		Me.lblMaxRangeUnit.Location = New System.Drawing.Point(266, 83)
		Me.lblMaxRangeUnit.Name = "lblMaxRangeUnit"
		Me.lblMaxRangeUnit.Size = New System.Drawing.Size(25, 16)
		Me.lblMaxRangeUnit.TabIndex = 8
		Me.lblMaxRangeUnit.Text = "km"
		'
		'fraGraphics
		'
		Me.fraGraphics.BackColor = System.Drawing.SystemColors.Control
		Me.fraGraphics.Controls.Add(Me.btnColorSta)
		Me.fraGraphics.Controls.Add(Me.previewColorSta)
		Me.fraGraphics.Controls.Add(Me.chkPlot)
		Me.fraGraphics.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraGraphics.ForeColor = System.Drawing.Color.Brown
		Me.fraGraphics.Location = New System.Drawing.Point(12, 288)
		Me.fraGraphics.Name = "fraGraphics"
		Me.fraGraphics.Size = New System.Drawing.Size(331, 58)
		Me.fraGraphics.TabIndex = 3
		Me.fraGraphics.TabStop = False
		Me.fraGraphics.Text = "Graphics"
		'
		'btnColorSta
		'
		Me.btnColorSta.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnColorSta.ForeColor = System.Drawing.Color.Black
		Me.btnColorSta.Location = New System.Drawing.Point(13, 24)
		Me.btnColorSta.Name = "btnColorSta"
		Me.btnColorSta.Size = New System.Drawing.Size(75, 23)
		Me.btnColorSta.TabIndex = 0
		Me.btnColorSta.Text = "Color"
		Me.btnColorSta.UseVisualStyleBackColor = True
		'
		'previewColorSta
		'
		Me.previewColorSta.BackColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.previewColorSta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.previewColorSta.Location = New System.Drawing.Point(98, 25)
		Me.previewColorSta.Name = "previewColorSta"
		Me.previewColorSta.Size = New System.Drawing.Size(24, 22)
		Me.previewColorSta.TabIndex = 1
		Me.previewColorSta.TabStop = False
		'
		'chkPlot
		'
		Me.chkPlot.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPlot.ForeColor = System.Drawing.Color.Black
		Me.chkPlot.Location = New System.Drawing.Point(150, 25)
		Me.chkPlot.Name = "chkPlot"
		Me.chkPlot.Size = New System.Drawing.Size(150, 22)
		Me.chkPlot.TabIndex = 2
		Me.chkPlot.Text = "Plot in 3D view"
		Me.chkPlot.UseVisualStyleBackColor = False
		'
		'colorSta
		'
		Me.colorSta.Color = System.Drawing.Color.White
		'
		'frmStation
		'
		Me.AcceptButton = Me.cmdOk
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(355, 395)
		Me.Controls.Add(Me.lblName)
		Me.Controls.Add(Me.txtName)
		Me.Controls.Add(Me.fraPosition)
		Me.Controls.Add(Me.fraVisibility)
		Me.Controls.Add(Me.fraGraphics)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.cmdCancel)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmStation"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Ground station"
		Me.fraPosition.ResumeLayout(False)
		Me.fraPosition.PerformLayout()
		Me.fraVisibility.ResumeLayout(False)
		Me.fraVisibility.PerformLayout()
		Me.fraGraphics.ResumeLayout(False)
		CType(Me.previewColorSta, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
