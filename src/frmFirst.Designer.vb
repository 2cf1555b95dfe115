<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFirst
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
	Public WithEvents lblLoading As System.Windows.Forms.Label
	Public WithEvents zimg As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFirst))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.lblLoading = New System.Windows.Forms.Label
		Me.zimg = New System.Windows.Forms.PictureBox
		Me.ProgressBar = New System.Windows.Forms.ProgressBar
		Me.lblVersionSatorb = New System.Windows.Forms.Label
		CType(Me.zimg, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.lblLoading.AutoSize = True
		Me.lblLoading.BackColor = System.Drawing.SystemColors.Window
		Me.lblLoading.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLoading.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLoading.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.lblLoading.Location = New System.Drawing.Point(76, 335)
		Me.lblLoading.Name = "lblLoading"
		Me.lblLoading.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLoading.Size = New System.Drawing.Size(90, 14)
		Me.lblLoading.TabIndex = 1
		Me.lblLoading.Text = "Loading data"
		Me.zimg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.zimg.Cursor = System.Windows.Forms.Cursors.Default
		Me.zimg.Image = CType(resources.GetObject("zimg.Image"), System.Drawing.Image)
		Me.zimg.Location = New System.Drawing.Point(0, 0)
		Me.zimg.Name = "zimg"
		Me.zimg.Size = New System.Drawing.Size(545, 381)
		Me.zimg.TabIndex = 2
		Me.zimg.TabStop = False
		Me.ProgressBar.BackColor = System.Drawing.Color.White
		Me.ProgressBar.ForeColor = System.Drawing.Color.LimeGreen
		Me.ProgressBar.Location = New System.Drawing.Point(172, 335)
		Me.ProgressBar.Name = "ProgressBar"
		Me.ProgressBar.Size = New System.Drawing.Size(309, 16)
		Me.ProgressBar.TabIndex = 3
		Me.lblVersionSatorb.AutoSize = True
		Me.lblVersionSatorb.BackColor = System.Drawing.Color.White
		Me.lblVersionSatorb.Font = New System.Drawing.Font("Century Gothic", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVersionSatorb.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblVersionSatorb.Location = New System.Drawing.Point(471, 183)
		Me.lblVersionSatorb.Name = "lblVersionSatorb"
		Me.lblVersionSatorb.Size = New System.Drawing.Size(54, 17)
		Me.lblVersionSatorb.TabIndex = 5
		Me.lblVersionSatorb.Text = "V12.34"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.Black
		Me.ClientSize = New System.Drawing.Size(545, 381)
		Me.ControlBox = False
		Me.Controls.Add(Me.lblVersionSatorb)
		Me.Controls.Add(Me.ProgressBar)
		Me.Controls.Add(Me.lblLoading)
		Me.Controls.Add(Me.zimg)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmFirst"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "SATORB"
		CType(Me.zimg, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblVersionSatorb As System.Windows.Forms.Label
#End Region 
End Class
