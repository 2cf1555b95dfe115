Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmModifyConstellation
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
	Public WithEvents txtConsName As System.Windows.Forms.TextBox
	Public WithEvents chkColorByPlane As System.Windows.Forms.CheckBox
	Public WithEvents chkShowFootprint As System.Windows.Forms.CheckBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents fraConsTop As System.Windows.Forms.GroupBox
	Public WithEvents lstSat As System.Windows.Forms.ListBox
	Public WithEvents lstCons As System.Windows.Forms.ListBox
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents cmdRemove As System.Windows.Forms.Button
	Public WithEvents lblSatellites As System.Windows.Forms.Label
	Public WithEvents lblCons As System.Windows.Forms.Label
	Public WithEvents fraGroup As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModifyConstellation))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkColorByPlane = New System.Windows.Forms.CheckBox
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.fraConsTop = New System.Windows.Forms.GroupBox
        Me.previewColorCons = New System.Windows.Forms.PictureBox
        Me.btnColorCons = New System.Windows.Forms.Button
        Me.txtConsName = New System.Windows.Forms.TextBox
        Me.chkShowFootprint = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.fraGroup = New System.Windows.Forms.GroupBox
        Me.lstSat = New System.Windows.Forms.ListBox
        Me.lstCons = New System.Windows.Forms.ListBox
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdRemove = New System.Windows.Forms.Button
        Me.lblSatellites = New System.Windows.Forms.Label
        Me.lblCons = New System.Windows.Forms.Label
        Me.colorCons = New System.Windows.Forms.ColorDialog
        Me.fraConsTop.SuspendLayout()
        CType(Me.previewColorCons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkColorByPlane
        '
        Me.chkColorByPlane.BackColor = System.Drawing.SystemColors.Control
        Me.chkColorByPlane.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkColorByPlane.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkColorByPlane.ForeColor = System.Drawing.Color.Black
        Me.chkColorByPlane.Location = New System.Drawing.Point(13, 28)
        Me.chkColorByPlane.Name = "chkColorByPlane"
        Me.chkColorByPlane.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkColorByPlane.Size = New System.Drawing.Size(129, 22)
        Me.chkColorByPlane.TabIndex = 9
        Me.chkColorByPlane.Text = "Color by plane"
        Me.ToolTip1.SetToolTip(Me.chkColorByPlane, "If ON, all of the satellites within a single plane of the constellation display i" & _
                "n the same color")
        Me.chkColorByPlane.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(187, 357)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(69, 31)
        Me.cmdOk.TabIndex = 13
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
        Me.cmdCancel.Location = New System.Drawing.Point(269, 357)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(75, 31)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'fraConsTop
        '
        Me.fraConsTop.BackColor = System.Drawing.SystemColors.Control
        Me.fraConsTop.Controls.Add(Me.previewColorCons)
        Me.fraConsTop.Controls.Add(Me.btnColorCons)
        Me.fraConsTop.Controls.Add(Me.chkColorByPlane)
        Me.fraConsTop.Controls.Add(Me.chkShowFootprint)
        Me.fraConsTop.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraConsTop.ForeColor = System.Drawing.Color.Brown
        Me.fraConsTop.Location = New System.Drawing.Point(12, 272)
        Me.fraConsTop.Name = "fraConsTop"
        Me.fraConsTop.Padding = New System.Windows.Forms.Padding(0)
        Me.fraConsTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraConsTop.Size = New System.Drawing.Size(498, 71)
        Me.fraConsTop.TabIndex = 7
        Me.fraConsTop.TabStop = False
        Me.fraConsTop.Text = "Graphics"
        '
        'previewColorCons
        '
        Me.previewColorCons.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.previewColorCons.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.previewColorCons.Location = New System.Drawing.Point(243, 28)
        Me.previewColorCons.Name = "previewColorCons"
        Me.previewColorCons.Size = New System.Drawing.Size(24, 22)
        Me.previewColorCons.TabIndex = 13
        Me.previewColorCons.TabStop = False
        '
        'btnColorCons
        '
        Me.btnColorCons.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnColorCons.ForeColor = System.Drawing.Color.Black
        Me.btnColorCons.Location = New System.Drawing.Point(158, 27)
        Me.btnColorCons.Name = "btnColorCons"
        Me.btnColorCons.Size = New System.Drawing.Size(75, 23)
        Me.btnColorCons.TabIndex = 12
        Me.btnColorCons.Text = "Color"
        Me.btnColorCons.UseVisualStyleBackColor = True
        '
        'txtConsName
        '
        Me.txtConsName.AcceptsReturn = True
        Me.txtConsName.BackColor = System.Drawing.SystemColors.Window
        Me.txtConsName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConsName.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConsName.Location = New System.Drawing.Point(96, 15)
        Me.txtConsName.MaxLength = 0
        Me.txtConsName.Name = "txtConsName"
        Me.txtConsName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConsName.Size = New System.Drawing.Size(194, 26)
        Me.txtConsName.TabIndex = 10
        '
        'chkShowFootprint
        '
        Me.chkShowFootprint.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowFootprint.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowFootprint.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowFootprint.ForeColor = System.Drawing.Color.Black
        Me.chkShowFootprint.Location = New System.Drawing.Point(338, 29)
        Me.chkShowFootprint.Name = "chkShowFootprint"
        Me.chkShowFootprint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowFootprint.Size = New System.Drawing.Size(126, 21)
        Me.chkShowFootprint.TabIndex = 8
        Me.chkShowFootprint.Text = "Show footprint"
        Me.chkShowFootprint.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(35, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(52, 18)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Name"
        '
        'fraGroup
        '
        Me.fraGroup.BackColor = System.Drawing.SystemColors.Control
        Me.fraGroup.Controls.Add(Me.lstSat)
        Me.fraGroup.Controls.Add(Me.lstCons)
        Me.fraGroup.Controls.Add(Me.cmdAdd)
        Me.fraGroup.Controls.Add(Me.cmdRemove)
        Me.fraGroup.Controls.Add(Me.lblSatellites)
        Me.fraGroup.Controls.Add(Me.lblCons)
        Me.fraGroup.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGroup.ForeColor = System.Drawing.Color.Brown
        Me.fraGroup.Location = New System.Drawing.Point(12, 59)
        Me.fraGroup.Name = "fraGroup"
        Me.fraGroup.Padding = New System.Windows.Forms.Padding(0)
        Me.fraGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraGroup.Size = New System.Drawing.Size(498, 207)
        Me.fraGroup.TabIndex = 0
        Me.fraGroup.TabStop = False
        Me.fraGroup.Text = "Add or remove satellites from the constellation"
        '
        'lstSat
        '
        Me.lstSat.BackColor = System.Drawing.SystemColors.Window
        Me.lstSat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSat.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSat.ForeColor = System.Drawing.Color.Black
        Me.lstSat.ItemHeight = 16
        Me.lstSat.Location = New System.Drawing.Point(13, 45)
        Me.lstSat.Name = "lstSat"
        Me.lstSat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSat.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstSat.Size = New System.Drawing.Size(180, 148)
        Me.lstSat.Sorted = True
        Me.lstSat.TabIndex = 4
        '
        'lstCons
        '
        Me.lstCons.BackColor = System.Drawing.SystemColors.Window
        Me.lstCons.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCons.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCons.ForeColor = System.Drawing.Color.Black
        Me.lstCons.ItemHeight = 16
        Me.lstCons.Location = New System.Drawing.Point(303, 45)
        Me.lstCons.Name = "lstCons"
        Me.lstCons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCons.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCons.Size = New System.Drawing.Size(180, 148)
        Me.lstCons.Sorted = True
        Me.lstCons.TabIndex = 3
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.Color.Black
        Me.cmdAdd.Location = New System.Drawing.Point(198, 57)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(99, 26)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.Text = "Add >>"
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.Color.Black
        Me.cmdRemove.Location = New System.Drawing.Point(197, 89)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove.Size = New System.Drawing.Size(100, 28)
        Me.cmdRemove.TabIndex = 1
        Me.cmdRemove.Text = "<< Remove"
        Me.cmdRemove.UseVisualStyleBackColor = False
        '
        'lblSatellites
        '
        Me.lblSatellites.AutoSize = True
        Me.lblSatellites.BackColor = System.Drawing.SystemColors.Control
        Me.lblSatellites.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSatellites.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSatellites.ForeColor = System.Drawing.Color.Black
        Me.lblSatellites.Location = New System.Drawing.Point(10, 26)
        Me.lblSatellites.Name = "lblSatellites"
        Me.lblSatellites.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSatellites.Size = New System.Drawing.Size(69, 16)
        Me.lblSatellites.TabIndex = 6
        Me.lblSatellites.Text = "Satellites"
        '
        'lblCons
        '
        Me.lblCons.AutoSize = True
        Me.lblCons.BackColor = System.Drawing.SystemColors.Control
        Me.lblCons.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCons.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCons.ForeColor = System.Drawing.Color.Black
        Me.lblCons.Location = New System.Drawing.Point(240, 32)
        Me.lblCons.Name = "lblCons"
        Me.lblCons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCons.Size = New System.Drawing.Size(0, 16)
        Me.lblCons.TabIndex = 5
        '
        'colorCons
        '
        Me.colorCons.Color = System.Drawing.Color.White
        '
        'frmModifyConstellation
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(518, 396)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtConsName)
        Me.Controls.Add(Me.fraConsTop)
        Me.Controls.Add(Me.fraGroup)
        Me.Controls.Add(Me.Label4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModifyConstellation"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modify constellation"
        Me.fraConsTop.ResumeLayout(False)
        CType(Me.previewColorCons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraGroup.ResumeLayout(False)
        Me.fraGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents previewColorCons As System.Windows.Forms.PictureBox
    Friend WithEvents btnColorCons As System.Windows.Forms.Button
    Friend WithEvents colorCons As System.Windows.Forms.ColorDialog
	
#End Region 
End Class
