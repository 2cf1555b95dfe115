<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDateConversion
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
	Public WithEvents txtMJD As System.Windows.Forms.TextBox
	Public WithEvents txtNORADEpoch As System.Windows.Forms.TextBox
	Public WithEvents txtCNESJD As System.Windows.Forms.TextBox
	Public WithEvents txtJD As System.Windows.Forms.TextBox
	Public WithEvents cmdConv As System.Windows.Forms.Button
	Public WithEvents txtDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents txtTime As System.Windows.Forms.MaskedTextBox
	Public WithEvents lblCalendar As System.Windows.Forms.Label
    Public WithEvents lblMJD As System.Windows.Forms.Label
    Public WithEvents lblInstructions As System.Windows.Forms.Label
    Public WithEvents _lblNoradEpoch_2 As System.Windows.Forms.Label
    Public WithEvents _lblCNESJD_1 As System.Windows.Forms.Label
    Public WithEvents _lblJD_0 As System.Windows.Forms.Label
    Public WithEvents _lblUTCTime_12 As System.Windows.Forms.Label
    Public WithEvents _lblUTCDate_6 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDateConversion))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtMJD = New System.Windows.Forms.TextBox
        Me.txtNORADEpoch = New System.Windows.Forms.TextBox
        Me.txtCNESJD = New System.Windows.Forms.TextBox
        Me.txtJD = New System.Windows.Forms.TextBox
        Me.cmdConv = New System.Windows.Forms.Button
        Me.txtDate = New System.Windows.Forms.MaskedTextBox
        Me.txtTime = New System.Windows.Forms.MaskedTextBox
        Me.lblCalendar = New System.Windows.Forms.Label
        Me.lblMJD = New System.Windows.Forms.Label
        Me.lblInstructions = New System.Windows.Forms.Label
        Me._lblNoradEpoch_2 = New System.Windows.Forms.Label
        Me._lblCNESJD_1 = New System.Windows.Forms.Label
        Me._lblJD_0 = New System.Windows.Forms.Label
        Me._lblUTCTime_12 = New System.Windows.Forms.Label
        Me._lblUTCDate_6 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtMJD
        '
        Me.txtMJD.AcceptsReturn = True
        Me.txtMJD.BackColor = System.Drawing.SystemColors.Window
        Me.txtMJD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMJD.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMJD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMJD.Location = New System.Drawing.Point(193, 186)
        Me.txtMJD.MaxLength = 0
        Me.txtMJD.Name = "txtMJD"
        Me.txtMJD.ReadOnly = True
        Me.txtMJD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMJD.Size = New System.Drawing.Size(122, 23)
        Me.txtMJD.TabIndex = 14
        Me.txtMJD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNORADEpoch
        '
        Me.txtNORADEpoch.AcceptsReturn = True
        Me.txtNORADEpoch.BackColor = System.Drawing.SystemColors.Window
        Me.txtNORADEpoch.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNORADEpoch.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNORADEpoch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNORADEpoch.Location = New System.Drawing.Point(29, 254)
        Me.txtNORADEpoch.MaxLength = 0
        Me.txtNORADEpoch.Name = "txtNORADEpoch"
        Me.txtNORADEpoch.ReadOnly = True
        Me.txtNORADEpoch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNORADEpoch.Size = New System.Drawing.Size(122, 23)
        Me.txtNORADEpoch.TabIndex = 8
        Me.txtNORADEpoch.TabStop = False
        Me.txtNORADEpoch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCNESJD
        '
        Me.txtCNESJD.AcceptsReturn = True
        Me.txtCNESJD.BackColor = System.Drawing.SystemColors.Window
        Me.txtCNESJD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCNESJD.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCNESJD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCNESJD.Location = New System.Drawing.Point(193, 131)
        Me.txtCNESJD.MaxLength = 0
        Me.txtCNESJD.Name = "txtCNESJD"
        Me.txtCNESJD.ReadOnly = True
        Me.txtCNESJD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCNESJD.Size = New System.Drawing.Size(122, 23)
        Me.txtCNESJD.TabIndex = 6
        Me.txtCNESJD.TabStop = False
        Me.txtCNESJD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJD
        '
        Me.txtJD.AcceptsReturn = True
        Me.txtJD.BackColor = System.Drawing.SystemColors.Window
        Me.txtJD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtJD.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtJD.Location = New System.Drawing.Point(29, 153)
        Me.txtJD.MaxLength = 0
        Me.txtJD.Name = "txtJD"
        Me.txtJD.ReadOnly = True
        Me.txtJD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtJD.Size = New System.Drawing.Size(129, 23)
        Me.txtJD.TabIndex = 4
        Me.txtJD.TabStop = False
        Me.txtJD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdConv
        '
        Me.cmdConv.BackColor = System.Drawing.SystemColors.Control
        Me.cmdConv.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdConv.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdConv.Location = New System.Drawing.Point(193, 246)
        Me.cmdConv.Name = "cmdConv"
        Me.cmdConv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdConv.Size = New System.Drawing.Size(113, 31)
        Me.cmdConv.TabIndex = 2
        Me.cmdConv.Text = "Conversion"
        Me.cmdConv.UseVisualStyleBackColor = False
        '
        'txtDate
        '
        Me.txtDate.AllowPromptAsInput = False
        Me.txtDate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Location = New System.Drawing.Point(117, 72)
        Me.txtDate.Mask = "##-##-####"
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(89, 23)
        Me.txtDate.TabIndex = 10
        '
        'txtTime
        '
        Me.txtTime.AllowPromptAsInput = False
        Me.txtTime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTime.Location = New System.Drawing.Point(222, 72)
        Me.txtTime.Mask = "##:##:##"
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(74, 23)
        Me.txtTime.TabIndex = 11
        '
        'lblCalendar
        '
        Me.lblCalendar.AutoSize = True
        Me.lblCalendar.BackColor = System.Drawing.SystemColors.Control
        Me.lblCalendar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCalendar.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalendar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCalendar.Location = New System.Drawing.Point(36, 75)
        Me.lblCalendar.Name = "lblCalendar"
        Me.lblCalendar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCalendar.Size = New System.Drawing.Size(65, 16)
        Me.lblCalendar.TabIndex = 15
        Me.lblCalendar.Text = "Calendar"
        '
        'lblMJD
        '
        Me.lblMJD.AutoSize = True
        Me.lblMJD.BackColor = System.Drawing.SystemColors.Control
        Me.lblMJD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMJD.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMJD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMJD.Location = New System.Drawing.Point(190, 167)
        Me.lblMJD.Name = "lblMJD"
        Me.lblMJD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMJD.Size = New System.Drawing.Size(132, 16)
        Me.lblMJD.TabIndex = 13
        Me.lblMJD.Text = "Modified Julian day"
        '
        'lblInstructions
        '
        Me.lblInstructions.BackColor = System.Drawing.SystemColors.Control
        Me.lblInstructions.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInstructions.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInstructions.Location = New System.Drawing.Point(3, 9)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInstructions.Size = New System.Drawing.Size(350, 33)
        Me.lblInstructions.TabIndex = 12
        Me.lblInstructions.Text = "Enter the date you wish to convert in the corresponding field and click the ""Con" & _
            "version"" button."
        Me.lblInstructions.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblNoradEpoch_2
        '
        Me._lblNoradEpoch_2.AutoSize = True
        Me._lblNoradEpoch_2.BackColor = System.Drawing.Color.Transparent
        Me._lblNoradEpoch_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNoradEpoch_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNoradEpoch_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblNoradEpoch_2.Location = New System.Drawing.Point(28, 235)
        Me._lblNoradEpoch_2.Name = "_lblNoradEpoch_2"
        Me._lblNoradEpoch_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNoradEpoch_2.Size = New System.Drawing.Size(98, 16)
        Me._lblNoradEpoch_2.TabIndex = 9
        Me._lblNoradEpoch_2.Text = "NORAD epoch"
        '
        '_lblCNESJD_1
        '
        Me._lblCNESJD_1.AutoSize = True
        Me._lblCNESJD_1.BackColor = System.Drawing.Color.Transparent
        Me._lblCNESJD_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCNESJD_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCNESJD_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblCNESJD_1.Location = New System.Drawing.Point(190, 112)
        Me._lblCNESJD_1.Name = "_lblCNESJD_1"
        Me._lblCNESJD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCNESJD_1.Size = New System.Drawing.Size(113, 16)
        Me._lblCNESJD_1.TabIndex = 7
        Me._lblCNESJD_1.Text = "CNES Julian day"
        '
        '_lblJD_0
        '
        Me._lblJD_0.AutoSize = True
        Me._lblJD_0.BackColor = System.Drawing.Color.Transparent
        Me._lblJD_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblJD_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblJD_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblJD_0.Location = New System.Drawing.Point(28, 134)
        Me._lblJD_0.Name = "_lblJD_0"
        Me._lblJD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblJD_0.Size = New System.Drawing.Size(73, 16)
        Me._lblJD_0.TabIndex = 5
        Me._lblJD_0.Text = "Julian day"
        '
        '_lblUTCTime_12
        '
        Me._lblUTCTime_12.AutoSize = True
        Me._lblUTCTime_12.BackColor = System.Drawing.Color.Transparent
        Me._lblUTCTime_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUTCTime_12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUTCTime_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblUTCTime_12.Location = New System.Drawing.Point(219, 53)
        Me._lblUTCTime_12.Name = "_lblUTCTime_12"
        Me._lblUTCTime_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUTCTime_12.Size = New System.Drawing.Size(39, 16)
        Me._lblUTCTime_12.TabIndex = 1
        Me._lblUTCTime_12.Text = "Time"
        '
        '_lblUTCDate_6
        '
        Me._lblUTCDate_6.AutoSize = True
        Me._lblUTCDate_6.BackColor = System.Drawing.Color.Transparent
        Me._lblUTCDate_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblUTCDate_6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUTCDate_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblUTCDate_6.Location = New System.Drawing.Point(114, 53)
        Me._lblUTCDate_6.Name = "_lblUTCDate_6"
        Me._lblUTCDate_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblUTCDate_6.Size = New System.Drawing.Size(39, 16)
        Me._lblUTCDate_6.TabIndex = 0
        Me._lblUTCDate_6.Text = "Date"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Black
        Me.PictureBox4.Location = New System.Drawing.Point(173, 108)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(1, 110)
        Me.PictureBox4.TabIndex = 24
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Black
        Me.PictureBox3.Location = New System.Drawing.Point(29, 218)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(290, 1)
        Me.PictureBox3.TabIndex = 23
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.Location = New System.Drawing.Point(29, 108)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(290, 1)
        Me.PictureBox2.TabIndex = 22
        Me.PictureBox2.TabStop = False
        '
        'frmDateConversion
        '
        Me.AcceptButton = Me.cmdConv
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(356, 293)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.txtMJD)
        Me.Controls.Add(Me.txtNORADEpoch)
        Me.Controls.Add(Me.txtCNESJD)
        Me.Controls.Add(Me.txtJD)
        Me.Controls.Add(Me.cmdConv)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.txtTime)
        Me.Controls.Add(Me.lblCalendar)
        Me.Controls.Add(Me.lblMJD)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me._lblNoradEpoch_2)
        Me.Controls.Add(Me._lblCNESJD_1)
        Me.Controls.Add(Me._lblJD_0)
        Me.Controls.Add(Me._lblUTCTime_12)
        Me.Controls.Add(Me._lblUTCDate_6)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDateConversion"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Date conversion"
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
#End Region 
End Class
