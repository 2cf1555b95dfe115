<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManeuver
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
	Public WithEvents txtTotal As System.Windows.Forms.TextBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents cmdRemove_Maneuver As System.Windows.Forms.Button
	Public WithEvents cmdNew_Maneuver As System.Windows.Forms.Button
	Public WithEvents lblUnits As System.Windows.Forms.Label
	Public WithEvents lblTotal As System.Windows.Forms.Label
	Public WithEvents lblManeuvers As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManeuver))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.txtTotal = New System.Windows.Forms.TextBox
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOk = New System.Windows.Forms.Button
		Me.cmdRemove_Maneuver = New System.Windows.Forms.Button
		Me.cmdNew_Maneuver = New System.Windows.Forms.Button
		Me.lblUnits = New System.Windows.Forms.Label
		Me.lblTotal = New System.Windows.Forms.Label
		Me.lblManeuvers = New System.Windows.Forms.Label
		Me.DataManeuver = New System.Windows.Forms.DataGridView
		Me.Index = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.DateTime = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Radial = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.AlongTrack = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.CrossTrack = New System.Windows.Forms.DataGridViewTextBoxColumn
		CType(Me.DataManeuver, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ToolTip1
		'
		'
		'txtTotal
		'
		Me.txtTotal.AcceptsReturn = True
		Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
		Me.txtTotal.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTotal.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTotal.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTotal.Location = New System.Drawing.Point(326, 207)
		Me.txtTotal.MaxLength = 0
		Me.txtTotal.Name = "txtTotal"
		Me.txtTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTotal.Size = New System.Drawing.Size(73, 23)
		Me.txtTotal.TabIndex = 7
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(365, 240)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(55, 29)
		Me.cmdCancel.TabIndex = 5
		Me.cmdCancel.Text = "&Quit"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdOk
		'
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(292, 240)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(64, 29)
		Me.cmdOk.TabIndex = 0
		Me.cmdOk.Text = "&Ok"
		Me.cmdOk.UseVisualStyleBackColor = False
		'
		'cmdRemove_Maneuver
		'
		Me.cmdRemove_Maneuver.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRemove_Maneuver.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRemove_Maneuver.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRemove_Maneuver.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRemove_Maneuver.Location = New System.Drawing.Point(12, 101)
		Me.cmdRemove_Maneuver.Name = "cmdRemove_Maneuver"
		Me.cmdRemove_Maneuver.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRemove_Maneuver.Size = New System.Drawing.Size(110, 50)
		Me.cmdRemove_Maneuver.TabIndex = 3
		Me.cmdRemove_Maneuver.Text = "Remove Maneuver"
		Me.cmdRemove_Maneuver.UseVisualStyleBackColor = False
		'
		'cmdNew_Maneuver
		'
		Me.cmdNew_Maneuver.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNew_Maneuver.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNew_Maneuver.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdNew_Maneuver.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNew_Maneuver.Location = New System.Drawing.Point(12, 45)
		Me.cmdNew_Maneuver.Name = "cmdNew_Maneuver"
		Me.cmdNew_Maneuver.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNew_Maneuver.Size = New System.Drawing.Size(110, 50)
		Me.cmdNew_Maneuver.TabIndex = 2
		Me.cmdNew_Maneuver.Text = "Create New Maneuver"
		Me.cmdNew_Maneuver.UseVisualStyleBackColor = False
		'
		'lblUnits
		'
		Me.lblUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUnits.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblUnits.Location = New System.Drawing.Point(405, 210)
		Me.lblUnits.Name = "lblUnits"
		Me.lblUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUnits.Size = New System.Drawing.Size(74, 19)
		Me.lblUnits.TabIndex = 8
		Me.lblUnits.Text = "km/s"
		'
		'lblTotal
		'
		Me.lblTotal.BackColor = System.Drawing.SystemColors.Control
		Me.lblTotal.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotal.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTotal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTotal.Location = New System.Drawing.Point(232, 212)
		Me.lblTotal.Name = "lblTotal"
		Me.lblTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotal.Size = New System.Drawing.Size(99, 18)
		Me.lblTotal.TabIndex = 6
		Me.lblTotal.Text = "Total DeltaV "
		'
		'lblManeuvers
		'
		Me.lblManeuvers.BackColor = System.Drawing.SystemColors.Control
		Me.lblManeuvers.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblManeuvers.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblManeuvers.Location = New System.Drawing.Point(98, 16)
		Me.lblManeuvers.Name = "lblManeuvers"
		Me.lblManeuvers.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblManeuvers.Size = New System.Drawing.Size(313, 17)
		Me.lblManeuvers.TabIndex = 1
		'
		'DataManeuver
		'
		Me.DataManeuver.AllowUserToAddRows = False
		Me.DataManeuver.AllowUserToDeleteRows = False
		Me.DataManeuver.AllowUserToResizeColumns = False
		Me.DataManeuver.AllowUserToResizeRows = False
		DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DataManeuver.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.DataManeuver.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
		Me.DataManeuver.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.DataManeuver.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Index, Me.DateTime, Me.Radial, Me.AlongTrack, Me.CrossTrack})
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataManeuver.DefaultCellStyle = DataGridViewCellStyle3
		Me.DataManeuver.Location = New System.Drawing.Point(137, 16)
		Me.DataManeuver.Name = "DataManeuver"
		Me.DataManeuver.ReadOnly = True
		Me.DataManeuver.RowHeadersVisible = False
		Me.DataManeuver.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.DataManeuver.Size = New System.Drawing.Size(454, 182)
		Me.DataManeuver.TabIndex = 9
		'
		'Index
		'
		Me.Index.HeaderText = ""
		Me.Index.Name = "Index"
		Me.Index.ReadOnly = True
		Me.Index.Width = 30
		'
		'DateTime
		'
		Me.DateTime.HeaderText = "Date - Time"
		Me.DateTime.Name = "DateTime"
		Me.DateTime.ReadOnly = True
		Me.DateTime.Width = 120
		'
		'Radial
		'
		Me.Radial.HeaderText = "Radial"
		Me.Radial.Name = "Radial"
		Me.Radial.ReadOnly = True
		'
		'AlongTrack
		'
		Me.AlongTrack.HeaderText = "Along Track"
		Me.AlongTrack.Name = "AlongTrack"
		Me.AlongTrack.ReadOnly = True
		'
		'CrossTrack
		'
		Me.CrossTrack.HeaderText = "Cross Track"
		Me.CrossTrack.Name = "CrossTrack"
		Me.CrossTrack.ReadOnly = True
		'
		'frmManeuver
		'
		Me.AcceptButton = Me.cmdOk
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(611, 281)
		Me.Controls.Add(Me.DataManeuver)
		Me.Controls.Add(Me.txtTotal)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.cmdRemove_Maneuver)
		Me.Controls.Add(Me.cmdNew_Maneuver)
		Me.Controls.Add(Me.lblUnits)
		Me.Controls.Add(Me.lblTotal)
		Me.Controls.Add(Me.lblManeuvers)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmManeuver"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Maneuver Tool"
		CType(Me.DataManeuver, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents DataManeuver As System.Windows.Forms.DataGridView
	Friend WithEvents Index As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DateTime As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Radial As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents AlongTrack As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents CrossTrack As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region 
End Class
