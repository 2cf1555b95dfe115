Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAccessories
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
	Public WithEvents fraAccessories As System.Windows.Forms.GroupBox
	Public WithEvents lblModels As System.Windows.Forms.Label
	Public WithEvents cmbModels As System.Windows.Forms.ComboBox
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents lblAccessories As System.Windows.Forms.Label
	Public WithEvents lstAccessories As System.Windows.Forms.ListBox
	Public WithEvents cmdMount As System.Windows.Forms.Button
	Public WithEvents cmdRemove As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdOk = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.fraAccessories = New System.Windows.Forms.GroupBox
		Me.lblModels = New System.Windows.Forms.Label
		Me.cmbModels = New System.Windows.Forms.ComboBox
		Me.cmdAdd = New System.Windows.Forms.Button
		Me.lblAccessories = New System.Windows.Forms.Label
		Me.lstAccessories = New System.Windows.Forms.ListBox
		Me.cmdMount = New System.Windows.Forms.Button
		Me.cmdRemove = New System.Windows.Forms.Button
		Me.fraAccessories.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdOk
		'
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(187, 262)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(69, 31)
		Me.cmdOk.TabIndex = 1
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
		Me.cmdCancel.Location = New System.Drawing.Point(265, 262)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(75, 31)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'fraAccessories
		'
		Me.fraAccessories.BackColor = System.Drawing.SystemColors.Control
		Me.fraAccessories.Controls.Add(Me.lblModels)
		Me.fraAccessories.Controls.Add(Me.cmbModels)
		Me.fraAccessories.Controls.Add(Me.cmdAdd)
		Me.fraAccessories.Controls.Add(Me.lblAccessories)
		Me.fraAccessories.Controls.Add(Me.lstAccessories)
		Me.fraAccessories.Controls.Add(Me.cmdMount)
		Me.fraAccessories.Controls.Add(Me.cmdRemove)
		Me.fraAccessories.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraAccessories.ForeColor = System.Drawing.Color.Brown
		Me.fraAccessories.Location = New System.Drawing.Point(12, 12)
		Me.fraAccessories.Name = "fraAccessories"
		Me.fraAccessories.Size = New System.Drawing.Size(328, 240)
		Me.fraAccessories.TabIndex = 0
		Me.fraAccessories.TabStop = False
		Me.fraAccessories.Text = "Accessories of the satellite"
		'
		'lblModels
		'
		Me.lblModels.AutoSize = True
		Me.lblModels.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblModels.ForeColor = System.Drawing.Color.Black
		Me.lblModels.Location = New System.Drawing.Point(13, 28)
		Me.lblModels.Name = "lblModels"
		Me.lblModels.Size = New System.Drawing.Size(45, 16)
		Me.lblModels.TabIndex = 5
		Me.lblModels.Text = "Model"
		'
		'cmbModels
		'
		Me.cmbModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbModels.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbModels.ForeColor = System.Drawing.Color.Black
		Me.cmbModels.Location = New System.Drawing.Point(13, 47)
		Me.cmbModels.Name = "cmbModels"
		Me.cmbModels.Size = New System.Drawing.Size(196, 24)
		Me.cmbModels.TabIndex = 0
		'
		'cmdAdd
		'
		Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAdd.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAdd.ForeColor = System.Drawing.Color.Black
		Me.cmdAdd.Location = New System.Drawing.Point(215, 46)
		Me.cmdAdd.Name = "cmdAdd"
		Me.cmdAdd.Size = New System.Drawing.Size(100, 26)
		Me.cmdAdd.TabIndex = 1
		Me.cmdAdd.Text = "Add"
		Me.ToolTip1.SetToolTip(Me.cmdAdd, "Mounts the model on the first free mount point of the satellite")
		Me.cmdAdd.UseVisualStyleBackColor = False
		'
		'lblAccessories
		'
		Me.lblAccessories.AutoSize = True
		Me.lblAccessories.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAccessories.ForeColor = System.Drawing.Color.Black
		Me.lblAccessories.Location = New System.Drawing.Point(13, 82)
		Me.lblAccessories.Name = "lblAccessories"
		Me.lblAccessories.Size = New System.Drawing.Size(83, 16)
		Me.lblAccessories.TabIndex = 6
		Me.lblAccessories.Text = "Accessories"
		'
		'lstAccessories
		'
		Me.lstAccessories.BackColor = System.Drawing.SystemColors.Window
		Me.lstAccessories.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstAccessories.ForeColor = System.Drawing.Color.Black
		Me.lstAccessories.IntegralHeight = False
		Me.lstAccessories.ItemHeight = 16
		Me.lstAccessories.Location = New System.Drawing.Point(13, 101)
		Me.lstAccessories.Name = "lstAccessories"
		Me.lstAccessories.Size = New System.Drawing.Size(196, 126)
		Me.lstAccessories.TabIndex = 2
		'
		'cmdMount
		'
		Me.cmdMount.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMount.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdMount.ForeColor = System.Drawing.Color.Black
		Me.cmdMount.Location = New System.Drawing.Point(215, 101)
		Me.cmdMount.Name = "cmdMount"
		Me.cmdMount.Size = New System.Drawing.Size(100, 26)
		Me.cmdMount.TabIndex = 3
		Me.cmdMount.Text = "Mount..."
		Me.ToolTip1.SetToolTip(Me.cmdMount, "Moves and aims the selected accessory")
		Me.cmdMount.UseVisualStyleBackColor = False
		'
		'cmdRemove
		'
		Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRemove.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRemove.ForeColor = System.Drawing.Color.Black
		Me.cmdRemove.Location = New System.Drawing.Point(215, 133)
		Me.cmdRemove.Name = "cmdRemove"
		Me.cmdRemove.Size = New System.Drawing.Size(100, 26)
		Me.cmdRemove.TabIndex = 4
		Me.cmdRemove.Text = "Remove"
		Me.cmdRemove.UseVisualStyleBackColor = False
		'
		'frmAccessories
		'
		Me.AcceptButton = Me.cmdOk
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(352, 303)
		Me.Controls.Add(Me.fraAccessories)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.cmdCancel)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAccessories"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Accessories"
		Me.fraAccessories.ResumeLayout(False)
		Me.fraAccessories.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
