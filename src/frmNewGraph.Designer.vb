<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewGraph
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents chrGraph As System.Windows.Forms.DataVisualization.Charting.Chart
	Friend WithEvents lblValue As System.Windows.Forms.Label
	Friend WithEvents frmValue As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim CalloutAnnotation1 As System.Windows.Forms.DataVisualization.Charting.CalloutAnnotation = New System.Windows.Forms.DataVisualization.Charting.CalloutAnnotation
		Dim RectangleAnnotation1 As System.Windows.Forms.DataVisualization.Charting.RectangleAnnotation = New System.Windows.Forms.DataVisualization.Charting.RectangleAnnotation
		Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea
		Dim CustomLabel1 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel
		Dim CustomLabel2 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel
		Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewGraph))
		Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title
		Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title
		Me.chrGraph = New System.Windows.Forms.DataVisualization.Charting.Chart
		Me.lblValue = New System.Windows.Forms.Label
		Me.frmValue = New System.Windows.Forms.GroupBox
		Me.btnScreen = New System.Windows.Forms.Button
		Me.dlgGraphSave = New System.Windows.Forms.SaveFileDialog
		CType(Me.chrGraph, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.frmValue.SuspendLayout()
		Me.SuspendLayout()
		CalloutAnnotation1.BackColor = System.Drawing.Color.Transparent
		CalloutAnnotation1.Name = "annData"
		CalloutAnnotation1.SmartLabelStyle.IsMarkerOverlappingAllowed = True
		CalloutAnnotation1.SmartLabelStyle.IsOverlappedHidden = False
		CalloutAnnotation1.Text = "CalloutAnnotation1"
		CalloutAnnotation1.Visible = False
		RectangleAnnotation1.AllowMoving = True
		RectangleAnnotation1.Height = 10
		RectangleAnnotation1.Name = "RectangleAnnotation1"
		RectangleAnnotation1.Text = "RectangleAnnotation1"
		RectangleAnnotation1.Visible = False
		RectangleAnnotation1.Width = 20
		RectangleAnnotation1.X = 32
		RectangleAnnotation1.Y = 42
		Me.chrGraph.Annotations.Add(CalloutAnnotation1)
		Me.chrGraph.Annotations.Add(RectangleAnnotation1)
		CustomLabel1.Text = " "
		ChartArea1.AxisX.CustomLabels.Add(CustomLabel1)
		ChartArea1.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
		ChartArea1.AxisX.IsLabelAutoFit = False
		ChartArea1.AxisX.LabelStyle.Angle = 90
		ChartArea1.AxisX.ScrollBar.ButtonStyle = System.Windows.Forms.DataVisualization.Charting.ScrollBarButtonStyles.SmallScroll
		ChartArea1.AxisX.ScrollBar.Size = 10
		ChartArea1.AxisX.Title = "Time"
		CustomLabel2.Text = " "
		CustomLabel2.ToPosition = 8468
		ChartArea1.AxisX2.CustomLabels.Add(CustomLabel2)
		ChartArea1.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
		ChartArea1.AxisX2.Interval = 0.01
		ChartArea1.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
		ChartArea1.AxisY.ScaleBreakStyle.LineColor = System.Drawing.Color.Empty
		ChartArea1.AxisY.ScrollBar.BackColor = System.Drawing.Color.Red
		ChartArea1.AxisY.ScrollBar.ButtonColor = System.Drawing.Color.Red
		ChartArea1.AxisY.ScrollBar.IsPositionedInside = False
		ChartArea1.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
		ChartArea1.Name = "ChartArea1"
		Me.chrGraph.ChartAreas.Add(ChartArea1)
		Me.chrGraph.Cursor = System.Windows.Forms.Cursors.Hand
		Legend1.Alignment = System.Drawing.StringAlignment.Center
		Legend1.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Column
		Legend1.Name = "Legend1"
		Me.chrGraph.Legends.Add(Legend1)
		Me.chrGraph.Location = New System.Drawing.Point(0, 60)
		Me.chrGraph.Name = "chrGraph"
		Me.chrGraph.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Pastel
		Me.chrGraph.Size = New System.Drawing.Size(852, 495)
		Me.chrGraph.TabIndex = 0
		Me.chrGraph.Text = "Chart1"
		Title1.Alignment = System.Drawing.ContentAlignment.TopCenter
		Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Title1.Name = "Title1"
		Title2.Alignment = System.Drawing.ContentAlignment.BottomLeft
		Title2.DockedToChartArea = "ChartArea1"
		Title2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
		Title2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Title2.IsDockedInsideChartArea = False
		Title2.Name = "Note"
		Title2.Position.Auto = False
		Title2.Position.Width = 79.9!
		Title2.Position.X = 2.0!
		Title2.Position.Y = 99.0!
		Me.chrGraph.Titles.Add(Title1)
		Me.chrGraph.Titles.Add(Title2)
		Me.lblValue.BackColor = System.Drawing.Color.Transparent
		Me.lblValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblValue.Location = New System.Drawing.Point(0, 18)
		Me.lblValue.Name = "lblValue"
		Me.lblValue.Size = New System.Drawing.Size(122, 39)
		Me.lblValue.TabIndex = 3
		Me.lblValue.Text = "*"
		Me.frmValue.Controls.Add(Me.lblValue)
		Me.frmValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frmValue.Location = New System.Drawing.Point(61, 62)
		Me.frmValue.Name = "frmValue"
		Me.frmValue.Size = New System.Drawing.Size(120, 59)
		Me.frmValue.TabIndex = 4
		Me.frmValue.TabStop = False
		Me.frmValue.Text = "Value"
		Me.frmValue.Visible = False
		Me.btnScreen.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnScreen.Location = New System.Drawing.Point(12, 12)
		Me.btnScreen.Name = "btnScreen"
		Me.btnScreen.Size = New System.Drawing.Size(98, 33)
		Me.btnScreen.TabIndex = 5
		Me.btnScreen.Text = "&Save as..."
		Me.btnScreen.UseVisualStyleBackColor = True
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(852, 613)
		Me.Controls.Add(Me.frmValue)
		Me.Controls.Add(Me.btnScreen)
		Me.Controls.Add(Me.chrGraph)
		Me.DoubleBuffered = True
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmNewGraph"
		Me.Text = "Graph"
		CType(Me.chrGraph, System.ComponentModel.ISupportInitialize).EndInit()
		Me.frmValue.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents btnScreen As System.Windows.Forms.Button
	Friend WithEvents dlgGraphSave As System.Windows.Forms.SaveFileDialog
#End Region 
End Class
