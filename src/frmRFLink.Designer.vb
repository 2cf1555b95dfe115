<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRFLink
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
	Public WithEvents txtName As System.Windows.Forms.TextBox
	Public WithEvents optLinkType_ISL As System.Windows.Forms.RadioButton
	Public WithEvents optLinkType_UL As System.Windows.Forms.RadioButton
	Public WithEvents optLinkType_DL As System.Windows.Forms.RadioButton
	Public WithEvents fraLinkType As System.Windows.Forms.GroupBox
	Public WithEvents cmdNext As System.Windows.Forms.Button
	Public WithEvents lblLinkName As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRFLink))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtName = New System.Windows.Forms.TextBox
        Me.fraLinkType = New System.Windows.Forms.GroupBox
        Me.optLinkType_ISL = New System.Windows.Forms.RadioButton
        Me.optLinkType_UL = New System.Windows.Forms.RadioButton
        Me.optLinkType_DL = New System.Windows.Forms.RadioButton
        Me.cmdNext = New System.Windows.Forms.Button
        Me.lblLinkName = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.fraLinkType.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(73, 16)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(173, 27)
        Me.txtName.TabIndex = 0
        Me.txtName.Text = "strLinkName"
        '
        'fraLinkType
        '
        Me.fraLinkType.BackColor = System.Drawing.SystemColors.Control
        Me.fraLinkType.Controls.Add(Me.optLinkType_ISL)
        Me.fraLinkType.Controls.Add(Me.optLinkType_UL)
        Me.fraLinkType.Controls.Add(Me.optLinkType_DL)
        Me.fraLinkType.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLinkType.ForeColor = System.Drawing.Color.Brown
        Me.fraLinkType.Location = New System.Drawing.Point(15, 57)
        Me.fraLinkType.Name = "fraLinkType"
        Me.fraLinkType.Padding = New System.Windows.Forms.Padding(0)
        Me.fraLinkType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLinkType.Size = New System.Drawing.Size(231, 129)
        Me.fraLinkType.TabIndex = 4
        Me.fraLinkType.TabStop = False
        Me.fraLinkType.Text = "Link Type"
        '
        'optLinkType_ISL
        '
        Me.optLinkType_ISL.BackColor = System.Drawing.SystemColors.Control
        Me.optLinkType_ISL.Cursor = System.Windows.Forms.Cursors.Default
        Me.optLinkType_ISL.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLinkType_ISL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optLinkType_ISL.Location = New System.Drawing.Point(28, 90)
        Me.optLinkType_ISL.Name = "optLinkType_ISL"
        Me.optLinkType_ISL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optLinkType_ISL.Size = New System.Drawing.Size(180, 26)
        Me.optLinkType_ISL.TabIndex = 7
        Me.optLinkType_ISL.TabStop = True
        Me.optLinkType_ISL.Text = "Intersatellite Link"
        Me.optLinkType_ISL.UseVisualStyleBackColor = False
        '
        'optLinkType_UL
        '
        Me.optLinkType_UL.BackColor = System.Drawing.SystemColors.Control
        Me.optLinkType_UL.Checked = True
        Me.optLinkType_UL.Cursor = System.Windows.Forms.Cursors.Default
        Me.optLinkType_UL.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLinkType_UL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optLinkType_UL.Location = New System.Drawing.Point(28, 28)
        Me.optLinkType_UL.Name = "optLinkType_UL"
        Me.optLinkType_UL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optLinkType_UL.Size = New System.Drawing.Size(143, 25)
        Me.optLinkType_UL.TabIndex = 1
        Me.optLinkType_UL.TabStop = True
        Me.optLinkType_UL.Text = "Uplink"
        Me.optLinkType_UL.UseVisualStyleBackColor = False
        '
        'optLinkType_DL
        '
        Me.optLinkType_DL.BackColor = System.Drawing.SystemColors.Control
        Me.optLinkType_DL.Cursor = System.Windows.Forms.Cursors.Default
        Me.optLinkType_DL.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLinkType_DL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optLinkType_DL.Location = New System.Drawing.Point(28, 59)
        Me.optLinkType_DL.Name = "optLinkType_DL"
        Me.optLinkType_DL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optLinkType_DL.Size = New System.Drawing.Size(153, 25)
        Me.optLinkType_DL.TabIndex = 5
        Me.optLinkType_DL.TabStop = True
        Me.optLinkType_DL.Text = "Downlink"
        Me.optLinkType_DL.UseVisualStyleBackColor = False
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNext.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNext.Location = New System.Drawing.Point(43, 198)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNext.Size = New System.Drawing.Size(85, 26)
        Me.cmdNext.TabIndex = 2
        Me.cmdNext.Text = "Next"
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'lblLinkName
        '
        Me.lblLinkName.AutoSize = True
        Me.lblLinkName.BackColor = System.Drawing.SystemColors.Control
        Me.lblLinkName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLinkName.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinkName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLinkName.Location = New System.Drawing.Point(12, 19)
        Me.lblLinkName.Name = "lblLinkName"
        Me.lblLinkName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLinkName.Size = New System.Drawing.Size(55, 18)
        Me.lblLinkName.TabIndex = 6
        Me.lblLinkName.Text = "Name"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(134, 198)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(85, 26)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'frmRFLink
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(263, 236)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.fraLinkType)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblLinkName)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRFLink"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Link"
        Me.fraLinkType.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents btnCancel As System.Windows.Forms.Button
#End Region 
End Class
