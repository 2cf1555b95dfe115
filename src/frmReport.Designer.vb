<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmReport
#Region "Código generado por el Diseñador de Windows Forms "
	Public Sub New()
		MyBase.New()
		'Llamada necesaria para el Diseñador de Windows Forms.
		InitializeComponent()
	End Sub
	'Form reemplaza a Dispose para limpiar la lista de componentes.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents mnuSave_as As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuLine1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuLine2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuQuit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents txtReport As System.Windows.Forms.RichTextBox
	Public dlgReportSave As System.Windows.Forms.SaveFileDialog
	'REMARQUE: la procédure suivante est requise par le Concepteur Windows Form
	'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
	'Ne la modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReport))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSave_as = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuLine1 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuLine2 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuQuit = New System.Windows.Forms.ToolStripMenuItem
		Me.txtReport = New System.Windows.Forms.RichTextBox
		Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.EeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.dlgReportSave = New System.Windows.Forms.SaveFileDialog
		Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
		Me.MainMenu1.SuspendLayout()
		Me.ContextMenuStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(863, 24)
		Me.MainMenu1.TabIndex = 1
		'
		'mnuFile
		'
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave_as, Me.mnuLine1, Me.mnuPrint, Me.mnuLine2, Me.mnuQuit})
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Size = New System.Drawing.Size(37, 20)
		Me.mnuFile.Text = "&File"
		'
		'mnuSave_as
		'
		Me.mnuSave_as.Name = "mnuSave_as"
		Me.mnuSave_as.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
		Me.mnuSave_as.Size = New System.Drawing.Size(175, 22)
		Me.mnuSave_as.Text = "&Save as..."
		'
		'mnuLine1
		'
		Me.mnuLine1.Name = "mnuLine1"
		Me.mnuLine1.Size = New System.Drawing.Size(172, 6)
		'
		'mnuPrint
		'
		Me.mnuPrint.Name = "mnuPrint"
		Me.mnuPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
		Me.mnuPrint.Size = New System.Drawing.Size(175, 22)
		Me.mnuPrint.Text = "&Print..."
		'
		'mnuLine2
		'
		Me.mnuLine2.Name = "mnuLine2"
		Me.mnuLine2.Size = New System.Drawing.Size(172, 6)
		'
		'mnuQuit
		'
		Me.mnuQuit.Name = "mnuQuit"
		Me.mnuQuit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
		Me.mnuQuit.Size = New System.Drawing.Size(175, 22)
		Me.mnuQuit.Text = "&Quit report"
		'
		'txtReport
		'
		Me.txtReport.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.txtReport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtReport.ContextMenuStrip = Me.ContextMenuStrip1
		Me.txtReport.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtReport.Location = New System.Drawing.Point(8, 24)
		Me.txtReport.Name = "txtReport"
		Me.txtReport.ReadOnly = True
		Me.txtReport.RightMargin = 2000
		Me.txtReport.Size = New System.Drawing.Size(845, 213)
		Me.txtReport.TabIndex = 0
		Me.txtReport.Text = ""
		'
		'ContextMenuStrip1
		'
		Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EeeToolStripMenuItem})
		Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
		Me.ContextMenuStrip1.Size = New System.Drawing.Size(145, 26)
		'
		'EeeToolStripMenuItem
		'
		Me.EeeToolStripMenuItem.Name = "EeeToolStripMenuItem"
		Me.EeeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
		Me.EeeToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
		Me.EeeToolStripMenuItem.Text = "Copy"
		'
		'frmReport
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(863, 245)
		Me.Controls.Add(Me.txtReport)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(114, 173)
		Me.Name = "frmReport"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Satorb report"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ContextMenuStrip1.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
	Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents EeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region 
End Class
