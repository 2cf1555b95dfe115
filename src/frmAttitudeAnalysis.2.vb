Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmAttitudeAnalysis
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAttitudeAnalysis))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdConstReport = New System.Windows.Forms.Button
        Me.cmdConstReportPresto = New System.Windows.Forms.Button
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.cmbOptID = New System.Windows.Forms.ComboBox
        Me.cmbPrinID = New System.Windows.Forms.ComboBox
        Me.cmbOptOrient = New System.Windows.Forms.ComboBox
        Me.cmbOptAxis = New System.Windows.Forms.ComboBox
        Me.cmbPrinOrient = New System.Windows.Forms.ComboBox
        Me.cmbPrinAxis = New System.Windows.Forms.ComboBox
        Me.lblOpt = New System.Windows.Forms.Label
        Me.lblPri = New System.Windows.Forms.Label
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.cmdOtherPresto = New System.Windows.Forms.Button
        Me.cmdStaPresto = New System.Windows.Forms.Button
        Me.cmdSatPresto = New System.Windows.Forms.Button
        Me.cmbConst = New System.Windows.Forms.ComboBox
        Me.chkVisibility = New System.Windows.Forms.CheckBox
        Me.cmdSatGraph = New System.Windows.Forms.Button
        Me.cmdOtherReport = New System.Windows.Forms.Button
        Me.cmdOtherGraph = New System.Windows.Forms.Button
        Me.cmdStaReport = New System.Windows.Forms.Button
        Me.cmdStaGraph = New System.Windows.Forms.Button
        Me.cmdSatReport = New System.Windows.Forms.Button
        Me.cmbOther = New System.Windows.Forms.ComboBox
        Me.lstStations = New System.Windows.Forms.ListBox
        Me.lstSatellites = New System.Windows.Forms.ListBox
        Me._Label2_3 = New System.Windows.Forms.Label
        Me._Label2_2 = New System.Windows.Forms.Label
        Me._Label2_1 = New System.Windows.Forms.Label
        Me._Label2_0 = New System.Windows.Forms.Label
        Me._Frame1_0 = New System.Windows.Forms.GroupBox
        Me.cmbSatellites = New System.Windows.Forms.ComboBox
        Me._Label3_1 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.cmbInterval = New System.Windows.Forms.ComboBox
        Me.txtStartDate = New System.Windows.Forms.MaskedTextBox
        Me.txtStartTime = New System.Windows.Forms.MaskedTextBox
        Me.txtEndDate = New System.Windows.Forms.MaskedTextBox
        Me.txtEndTime = New System.Windows.Forms.MaskedTextBox
        Me.lblStart = New System.Windows.Forms.Label
        Me.lblEnd = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CancelButton_Renamed = New System.Windows.Forms.Button
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me._Frame1_0.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdConstReport
        '
        Me.cmdConstReport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdConstReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdConstReport.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConstReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdConstReport.Location = New System.Drawing.Point(282, 23)
        Me.cmdConstReport.Name = "cmdConstReport"
        Me.cmdConstReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdConstReport.Size = New System.Drawing.Size(65, 25)
        Me.cmdConstReport.TabIndex = 38
        Me.cmdConstReport.Text = "Report"
        Me.ToolTip1.SetToolTip(Me.cmdConstReport, "Edit and save the report for each satellite of the constellation in the project fo" & _
                "lder")
        Me.cmdConstReport.UseVisualStyleBackColor = False
        '
        'cmdConstReportPresto
        '
        Me.cmdConstReportPresto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdConstReportPresto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdConstReportPresto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConstReportPresto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdConstReportPresto.Location = New System.Drawing.Point(353, 23)
        Me.cmdConstReportPresto.Name = "cmdConstReportPresto"
        Me.cmdConstReportPresto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdConstReportPresto.Size = New System.Drawing.Size(65, 25)
        Me.cmdConstReportPresto.TabIndex = 41
        Me.cmdConstReportPresto.Text = "Presto"
        Me.ToolTip1.SetToolTip(Me.cmdConstReportPresto, "Edit and save the report for each satellite of the constellation in the project fo" & _
                "lder")
        Me.cmdConstReportPresto.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.cmbOptID)
        Me.Frame4.Controls.Add(Me.cmbPrinID)
        Me.Frame4.Controls.Add(Me.cmbOptOrient)
        Me.Frame4.Controls.Add(Me.cmbOptAxis)
        Me.Frame4.Controls.Add(Me.cmbPrinOrient)
        Me.Frame4.Controls.Add(Me.cmbPrinAxis)
        Me.Frame4.Controls.Add(Me.lblOpt)
        Me.Frame4.Controls.Add(Me.lblPri)
        Me.Frame4.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.Color.Brown
        Me.Frame4.Location = New System.Drawing.Point(318, 8)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(189, 210)
        Me.Frame4.TabIndex = 27
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Sphere attitude"
        '
        'cmbOptID
        '
        Me.cmbOptID.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOptID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOptID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOptID.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOptID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOptID.Location = New System.Drawing.Point(19, 169)
        Me.cmbOptID.Name = "cmbOptID"
        Me.cmbOptID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOptID.Size = New System.Drawing.Size(153, 24)
        Me.cmbOptID.TabIndex = 33
        Me.cmbOptID.Visible = False
        '
        'cmbPrinID
        '
        Me.cmbPrinID.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPrinID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPrinID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinID.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrinID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPrinID.Location = New System.Drawing.Point(19, 81)
        Me.cmbPrinID.Name = "cmbPrinID"
        Me.cmbPrinID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPrinID.Size = New System.Drawing.Size(153, 24)
        Me.cmbPrinID.TabIndex = 32
        Me.cmbPrinID.Visible = False
        '
        'cmbOptOrient
        '
        Me.cmbOptOrient.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOptOrient.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOptOrient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOptOrient.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOptOrient.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOptOrient.Location = New System.Drawing.Point(75, 138)
        Me.cmbOptOrient.Name = "cmbOptOrient"
        Me.cmbOptOrient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOptOrient.Size = New System.Drawing.Size(97, 24)
        Me.cmbOptOrient.TabIndex = 31
        '
        'cmbOptAxis
        '
        Me.cmbOptAxis.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOptAxis.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOptAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOptAxis.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOptAxis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOptAxis.Location = New System.Drawing.Point(19, 138)
        Me.cmbOptAxis.Name = "cmbOptAxis"
        Me.cmbOptAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOptAxis.Size = New System.Drawing.Size(49, 24)
        Me.cmbOptAxis.TabIndex = 30
        '
        'cmbPrinOrient
        '
        Me.cmbPrinOrient.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPrinOrient.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPrinOrient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinOrient.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrinOrient.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPrinOrient.Location = New System.Drawing.Point(75, 49)
        Me.cmbPrinOrient.Name = "cmbPrinOrient"
        Me.cmbPrinOrient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPrinOrient.Size = New System.Drawing.Size(97, 24)
        Me.cmbPrinOrient.TabIndex = 29
        '
        'cmbPrinAxis
        '
        Me.cmbPrinAxis.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPrinAxis.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPrinAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinAxis.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrinAxis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPrinAxis.Location = New System.Drawing.Point(19, 49)
        Me.cmbPrinAxis.Name = "cmbPrinAxis"
        Me.cmbPrinAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPrinAxis.Size = New System.Drawing.Size(49, 24)
        Me.cmbPrinAxis.TabIndex = 28
        '
        'lblOpt
        '
        Me.lblOpt.AutoSize = True
        Me.lblOpt.BackColor = System.Drawing.SystemColors.Control
        Me.lblOpt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOpt.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpt.Location = New System.Drawing.Point(17, 117)
        Me.lblOpt.Name = "lblOpt"
        Me.lblOpt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOpt.Size = New System.Drawing.Size(140, 16)
        Me.lblOpt.TabIndex = 35
        Me.lblOpt.Text = "Secondary direction"
        '
        'lblPri
        '
        Me.lblPri.AutoSize = True
        Me.lblPri.BackColor = System.Drawing.SystemColors.Control
        Me.lblPri.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPri.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPri.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPri.Location = New System.Drawing.Point(16, 26)
        Me.lblPri.Name = "lblPri"
        Me.lblPri.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPri.Size = New System.Drawing.Size(118, 16)
        Me.lblPri.TabIndex = 34
        Me.lblPri.Text = "Primary direction"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.GroupBox1)
        Me.Frame5.Controls.Add(Me.GroupBox4)
        Me.Frame5.Controls.Add(Me.GroupBox2)
        Me.Frame5.Controls.Add(Me.GroupBox3)
        Me.Frame5.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.Color.Brown
        Me.Frame5.Location = New System.Drawing.Point(8, 224)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(499, 443)
        Me.Frame5.TabIndex = 14
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Target"
        '
        'cmdOtherPresto
        '
        Me.cmdOtherPresto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOtherPresto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOtherPresto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOtherPresto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOtherPresto.Location = New System.Drawing.Point(353, 23)
        Me.cmdOtherPresto.Name = "cmdOtherPresto"
        Me.cmdOtherPresto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOtherPresto.Size = New System.Drawing.Size(65, 25)
        Me.cmdOtherPresto.TabIndex = 43
        Me.cmdOtherPresto.Text = "Presto"
        Me.cmdOtherPresto.UseVisualStyleBackColor = False
        '
        'cmdStaPresto
        '
        Me.cmdStaPresto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStaPresto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStaPresto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStaPresto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStaPresto.Location = New System.Drawing.Point(353, 56)
        Me.cmdStaPresto.Name = "cmdStaPresto"
        Me.cmdStaPresto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStaPresto.Size = New System.Drawing.Size(65, 25)
        Me.cmdStaPresto.TabIndex = 42
        Me.cmdStaPresto.Text = "Presto"
        Me.cmdStaPresto.UseVisualStyleBackColor = False
        '
        'cmdSatPresto
        '
        Me.cmdSatPresto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSatPresto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSatPresto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSatPresto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSatPresto.Location = New System.Drawing.Point(353, 63)
        Me.cmdSatPresto.Name = "cmdSatPresto"
        Me.cmdSatPresto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSatPresto.Size = New System.Drawing.Size(65, 25)
        Me.cmdSatPresto.TabIndex = 40
        Me.cmdSatPresto.Text = "Prestoplot"
        Me.cmdSatPresto.UseVisualStyleBackColor = False
        '
        'cmbConst
        '
        Me.cmbConst.BackColor = System.Drawing.SystemColors.Window
        Me.cmbConst.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbConst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbConst.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbConst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbConst.Location = New System.Drawing.Point(17, 23)
        Me.cmbConst.Name = "cmbConst"
        Me.cmbConst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbConst.Size = New System.Drawing.Size(171, 24)
        Me.cmbConst.TabIndex = 37
        '
        'chkVisibility
        '
        Me.chkVisibility.BackColor = System.Drawing.SystemColors.Control
        Me.chkVisibility.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkVisibility.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVisibility.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVisibility.Location = New System.Drawing.Point(247, 35)
        Me.chkVisibility.Name = "chkVisibility"
        Me.chkVisibility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkVisibility.Size = New System.Drawing.Size(179, 22)
        Me.chkVisibility.TabIndex = 36
        Me.chkVisibility.Text = "Show only if visibility"
        Me.chkVisibility.UseVisualStyleBackColor = False
        '
        'cmdSatGraph
        '
        Me.cmdSatGraph.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSatGraph.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSatGraph.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSatGraph.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSatGraph.Location = New System.Drawing.Point(211, 63)
        Me.cmdSatGraph.Name = "cmdSatGraph"
        Me.cmdSatGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSatGraph.Size = New System.Drawing.Size(65, 25)
        Me.cmdSatGraph.TabIndex = 26
        Me.cmdSatGraph.Text = "Graph"
        Me.cmdSatGraph.UseVisualStyleBackColor = False
        '
        'cmdOtherReport
        '
        Me.cmdOtherReport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOtherReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOtherReport.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOtherReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOtherReport.Location = New System.Drawing.Point(282, 23)
        Me.cmdOtherReport.Name = "cmdOtherReport"
        Me.cmdOtherReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOtherReport.Size = New System.Drawing.Size(65, 25)
        Me.cmdOtherReport.TabIndex = 25
        Me.cmdOtherReport.Text = "Report"
        Me.cmdOtherReport.UseVisualStyleBackColor = False
        '
        'cmdOtherGraph
        '
        Me.cmdOtherGraph.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOtherGraph.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOtherGraph.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOtherGraph.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOtherGraph.Location = New System.Drawing.Point(211, 23)
        Me.cmdOtherGraph.Name = "cmdOtherGraph"
        Me.cmdOtherGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOtherGraph.Size = New System.Drawing.Size(65, 25)
        Me.cmdOtherGraph.TabIndex = 24
        Me.cmdOtherGraph.Text = "Graph"
        Me.cmdOtherGraph.UseVisualStyleBackColor = False
        '
        'cmdStaReport
        '
        Me.cmdStaReport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStaReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStaReport.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStaReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStaReport.Location = New System.Drawing.Point(282, 56)
        Me.cmdStaReport.Name = "cmdStaReport"
        Me.cmdStaReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStaReport.Size = New System.Drawing.Size(65, 25)
        Me.cmdStaReport.TabIndex = 23
        Me.cmdStaReport.Text = "Report"
        Me.cmdStaReport.UseVisualStyleBackColor = False
        '
        'cmdStaGraph
        '
        Me.cmdStaGraph.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStaGraph.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStaGraph.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStaGraph.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStaGraph.Location = New System.Drawing.Point(211, 56)
        Me.cmdStaGraph.Name = "cmdStaGraph"
        Me.cmdStaGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStaGraph.Size = New System.Drawing.Size(65, 25)
        Me.cmdStaGraph.TabIndex = 22
        Me.cmdStaGraph.Text = "Graph"
        Me.cmdStaGraph.UseVisualStyleBackColor = False
        '
        'cmdSatReport
        '
        Me.cmdSatReport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSatReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSatReport.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSatReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSatReport.Location = New System.Drawing.Point(282, 63)
        Me.cmdSatReport.Name = "cmdSatReport"
        Me.cmdSatReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSatReport.Size = New System.Drawing.Size(65, 25)
        Me.cmdSatReport.TabIndex = 21
        Me.cmdSatReport.Text = "Report"
        Me.cmdSatReport.UseVisualStyleBackColor = False
        '
        'cmbOther
        '
        Me.cmbOther.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOther.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOther.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOther.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOther.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOther.Location = New System.Drawing.Point(17, 23)
        Me.cmbOther.Name = "cmbOther"
        Me.cmbOther.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOther.Size = New System.Drawing.Size(171, 24)
        Me.cmbOther.TabIndex = 20
        '
        'lstStations
        '
        Me.lstStations.BackColor = System.Drawing.SystemColors.Window
        Me.lstStations.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstStations.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstStations.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstStations.ItemHeight = 16
        Me.lstStations.Location = New System.Drawing.Point(17, 22)
        Me.lstStations.Name = "lstStations"
        Me.lstStations.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstStations.Size = New System.Drawing.Size(172, 100)
        Me.lstStations.TabIndex = 18
        '
        'lstSatellites
        '
        Me.lstSatellites.BackColor = System.Drawing.SystemColors.Window
        Me.lstSatellites.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSatellites.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSatellites.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSatellites.ItemHeight = 16
        Me.lstSatellites.Location = New System.Drawing.Point(17, 21)
        Me.lstSatellites.Name = "lstSatellites"
        Me.lstSatellites.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSatellites.Size = New System.Drawing.Size(171, 100)
        Me.lstSatellites.TabIndex = 15
        '
        '_Label2_3
        '
        Me._Label2_3.AutoSize = True
        Me._Label2_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_3.Location = New System.Drawing.Point(549, 54)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_3.Size = New System.Drawing.Size(93, 16)
        Me._Label2_3.TabIndex = 39
        Me._Label2_3.Text = "Constellation"
        Me._Label2_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_Label2_2
        '
        Me._Label2_2.AutoSize = True
        Me._Label2_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_2.Location = New System.Drawing.Point(597, 221)
        Me._Label2_2.Name = "_Label2_2"
        Me._Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_2.Size = New System.Drawing.Size(45, 16)
        Me._Label2_2.TabIndex = 19
        Me._Label2_2.Text = "Other"
        Me._Label2_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_Label2_1
        '
        Me._Label2_1.AutoSize = True
        Me._Label2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_1.Location = New System.Drawing.Point(592, 115)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_1.Size = New System.Drawing.Size(56, 16)
        Me._Label2_1.TabIndex = 17
        Me._Label2_1.Text = "Station"
        Me._Label2_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_Label2_0
        '
        Me._Label2_0.AutoSize = True
        Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_0.Location = New System.Drawing.Point(580, 31)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(62, 16)
        Me._Label2_0.TabIndex = 16
        Me._Label2_0.Text = "Satellite"
        Me._Label2_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_Frame1_0
        '
        Me._Frame1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame1_0.Controls.Add(Me.cmbSatellites)
        Me._Frame1_0.Controls.Add(Me._Label3_1)
        Me._Frame1_0.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame1_0.ForeColor = System.Drawing.Color.Brown
        Me._Frame1_0.Location = New System.Drawing.Point(8, 152)
        Me._Frame1_0.Name = "_Frame1_0"
        Me._Frame1_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_0.Size = New System.Drawing.Size(294, 66)
        Me._Frame1_0.TabIndex = 11
        Me._Frame1_0.TabStop = False
        Me._Frame1_0.Text = "Satellite"
        '
        'cmbSatellites
        '
        Me.cmbSatellites.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSatellites.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSatellites.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSatellites.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSatellites.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSatellites.Location = New System.Drawing.Point(130, 25)
        Me.cmbSatellites.Name = "cmbSatellites"
        Me.cmbSatellites.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSatellites.Size = New System.Drawing.Size(147, 24)
        Me.cmbSatellites.TabIndex = 12
        '
        '_Label3_1
        '
        Me._Label3_1.AutoSize = True
        Me._Label3_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_1.Location = New System.Drawing.Point(8, 28)
        Me._Label3_1.Name = "_Label3_1"
        Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_1.Size = New System.Drawing.Size(114, 16)
        Me._Label3_1.TabIndex = 13
        Me._Label3_1.Text = "Current satellite"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmbInterval)
        Me.Frame2.Controls.Add(Me.txtStartDate)
        Me.Frame2.Controls.Add(Me.txtStartTime)
        Me.Frame2.Controls.Add(Me.txtEndDate)
        Me.Frame2.Controls.Add(Me.txtEndTime)
        Me.Frame2.Controls.Add(Me.lblStart)
        Me.Frame2.Controls.Add(Me.lblEnd)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.Color.Brown
        Me.Frame2.Location = New System.Drawing.Point(8, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(294, 138)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Period"
        '
        'cmbInterval
        '
        Me.cmbInterval.BackColor = System.Drawing.SystemColors.Window
        Me.cmbInterval.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInterval.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInterval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbInterval.Items.AddRange(New Object() {"1", "5", "10", "30", "60"})
        Me.cmbInterval.Location = New System.Drawing.Point(77, 81)
        Me.cmbInterval.Name = "cmbInterval"
        Me.cmbInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbInterval.Size = New System.Drawing.Size(57, 24)
        Me.cmbInterval.TabIndex = 2
        '
        'txtStartDate
        '
        Me.txtStartDate.AllowPromptAsInput = False
        Me.txtStartDate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartDate.Location = New System.Drawing.Point(77, 23)
        Me.txtStartDate.Mask = "##-##-####"
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.Size = New System.Drawing.Size(91, 23)
        Me.txtStartDate.TabIndex = 3
        '
        'txtStartTime
        '
        Me.txtStartTime.AllowPromptAsInput = False
        Me.txtStartTime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartTime.Location = New System.Drawing.Point(174, 23)
        Me.txtStartTime.Mask = "##:##:##"
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.Size = New System.Drawing.Size(73, 23)
        Me.txtStartTime.TabIndex = 4
        '
        'txtEndDate
        '
        Me.txtEndDate.AllowPromptAsInput = False
        Me.txtEndDate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndDate.Location = New System.Drawing.Point(77, 52)
        Me.txtEndDate.Mask = "##-##-####"
        Me.txtEndDate.Name = "txtEndDate"
        Me.txtEndDate.Size = New System.Drawing.Size(91, 23)
        Me.txtEndDate.TabIndex = 5
        '
        'txtEndTime
        '
        Me.txtEndTime.AllowPromptAsInput = False
        Me.txtEndTime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndTime.Location = New System.Drawing.Point(174, 52)
        Me.txtEndTime.Mask = "##:##:##"
        Me.txtEndTime.Name = "txtEndTime"
        Me.txtEndTime.Size = New System.Drawing.Size(73, 23)
        Me.txtEndTime.TabIndex = 6
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.BackColor = System.Drawing.SystemColors.Control
        Me.lblStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStart.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStart.Location = New System.Drawing.Point(29, 26)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStart.Size = New System.Drawing.Size(42, 16)
        Me.lblStart.TabIndex = 9
        Me.lblStart.Text = "Start"
        Me.lblStart.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEnd
        '
        Me.lblEnd.AutoSize = True
        Me.lblEnd.BackColor = System.Drawing.SystemColors.Control
        Me.lblEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEnd.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnd.Location = New System.Drawing.Point(39, 52)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEnd.Size = New System.Drawing.Size(32, 16)
        Me.lblEnd.TabIndex = 8
        Me.lblEnd.Text = "End"
        Me.lblEnd.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(140, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(30, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "min"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(32, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(39, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Step"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CancelButton_Renamed
        '
        Me.CancelButton_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelButton_Renamed.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton_Renamed.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelButton_Renamed.Location = New System.Drawing.Point(208, 691)
        Me.CancelButton_Renamed.Name = "CancelButton_Renamed"
        Me.CancelButton_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelButton_Renamed.Size = New System.Drawing.Size(77, 36)
        Me.CancelButton_Renamed.TabIndex = 0
        Me.CancelButton_Renamed.Text = "Close"
        Me.CancelButton_Renamed.UseVisualStyleBackColor = False
        '
        'ProgressBar
        '
        Me.ProgressBar.ForeColor = System.Drawing.Color.LimeGreen
        Me.ProgressBar.Location = New System.Drawing.Point(8, 673)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(499, 12)
        Me.ProgressBar.TabIndex = 28
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.cmdOtherPresto)
        Me.GroupBox4.Controls.Add(Me.cmbOther)
        Me.GroupBox4.Controls.Add(Me.cmdOtherGraph)
        Me.GroupBox4.Controls.Add(Me.cmdOtherReport)
        Me.GroupBox4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Brown
        Me.GroupBox4.Location = New System.Drawing.Point(18, 371)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox4.Size = New System.Drawing.Size(464, 62)
        Me.GroupBox4.TabIndex = 31
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Other"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.lstStations)
        Me.GroupBox1.Controls.Add(Me.cmdStaPresto)
        Me.GroupBox1.Controls.Add(Me.cmdStaGraph)
        Me.GroupBox1.Controls.Add(Me.cmdStaReport)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Brown
        Me.GroupBox1.Location = New System.Drawing.Point(18, 231)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(464, 134)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Station"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.cmbConst)
        Me.GroupBox2.Controls.Add(Me.cmdConstReport)
        Me.GroupBox2.Controls.Add(Me.cmdConstReportPresto)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Brown
        Me.GroupBox2.Location = New System.Drawing.Point(18, 163)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(464, 62)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Constellation"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.lstSatellites)
        Me.GroupBox3.Controls.Add(Me.cmdSatReport)
        Me.GroupBox3.Controls.Add(Me.cmdSatGraph)
        Me.GroupBox3.Controls.Add(Me.cmdSatPresto)
        Me.GroupBox3.Controls.Add(Me.chkVisibility)
        Me.GroupBox3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Brown
        Me.GroupBox3.Location = New System.Drawing.Point(18, 24)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(464, 133)
        Me.GroupBox3.TabIndex = 32
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Satellite"
        '
        'frmAttitudeAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.CancelButton_Renamed
        Me.ClientSize = New System.Drawing.Size(518, 732)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me._Frame1_0)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.CancelButton_Renamed)
        Me.Controls.Add(Me._Label2_0)
        Me.Controls.Add(Me._Label2_1)
        Me.Controls.Add(Me._Label2_3)
        Me.Controls.Add(Me._Label2_2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(184, 250)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAttitudeAnalysis"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attitude Analysis"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me._Frame1_0.ResumeLayout(False)
        Me._Frame1_0.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
