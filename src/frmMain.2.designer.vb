Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.optView_3 = New System.Windows.Forms.RadioButton
        Me.optView_0 = New System.Windows.Forms.RadioButton
        Me.optView_1 = New System.Windows.Forms.RadioButton
        Me.optView_2 = New System.Windows.Forms.RadioButton
        Me.cmdReverse = New System.Windows.Forms.Button
        Me.cmdSta_New = New System.Windows.Forms.Button
        Me.cmdRemove_Sta = New System.Windows.Forms.Button
        Me.cmdModify_Sta = New System.Windows.Forms.Button
        Me.cmdRemove_Cons = New System.Windows.Forms.Button
        Me.cmdModify_Cons = New System.Windows.Forms.Button
        Me.cmdCons_New = New System.Windows.Forms.Button
        Me.cmdRemove_Sat = New System.Windows.Forms.Button
        Me.cmdModify_Sat = New System.Windows.Forms.Button
        Me.cmdSat_New = New System.Windows.Forms.Button
        Me.cmdDisplaySet = New System.Windows.Forms.Button
        Me.cmdLink_New = New System.Windows.Forms.Button
        Me.cmdModify_Link = New System.Windows.Forms.Button
        Me.cmdRemove_Link = New System.Windows.Forms.Button
        Me.fraPosAcces = New System.Windows.Forms.GroupBox
        Me.txtDynDisplaySta = New System.Windows.Forms.TextBox
        Me.txtDynDisplSat = New System.Windows.Forms.TextBox
        Me.optSatDisplay_0 = New System.Windows.Forms.RadioButton
        Me.optSatDisplay_1 = New System.Windows.Forms.RadioButton
        Me.optSatDisplay_2 = New System.Windows.Forms.RadioButton
        Me.fraDisplay = New System.Windows.Forms.GroupBox
        Me.zlbl_3 = New System.Windows.Forms.Label
        Me.zlbl_5 = New System.Windows.Forms.Label
        Me.zlbl_4 = New System.Windows.Forms.Label
        Me.zlbl_2 = New System.Windows.Forms.Label
        Me.fraSimulation = New System.Windows.Forms.GroupBox
        Me.cmdOneBack = New System.Windows.Forms.Button
        Me.cmdOneFwd = New System.Windows.Forms.Button
        Me.cmdPause = New System.Windows.Forms.Button
        Me.updwTimeStep = New System.Windows.Forms.DomainUpDown
        Me.cmdFwd = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.zlbl_8 = New System.Windows.Forms.Label
        Me.txt_date_debut = New System.Windows.Forms.DateTimePicker
        Me.lblDate = New System.Windows.Forms.Label
        Me.zlbl_9 = New System.Windows.Forms.Label
        Me.zlbl_1 = New System.Windows.Forms.Label
        Me.SimTrackBar = New System.Windows.Forms.TrackBar
        Me.dlgMainSave = New System.Windows.Forms.SaveFileDialog
        Me.fraSta = New System.Windows.Forms.GroupBox
        Me.lstSta = New System.Windows.Forms.ListBox
        Me.fraCons = New System.Windows.Forms.GroupBox
        Me.lstCons = New System.Windows.Forms.ListBox
        Me.fraSat = New System.Windows.Forms.GroupBox
        Me.lstSat = New System.Windows.Forms.ListBox
        Me.picMap = New System.Windows.Forms.PictureBox
        Me.displayRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.dlgMainOpen = New System.Windows.Forms.OpenFileDialog
        Me.tmrSendData = New System.Windows.Forms.Timer(Me.components)
        Me.fraProject = New System.Windows.Forms.GroupBox
        Me.zlbl_18 = New System.Windows.Forms.Label
        Me.zlbl_7 = New System.Windows.Forms.Label
        Me.zlbl_17 = New System.Windows.Forms.Label
        Me.zlbl_16 = New System.Windows.Forms.Label
        Me.cmdQuit = New System.Windows.Forms.RadioButton
        Me.cmdNew = New System.Windows.Forms.RadioButton
        Me.cmdOpen = New System.Windows.Forms.RadioButton
        Me.cmdSave = New System.Windows.Forms.RadioButton
        Me.fraAnalysis = New System.Windows.Forms.GroupBox
        Me.zlbl_12 = New System.Windows.Forms.Label
        Me.zlbl_11 = New System.Windows.Forms.Label
        Me.zlbl_15 = New System.Windows.Forms.Label
        Me.zlbl_14 = New System.Windows.Forms.Label
        Me.zlbl_13 = New System.Windows.Forms.Label
        Me.zlbl_10 = New System.Windows.Forms.Label
        Me.cmdAnalyseLink = New System.Windows.Forms.RadioButton
        Me.cmdAnalyseEph = New System.Windows.Forms.RadioButton
        Me.cmdAnalyseCov = New System.Windows.Forms.RadioButton
        Me.cmdAnalyseMan = New System.Windows.Forms.RadioButton
        Me.cmdAnalyseAtt = New System.Windows.Forms.RadioButton
        Me.cmdAnalyseAcc = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.zlbl_20 = New System.Windows.Forms.Label
        Me.zlbl_19 = New System.Windows.Forms.Label
        Me.cmdToolDate = New System.Windows.Forms.RadioButton
        Me.cmdToolTle = New System.Windows.Forms.RadioButton
        Me.lstLink = New System.Windows.Forms.ListBox
        Me.fraLinks = New System.Windows.Forms.GroupBox
        Me.bt_about = New System.Windows.Forms.Button
        Me.fraPosAcces.SuspendLayout()
        Me.fraDisplay.SuspendLayout()
        Me.fraSimulation.SuspendLayout()
        CType(Me.SimTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraSta.SuspendLayout()
        Me.fraCons.SuspendLayout()
        Me.fraSat.SuspendLayout()
        CType(Me.picMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraProject.SuspendLayout()
        Me.fraAnalysis.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.fraLinks.SuspendLayout()
        Me.SuspendLayout()
        '
        'optView_3
        '
        Me.optView_3.Appearance = System.Windows.Forms.Appearance.Button
        Me.optView_3.AutoSize = True
        Me.optView_3.BackColor = System.Drawing.SystemColors.Control
        Me.optView_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optView_3.Enabled = False
        Me.optView_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optView_3.Image = CType(resources.GetObject("optView_3.Image"), System.Drawing.Image)
        Me.optView_3.Location = New System.Drawing.Point(120, 22)
        Me.optView_3.Name = "optView_3"
        Me.optView_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optView_3.Size = New System.Drawing.Size(28, 28)
        Me.optView_3.TabIndex = 38
        Me.optView_3.TabStop = True
        Me.optView_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.optView_3, "View satellite")
        Me.optView_3.UseVisualStyleBackColor = False
        '
        'optView_0
        '
        Me.optView_0.Appearance = System.Windows.Forms.Appearance.Button
        Me.optView_0.AutoSize = True
        Me.optView_0.BackColor = System.Drawing.SystemColors.Control
        Me.optView_0.Checked = True
        Me.optView_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optView_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optView_0.Image = CType(resources.GetObject("optView_0.Image"), System.Drawing.Image)
        Me.optView_0.Location = New System.Drawing.Point(11, 25)
        Me.optView_0.Name = "optView_0"
        Me.optView_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optView_0.Size = New System.Drawing.Size(28, 28)
        Me.optView_0.TabIndex = 32
        Me.optView_0.TabStop = True
        Me.optView_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.optView_0, "Planisphere view")
        Me.optView_0.UseVisualStyleBackColor = False
        '
        'optView_1
        '
        Me.optView_1.Appearance = System.Windows.Forms.Appearance.Button
        Me.optView_1.AutoSize = True
        Me.optView_1.BackColor = System.Drawing.SystemColors.Control
        Me.optView_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optView_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optView_1.Image = CType(resources.GetObject("optView_1.Image"), System.Drawing.Image)
        Me.optView_1.Location = New System.Drawing.Point(11, 57)
        Me.optView_1.Name = "optView_1"
        Me.optView_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optView_1.Size = New System.Drawing.Size(28, 28)
        Me.optView_1.TabIndex = 31
        Me.optView_1.TabStop = True
        Me.optView_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.optView_1, "View from space")
        Me.optView_1.UseVisualStyleBackColor = False
        '
        'optView_2
        '
        Me.optView_2.Appearance = System.Windows.Forms.Appearance.Button
        Me.optView_2.AutoSize = True
        Me.optView_2.BackColor = System.Drawing.SystemColors.Control
        Me.optView_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optView_2.Enabled = False
        Me.optView_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optView_2.Image = CType(resources.GetObject("optView_2.Image"), System.Drawing.Image)
        Me.optView_2.Location = New System.Drawing.Point(120, 54)
        Me.optView_2.Name = "optView_2"
        Me.optView_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optView_2.Size = New System.Drawing.Size(28, 28)
        Me.optView_2.TabIndex = 30
        Me.optView_2.TabStop = True
        Me.optView_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.optView_2, "View from ground station")
        Me.optView_2.UseVisualStyleBackColor = False
        '
        'cmdReverse
        '
        Me.cmdReverse.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReverse.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReverse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReverse.Image = CType(resources.GetObject("cmdReverse.Image"), System.Drawing.Image)
        Me.cmdReverse.Location = New System.Drawing.Point(48, 22)
        Me.cmdReverse.Name = "cmdReverse"
        Me.cmdReverse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReverse.Size = New System.Drawing.Size(33, 33)
        Me.cmdReverse.TabIndex = 9
        Me.cmdReverse.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdReverse, "Animate in reverse sequence")
        Me.cmdReverse.UseVisualStyleBackColor = False
        '
        'cmdSta_New
        '
        Me.cmdSta_New.AutoSize = True
        Me.cmdSta_New.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSta_New.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSta_New.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSta_New.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSta_New.Location = New System.Drawing.Point(9, 158)
        Me.cmdSta_New.Name = "cmdSta_New"
        Me.cmdSta_New.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSta_New.Size = New System.Drawing.Size(41, 23)
        Me.cmdSta_New.TabIndex = 23
        Me.cmdSta_New.Text = "New"
        Me.ToolTip1.SetToolTip(Me.cmdSta_New, "Create new station")
        Me.cmdSta_New.UseVisualStyleBackColor = False
        '
        'cmdRemove_Sta
        '
        Me.cmdRemove_Sta.AutoSize = True
        Me.cmdRemove_Sta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove_Sta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove_Sta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove_Sta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove_Sta.Location = New System.Drawing.Point(100, 158)
        Me.cmdRemove_Sta.Name = "cmdRemove_Sta"
        Me.cmdRemove_Sta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove_Sta.Size = New System.Drawing.Size(43, 23)
        Me.cmdRemove_Sta.TabIndex = 19
        Me.cmdRemove_Sta.Text = "Rem"
        Me.ToolTip1.SetToolTip(Me.cmdRemove_Sta, "Remove station")
        Me.cmdRemove_Sta.UseVisualStyleBackColor = False
        '
        'cmdModify_Sta
        '
        Me.cmdModify_Sta.AutoSize = True
        Me.cmdModify_Sta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModify_Sta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModify_Sta.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModify_Sta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModify_Sta.Location = New System.Drawing.Point(55, 158)
        Me.cmdModify_Sta.Name = "cmdModify_Sta"
        Me.cmdModify_Sta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModify_Sta.Size = New System.Drawing.Size(40, 23)
        Me.cmdModify_Sta.TabIndex = 18
        Me.cmdModify_Sta.Text = "Mod"
        Me.ToolTip1.SetToolTip(Me.cmdModify_Sta, "Modify station")
        Me.cmdModify_Sta.UseVisualStyleBackColor = False
        '
        'cmdRemove_Cons
        '
        Me.cmdRemove_Cons.AutoSize = True
        Me.cmdRemove_Cons.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove_Cons.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove_Cons.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove_Cons.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove_Cons.Location = New System.Drawing.Point(100, 158)
        Me.cmdRemove_Cons.Name = "cmdRemove_Cons"
        Me.cmdRemove_Cons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove_Cons.Size = New System.Drawing.Size(43, 24)
        Me.cmdRemove_Cons.TabIndex = 27
        Me.cmdRemove_Cons.Text = "Rem"
        Me.ToolTip1.SetToolTip(Me.cmdRemove_Cons, "Remove constellation")
        Me.cmdRemove_Cons.UseVisualStyleBackColor = False
        '
        'cmdModify_Cons
        '
        Me.cmdModify_Cons.AutoSize = True
        Me.cmdModify_Cons.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModify_Cons.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModify_Cons.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModify_Cons.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModify_Cons.Location = New System.Drawing.Point(55, 158)
        Me.cmdModify_Cons.Name = "cmdModify_Cons"
        Me.cmdModify_Cons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModify_Cons.Size = New System.Drawing.Size(40, 24)
        Me.cmdModify_Cons.TabIndex = 26
        Me.cmdModify_Cons.Text = "Mod"
        Me.ToolTip1.SetToolTip(Me.cmdModify_Cons, "Modify constellation")
        Me.cmdModify_Cons.UseVisualStyleBackColor = False
        '
        'cmdCons_New
        '
        Me.cmdCons_New.AutoSize = True
        Me.cmdCons_New.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCons_New.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCons_New.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCons_New.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCons_New.Location = New System.Drawing.Point(9, 158)
        Me.cmdCons_New.Name = "cmdCons_New"
        Me.cmdCons_New.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCons_New.Size = New System.Drawing.Size(41, 24)
        Me.cmdCons_New.TabIndex = 25
        Me.cmdCons_New.Text = "New"
        Me.ToolTip1.SetToolTip(Me.cmdCons_New, "Create new constellation")
        Me.cmdCons_New.UseVisualStyleBackColor = False
        '
        'cmdRemove_Sat
        '
        Me.cmdRemove_Sat.AutoSize = True
        Me.cmdRemove_Sat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove_Sat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove_Sat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove_Sat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove_Sat.Location = New System.Drawing.Point(100, 158)
        Me.cmdRemove_Sat.Name = "cmdRemove_Sat"
        Me.cmdRemove_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove_Sat.Size = New System.Drawing.Size(43, 23)
        Me.cmdRemove_Sat.TabIndex = 24
        Me.cmdRemove_Sat.Text = "Rem"
        Me.ToolTip1.SetToolTip(Me.cmdRemove_Sat, "Remove satellite")
        Me.cmdRemove_Sat.UseVisualStyleBackColor = False
        '
        'cmdModify_Sat
        '
        Me.cmdModify_Sat.AutoSize = True
        Me.cmdModify_Sat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModify_Sat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModify_Sat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModify_Sat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModify_Sat.Location = New System.Drawing.Point(55, 158)
        Me.cmdModify_Sat.Name = "cmdModify_Sat"
        Me.cmdModify_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModify_Sat.Size = New System.Drawing.Size(40, 23)
        Me.cmdModify_Sat.TabIndex = 7
        Me.cmdModify_Sat.Text = "Mod"
        Me.ToolTip1.SetToolTip(Me.cmdModify_Sat, "Modify satellite")
        Me.cmdModify_Sat.UseVisualStyleBackColor = False
        '
        'cmdSat_New
        '
        Me.cmdSat_New.AutoSize = True
        Me.cmdSat_New.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSat_New.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSat_New.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSat_New.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSat_New.Location = New System.Drawing.Point(9, 158)
        Me.cmdSat_New.Name = "cmdSat_New"
        Me.cmdSat_New.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSat_New.Size = New System.Drawing.Size(41, 23)
        Me.cmdSat_New.TabIndex = 2
        Me.cmdSat_New.Text = "New"
        Me.ToolTip1.SetToolTip(Me.cmdSat_New, "Create new satellite")
        Me.cmdSat_New.UseVisualStyleBackColor = False
        '
        'cmdDisplaySet
        '
        Me.cmdDisplaySet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDisplaySet.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDisplaySet.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDisplaySet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDisplaySet.Location = New System.Drawing.Point(43, 92)
        Me.cmdDisplaySet.Name = "cmdDisplaySet"
        Me.cmdDisplaySet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDisplaySet.Size = New System.Drawing.Size(151, 24)
        Me.cmdDisplaySet.TabIndex = 40
        Me.cmdDisplaySet.Text = "Display settings"
        Me.ToolTip1.SetToolTip(Me.cmdDisplaySet, "Create new satellite")
        Me.cmdDisplaySet.UseVisualStyleBackColor = False
        '
        'cmdLink_New
        '
        Me.cmdLink_New.AutoSize = True
        Me.cmdLink_New.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLink_New.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLink_New.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLink_New.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLink_New.Location = New System.Drawing.Point(9, 158)
        Me.cmdLink_New.Name = "cmdLink_New"
        Me.cmdLink_New.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLink_New.Size = New System.Drawing.Size(41, 23)
        Me.cmdLink_New.TabIndex = 20
        Me.cmdLink_New.Text = "New"
        Me.ToolTip1.SetToolTip(Me.cmdLink_New, "Create new RF link")
        Me.cmdLink_New.UseVisualStyleBackColor = False
        '
        'cmdModify_Link
        '
        Me.cmdModify_Link.AutoSize = True
        Me.cmdModify_Link.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModify_Link.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModify_Link.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModify_Link.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModify_Link.Location = New System.Drawing.Point(55, 158)
        Me.cmdModify_Link.Name = "cmdModify_Link"
        Me.cmdModify_Link.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModify_Link.Size = New System.Drawing.Size(40, 23)
        Me.cmdModify_Link.TabIndex = 21
        Me.cmdModify_Link.Text = "Mod"
        Me.ToolTip1.SetToolTip(Me.cmdModify_Link, "Modify RF link")
        Me.cmdModify_Link.UseVisualStyleBackColor = False
        '
        'cmdRemove_Link
        '
        Me.cmdRemove_Link.AutoSize = True
        Me.cmdRemove_Link.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove_Link.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemove_Link.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove_Link.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove_Link.Location = New System.Drawing.Point(100, 158)
        Me.cmdRemove_Link.Name = "cmdRemove_Link"
        Me.cmdRemove_Link.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemove_Link.Size = New System.Drawing.Size(43, 23)
        Me.cmdRemove_Link.TabIndex = 22
        Me.cmdRemove_Link.Text = "Rem"
        Me.ToolTip1.SetToolTip(Me.cmdRemove_Link, "Remove RF link")
        Me.cmdRemove_Link.UseVisualStyleBackColor = False
        '
        'fraPosAcces
        '
        Me.fraPosAcces.BackColor = System.Drawing.SystemColors.Control
        Me.fraPosAcces.Controls.Add(Me.txtDynDisplaySta)
        Me.fraPosAcces.Controls.Add(Me.txtDynDisplSat)
        Me.fraPosAcces.Controls.Add(Me.optSatDisplay_0)
        Me.fraPosAcces.Controls.Add(Me.optSatDisplay_1)
        Me.fraPosAcces.Controls.Add(Me.optSatDisplay_2)
        Me.fraPosAcces.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPosAcces.ForeColor = System.Drawing.Color.Brown
        Me.fraPosAcces.Location = New System.Drawing.Point(655, 683)
        Me.fraPosAcces.Name = "fraPosAcces"
        Me.fraPosAcces.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPosAcces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPosAcces.Size = New System.Drawing.Size(422, 188)
        Me.fraPosAcces.TabIndex = 46
        Me.fraPosAcces.TabStop = False
        Me.fraPosAcces.Text = "Position/Access"
        '
        'txtDynDisplaySta
        '
        Me.txtDynDisplaySta.AcceptsReturn = True
        Me.txtDynDisplaySta.BackColor = System.Drawing.SystemColors.Window
        Me.txtDynDisplaySta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDynDisplaySta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDynDisplaySta.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDynDisplaySta.ForeColor = System.Drawing.Color.Black
        Me.txtDynDisplaySta.Location = New System.Drawing.Point(215, 23)
        Me.txtDynDisplaySta.MaxLength = 0
        Me.txtDynDisplaySta.Multiline = True
        Me.txtDynDisplaySta.Name = "txtDynDisplaySta"
        Me.txtDynDisplaySta.ReadOnly = True
        Me.txtDynDisplaySta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDynDisplaySta.Size = New System.Drawing.Size(194, 151)
        Me.txtDynDisplaySta.TabIndex = 51
        '
        'txtDynDisplSat
        '
        Me.txtDynDisplSat.AcceptsReturn = True
        Me.txtDynDisplSat.BackColor = System.Drawing.SystemColors.Window
        Me.txtDynDisplSat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDynDisplSat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDynDisplSat.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDynDisplSat.ForeColor = System.Drawing.Color.Black
        Me.txtDynDisplSat.Location = New System.Drawing.Point(15, 23)
        Me.txtDynDisplSat.MaxLength = 0
        Me.txtDynDisplSat.Multiline = True
        Me.txtDynDisplSat.Name = "txtDynDisplSat"
        Me.txtDynDisplSat.ReadOnly = True
        Me.txtDynDisplSat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDynDisplSat.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDynDisplSat.Size = New System.Drawing.Size(194, 123)
        Me.txtDynDisplSat.TabIndex = 50
        Me.txtDynDisplSat.Text = "S-major axis 35000.0 km"
        '
        'optSatDisplay_0
        '
        Me.optSatDisplay_0.Appearance = System.Windows.Forms.Appearance.Button
        Me.optSatDisplay_0.BackColor = System.Drawing.SystemColors.Control
        Me.optSatDisplay_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSatDisplay_0.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSatDisplay_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSatDisplay_0.Location = New System.Drawing.Point(15, 158)
        Me.optSatDisplay_0.Name = "optSatDisplay_0"
        Me.optSatDisplay_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSatDisplay_0.Size = New System.Drawing.Size(56, 23)
        Me.optSatDisplay_0.TabIndex = 49
        Me.optSatDisplay_0.TabStop = True
        Me.optSatDisplay_0.Text = "XYZ"
        Me.optSatDisplay_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optSatDisplay_0.UseVisualStyleBackColor = False
        '
        'optSatDisplay_1
        '
        Me.optSatDisplay_1.Appearance = System.Windows.Forms.Appearance.Button
        Me.optSatDisplay_1.AutoSize = True
        Me.optSatDisplay_1.BackColor = System.Drawing.SystemColors.Control
        Me.optSatDisplay_1.Checked = True
        Me.optSatDisplay_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSatDisplay_1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSatDisplay_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSatDisplay_1.Location = New System.Drawing.Point(75, 158)
        Me.optSatDisplay_1.Name = "optSatDisplay_1"
        Me.optSatDisplay_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSatDisplay_1.Size = New System.Drawing.Size(70, 23)
        Me.optSatDisplay_1.TabIndex = 48
        Me.optSatDisplay_1.TabStop = True
        Me.optSatDisplay_1.Text = "Orb Elem"
        Me.optSatDisplay_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optSatDisplay_1.UseVisualStyleBackColor = False
        '
        'optSatDisplay_2
        '
        Me.optSatDisplay_2.Appearance = System.Windows.Forms.Appearance.Button
        Me.optSatDisplay_2.BackColor = System.Drawing.SystemColors.Control
        Me.optSatDisplay_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSatDisplay_2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSatDisplay_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSatDisplay_2.Location = New System.Drawing.Point(149, 158)
        Me.optSatDisplay_2.Name = "optSatDisplay_2"
        Me.optSatDisplay_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSatDisplay_2.Size = New System.Drawing.Size(56, 23)
        Me.optSatDisplay_2.TabIndex = 47
        Me.optSatDisplay_2.TabStop = True
        Me.optSatDisplay_2.Text = "LLA"
        Me.optSatDisplay_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optSatDisplay_2.UseVisualStyleBackColor = False
        '
        'fraDisplay
        '
        Me.fraDisplay.BackColor = System.Drawing.SystemColors.Control
        Me.fraDisplay.Controls.Add(Me.cmdDisplaySet)
        Me.fraDisplay.Controls.Add(Me.zlbl_3)
        Me.fraDisplay.Controls.Add(Me.zlbl_5)
        Me.fraDisplay.Controls.Add(Me.zlbl_4)
        Me.fraDisplay.Controls.Add(Me.zlbl_2)
        Me.fraDisplay.Controls.Add(Me.optView_3)
        Me.fraDisplay.Controls.Add(Me.optView_0)
        Me.fraDisplay.Controls.Add(Me.optView_1)
        Me.fraDisplay.Controls.Add(Me.optView_2)
        Me.fraDisplay.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDisplay.ForeColor = System.Drawing.Color.Brown
        Me.fraDisplay.Location = New System.Drawing.Point(117, 12)
        Me.fraDisplay.Name = "fraDisplay"
        Me.fraDisplay.Padding = New System.Windows.Forms.Padding(0)
        Me.fraDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDisplay.Size = New System.Drawing.Size(236, 124)
        Me.fraDisplay.TabIndex = 29
        Me.fraDisplay.TabStop = False
        Me.fraDisplay.Text = "Display"
        '
        'zlbl_3
        '
        Me.zlbl_3.AutoSize = True
        Me.zlbl_3.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_3.Location = New System.Drawing.Point(41, 64)
        Me.zlbl_3.Name = "zlbl_3"
        Me.zlbl_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_3.Size = New System.Drawing.Size(73, 13)
        Me.zlbl_3.TabIndex = 39
        Me.zlbl_3.Text = "From space"
        Me.zlbl_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_5
        '
        Me.zlbl_5.AutoSize = True
        Me.zlbl_5.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_5.Location = New System.Drawing.Point(149, 63)
        Me.zlbl_5.Name = "zlbl_5"
        Me.zlbl_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_5.Size = New System.Drawing.Size(78, 13)
        Me.zlbl_5.TabIndex = 39
        Me.zlbl_5.Text = "From station"
        Me.zlbl_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_4
        '
        Me.zlbl_4.AutoSize = True
        Me.zlbl_4.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_4.Location = New System.Drawing.Point(149, 32)
        Me.zlbl_4.Name = "zlbl_4"
        Me.zlbl_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_4.Size = New System.Drawing.Size(84, 13)
        Me.zlbl_4.TabIndex = 39
        Me.zlbl_4.Text = "From satellite"
        Me.zlbl_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_2
        '
        Me.zlbl_2.AutoSize = True
        Me.zlbl_2.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_2.Location = New System.Drawing.Point(41, 32)
        Me.zlbl_2.Name = "zlbl_2"
        Me.zlbl_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_2.Size = New System.Drawing.Size(73, 13)
        Me.zlbl_2.TabIndex = 39
        Me.zlbl_2.Text = "Planisphere"
        Me.zlbl_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fraSimulation
        '
        Me.fraSimulation.BackColor = System.Drawing.SystemColors.Control
        Me.fraSimulation.Controls.Add(Me.cmdOneBack)
        Me.fraSimulation.Controls.Add(Me.cmdOneFwd)
        Me.fraSimulation.Controls.Add(Me.cmdPause)
        Me.fraSimulation.Controls.Add(Me.updwTimeStep)
        Me.fraSimulation.Controls.Add(Me.cmdFwd)
        Me.fraSimulation.Controls.Add(Me.cmdStop)
        Me.fraSimulation.Controls.Add(Me.zlbl_8)
        Me.fraSimulation.Controls.Add(Me.txt_date_debut)
        Me.fraSimulation.Controls.Add(Me.lblDate)
        Me.fraSimulation.Controls.Add(Me.zlbl_9)
        Me.fraSimulation.Controls.Add(Me.zlbl_1)
        Me.fraSimulation.Controls.Add(Me.SimTrackBar)
        Me.fraSimulation.Controls.Add(Me.cmdReverse)
        Me.fraSimulation.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSimulation.ForeColor = System.Drawing.Color.Brown
        Me.fraSimulation.Location = New System.Drawing.Point(362, 12)
        Me.fraSimulation.Name = "fraSimulation"
        Me.fraSimulation.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSimulation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSimulation.Size = New System.Drawing.Size(362, 124)
        Me.fraSimulation.TabIndex = 8
        Me.fraSimulation.TabStop = False
        Me.fraSimulation.Text = "Simulation"
        '
        'cmdOneBack
        '
        Me.cmdOneBack.AutoSize = True
        Me.cmdOneBack.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOneBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOneBack.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdOneBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOneBack.Image = CType(resources.GetObject("cmdOneBack.Image"), System.Drawing.Image)
        Me.cmdOneBack.Location = New System.Drawing.Point(12, 22)
        Me.cmdOneBack.Name = "cmdOneBack"
        Me.cmdOneBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOneBack.Size = New System.Drawing.Size(33, 33)
        Me.cmdOneBack.TabIndex = 53
        Me.cmdOneBack.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdOneBack.UseVisualStyleBackColor = False
        '
        'cmdOneFwd
        '
        Me.cmdOneFwd.AutoSize = True
        Me.cmdOneFwd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOneFwd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOneFwd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdOneFwd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOneFwd.Image = CType(resources.GetObject("cmdOneFwd.Image"), System.Drawing.Image)
        Me.cmdOneFwd.Location = New System.Drawing.Point(193, 22)
        Me.cmdOneFwd.Name = "cmdOneFwd"
        Me.cmdOneFwd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOneFwd.Size = New System.Drawing.Size(33, 33)
        Me.cmdOneFwd.TabIndex = 57
        Me.cmdOneFwd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdOneFwd.UseVisualStyleBackColor = False
        '
        'cmdPause
        '
        Me.cmdPause.AutoSize = True
        Me.cmdPause.BackColor = System.Drawing.Color.White
        Me.cmdPause.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPause.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPause.Image = CType(resources.GetObject("cmdPause.Image"), System.Drawing.Image)
        Me.cmdPause.Location = New System.Drawing.Point(120, 22)
        Me.cmdPause.Name = "cmdPause"
        Me.cmdPause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPause.Size = New System.Drawing.Size(33, 33)
        Me.cmdPause.TabIndex = 54
        Me.cmdPause.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPause.UseVisualStyleBackColor = False
        '
        'updwTimeStep
        '
        Me.updwTimeStep.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updwTimeStep.Items.Add("600 s")
        Me.updwTimeStep.Items.Add("300 s")
        Me.updwTimeStep.Items.Add("180 s")
        Me.updwTimeStep.Items.Add("60 s")
        Me.updwTimeStep.Items.Add("10 s")
        Me.updwTimeStep.Items.Add("5 s")
        Me.updwTimeStep.Items.Add("1 s")
        Me.updwTimeStep.Location = New System.Drawing.Point(280, 63)
        Me.updwTimeStep.Name = "updwTimeStep"
        Me.updwTimeStep.Size = New System.Drawing.Size(68, 23)
        Me.updwTimeStep.TabIndex = 52
        Me.updwTimeStep.Text = "60 s"
        Me.updwTimeStep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdFwd
        '
        Me.cmdFwd.AutoSize = True
        Me.cmdFwd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFwd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFwd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdFwd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFwd.Image = CType(resources.GetObject("cmdFwd.Image"), System.Drawing.Image)
        Me.cmdFwd.Location = New System.Drawing.Point(156, 22)
        Me.cmdFwd.Name = "cmdFwd"
        Me.cmdFwd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFwd.Size = New System.Drawing.Size(33, 33)
        Me.cmdFwd.TabIndex = 56
        Me.cmdFwd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdFwd.UseVisualStyleBackColor = False
        '
        'cmdStop
        '
        Me.cmdStop.AutoSize = True
        Me.cmdStop.BackColor = System.Drawing.Color.White
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Image = CType(resources.GetObject("cmdStop.Image"), System.Drawing.Image)
        Me.cmdStop.Location = New System.Drawing.Point(84, 22)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(33, 33)
        Me.cmdStop.TabIndex = 55
        Me.cmdStop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdStop.UseVisualStyleBackColor = False
        '
        'zlbl_8
        '
        Me.zlbl_8.AutoSize = True
        Me.zlbl_8.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_8.Location = New System.Drawing.Point(242, 66)
        Me.zlbl_8.Name = "zlbl_8"
        Me.zlbl_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_8.Size = New System.Drawing.Size(39, 16)
        Me.zlbl_8.TabIndex = 51
        Me.zlbl_8.Text = "Step"
        Me.zlbl_8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_date_debut
        '
        Me.txt_date_debut.CalendarTitleBackColor = System.Drawing.Color.SteelBlue
        Me.txt_date_debut.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.txt_date_debut.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_date_debut.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txt_date_debut.Location = New System.Drawing.Point(51, 63)
        Me.txt_date_debut.Name = "txt_date_debut"
        Me.txt_date_debut.Size = New System.Drawing.Size(184, 23)
        Me.txt_date_debut.TabIndex = 50
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.White
        Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDate.Location = New System.Drawing.Point(143, 94)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDate.Size = New System.Drawing.Size(162, 21)
        Me.lblDate.TabIndex = 49
        Me.lblDate.Text = " 23/09/2005 00:00:00"
        '
        'zlbl_9
        '
        Me.zlbl_9.AutoSize = True
        Me.zlbl_9.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_9.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_9.Location = New System.Drawing.Point(9, 67)
        Me.zlbl_9.Name = "zlbl_9"
        Me.zlbl_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_9.Size = New System.Drawing.Size(42, 16)
        Me.zlbl_9.TabIndex = 48
        Me.zlbl_9.Text = "Start"
        Me.zlbl_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_1
        '
        Me.zlbl_1.AutoSize = True
        Me.zlbl_1.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_1.Location = New System.Drawing.Point(48, 95)
        Me.zlbl_1.Name = "zlbl_1"
        Me.zlbl_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_1.Size = New System.Drawing.Size(92, 16)
        Me.zlbl_1.TabIndex = 48
        Me.zlbl_1.Text = "Current date"
        Me.zlbl_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SimTrackBar
        '
        Me.SimTrackBar.AutoSize = False
        Me.SimTrackBar.BackColor = System.Drawing.SystemColors.Control
        Me.SimTrackBar.Location = New System.Drawing.Point(234, 28)
        Me.SimTrackBar.Maximum = 120
        Me.SimTrackBar.Name = "SimTrackBar"
        Me.SimTrackBar.Size = New System.Drawing.Size(121, 25)
        Me.SimTrackBar.TabIndex = 29
        Me.SimTrackBar.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'fraSta
        '
        Me.fraSta.BackColor = System.Drawing.SystemColors.Control
        Me.fraSta.Controls.Add(Me.cmdSta_New)
        Me.fraSta.Controls.Add(Me.cmdRemove_Sta)
        Me.fraSta.Controls.Add(Me.cmdModify_Sta)
        Me.fraSta.Controls.Add(Me.lstSta)
        Me.fraSta.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSta.ForeColor = System.Drawing.Color.Brown
        Me.fraSta.Location = New System.Drawing.Point(334, 683)
        Me.fraSta.Name = "fraSta"
        Me.fraSta.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSta.Size = New System.Drawing.Size(150, 188)
        Me.fraSta.TabIndex = 5
        Me.fraSta.TabStop = False
        Me.fraSta.Text = "Ground stations"
        '
        'lstSta
        '
        Me.lstSta.BackColor = System.Drawing.SystemColors.Window
        Me.lstSta.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSta.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSta.ItemHeight = 14
        Me.lstSta.Location = New System.Drawing.Point(9, 22)
        Me.lstSta.Name = "lstSta"
        Me.lstSta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSta.Size = New System.Drawing.Size(132, 130)
        Me.lstSta.TabIndex = 6
        '
        'fraCons
        '
        Me.fraCons.BackColor = System.Drawing.SystemColors.Control
        Me.fraCons.Controls.Add(Me.cmdRemove_Cons)
        Me.fraCons.Controls.Add(Me.cmdModify_Cons)
        Me.fraCons.Controls.Add(Me.cmdCons_New)
        Me.fraCons.Controls.Add(Me.lstCons)
        Me.fraCons.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCons.ForeColor = System.Drawing.Color.Brown
        Me.fraCons.Location = New System.Drawing.Point(175, 683)
        Me.fraCons.Name = "fraCons"
        Me.fraCons.Padding = New System.Windows.Forms.Padding(0)
        Me.fraCons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCons.Size = New System.Drawing.Size(150, 188)
        Me.fraCons.TabIndex = 3
        Me.fraCons.TabStop = False
        Me.fraCons.Text = "Constellations"
        '
        'lstCons
        '
        Me.lstCons.BackColor = System.Drawing.SystemColors.Window
        Me.lstCons.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCons.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCons.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCons.ItemHeight = 14
        Me.lstCons.Location = New System.Drawing.Point(9, 22)
        Me.lstCons.Name = "lstCons"
        Me.lstCons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCons.Size = New System.Drawing.Size(132, 130)
        Me.lstCons.TabIndex = 4
        '
        'fraSat
        '
        Me.fraSat.BackColor = System.Drawing.SystemColors.Control
        Me.fraSat.Controls.Add(Me.cmdRemove_Sat)
        Me.fraSat.Controls.Add(Me.cmdModify_Sat)
        Me.fraSat.Controls.Add(Me.cmdSat_New)
        Me.fraSat.Controls.Add(Me.lstSat)
        Me.fraSat.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSat.ForeColor = System.Drawing.Color.Brown
        Me.fraSat.Location = New System.Drawing.Point(15, 684)
        Me.fraSat.Name = "fraSat"
        Me.fraSat.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSat.Size = New System.Drawing.Size(150, 188)
        Me.fraSat.TabIndex = 0
        Me.fraSat.TabStop = False
        Me.fraSat.Text = "Satellites"
        '
        'lstSat
        '
        Me.lstSat.BackColor = System.Drawing.SystemColors.Window
        Me.lstSat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSat.ItemHeight = 14
        Me.lstSat.Location = New System.Drawing.Point(9, 22)
        Me.lstSat.Name = "lstSat"
        Me.lstSat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSat.Size = New System.Drawing.Size(132, 130)
        Me.lstSat.TabIndex = 1
        '
        'picMap
        '
        Me.picMap.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.picMap.Location = New System.Drawing.Point(17, 147)
        Me.picMap.Name = "picMap"
        Me.picMap.Size = New System.Drawing.Size(1060, 530)
        Me.picMap.TabIndex = 50
        Me.picMap.TabStop = False
        '
        'displayRefresh
        '
        Me.displayRefresh.Enabled = True
        Me.displayRefresh.Interval = 1000
        '
        'tmrSendData
        '
        Me.tmrSendData.Enabled = True
        Me.tmrSendData.Interval = 1
        '
        'fraProject
        '
        Me.fraProject.Controls.Add(Me.zlbl_18)
        Me.fraProject.Controls.Add(Me.zlbl_7)
        Me.fraProject.Controls.Add(Me.zlbl_17)
        Me.fraProject.Controls.Add(Me.zlbl_16)
        Me.fraProject.Controls.Add(Me.cmdQuit)
        Me.fraProject.Controls.Add(Me.cmdNew)
        Me.fraProject.Controls.Add(Me.cmdOpen)
        Me.fraProject.Controls.Add(Me.cmdSave)
        Me.fraProject.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraProject.ForeColor = System.Drawing.Color.Brown
        Me.fraProject.Location = New System.Drawing.Point(16, 12)
        Me.fraProject.Name = "fraProject"
        Me.fraProject.Size = New System.Drawing.Size(95, 124)
        Me.fraProject.TabIndex = 52
        Me.fraProject.TabStop = False
        Me.fraProject.Text = "Project"
        '
        'zlbl_18
        '
        Me.zlbl_18.AutoSize = True
        Me.zlbl_18.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_18.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_18.Location = New System.Drawing.Point(52, 100)
        Me.zlbl_18.Name = "zlbl_18"
        Me.zlbl_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_18.Size = New System.Drawing.Size(30, 13)
        Me.zlbl_18.TabIndex = 18
        Me.zlbl_18.Text = "Quit"
        Me.zlbl_18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_7
        '
        Me.zlbl_7.AutoSize = True
        Me.zlbl_7.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_7.Location = New System.Drawing.Point(8, 49)
        Me.zlbl_7.Name = "zlbl_7"
        Me.zlbl_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_7.Size = New System.Drawing.Size(31, 13)
        Me.zlbl_7.TabIndex = 18
        Me.zlbl_7.Text = "New"
        Me.zlbl_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_17
        '
        Me.zlbl_17.AutoSize = True
        Me.zlbl_17.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_17.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_17.Location = New System.Drawing.Point(8, 100)
        Me.zlbl_17.Name = "zlbl_17"
        Me.zlbl_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_17.Size = New System.Drawing.Size(35, 13)
        Me.zlbl_17.TabIndex = 18
        Me.zlbl_17.Text = "Save"
        Me.zlbl_17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_16
        '
        Me.zlbl_16.AutoSize = True
        Me.zlbl_16.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_16.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_16.Location = New System.Drawing.Point(51, 49)
        Me.zlbl_16.Name = "zlbl_16"
        Me.zlbl_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_16.Size = New System.Drawing.Size(37, 13)
        Me.zlbl_16.TabIndex = 18
        Me.zlbl_16.Text = "Open"
        Me.zlbl_16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdQuit
        '
        Me.cmdQuit.Appearance = System.Windows.Forms.Appearance.Button
        Me.cmdQuit.AutoSize = True
        Me.cmdQuit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQuit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQuit.Image = CType(resources.GetObject("cmdQuit.Image"), System.Drawing.Image)
        Me.cmdQuit.Location = New System.Drawing.Point(55, 71)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQuit.Size = New System.Drawing.Size(26, 26)
        Me.cmdQuit.TabIndex = 17
        Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdQuit.UseVisualStyleBackColor = False
        '
        'cmdNew
        '
        Me.cmdNew.Appearance = System.Windows.Forms.Appearance.Button
        Me.cmdNew.AutoSize = True
        Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNew.Image = CType(resources.GetObject("cmdNew.Image"), System.Drawing.Image)
        Me.cmdNew.Location = New System.Drawing.Point(12, 22)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(26, 26)
        Me.cmdNew.TabIndex = 15
        Me.cmdNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'cmdOpen
        '
        Me.cmdOpen.Appearance = System.Windows.Forms.Appearance.Button
        Me.cmdOpen.AutoSize = True
        Me.cmdOpen.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpen.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpen.Image = CType(resources.GetObject("cmdOpen.Image"), System.Drawing.Image)
        Me.cmdOpen.Location = New System.Drawing.Point(55, 22)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpen.Size = New System.Drawing.Size(26, 26)
        Me.cmdOpen.TabIndex = 15
        Me.cmdOpen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdOpen.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.Appearance = System.Windows.Forms.Appearance.Button
        Me.cmdSave.AutoSize = True
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.Location = New System.Drawing.Point(12, 71)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(26, 26)
        Me.cmdSave.TabIndex = 16
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'fraAnalysis
        '
        Me.fraAnalysis.BackColor = System.Drawing.SystemColors.Control
        Me.fraAnalysis.Controls.Add(Me.zlbl_12)
        Me.fraAnalysis.Controls.Add(Me.zlbl_11)
        Me.fraAnalysis.Controls.Add(Me.zlbl_15)
        Me.fraAnalysis.Controls.Add(Me.zlbl_14)
        Me.fraAnalysis.Controls.Add(Me.zlbl_13)
        Me.fraAnalysis.Controls.Add(Me.zlbl_10)
        Me.fraAnalysis.Controls.Add(Me.cmdAnalyseLink)
        Me.fraAnalysis.Controls.Add(Me.cmdAnalyseEph)
        Me.fraAnalysis.Controls.Add(Me.cmdAnalyseCov)
        Me.fraAnalysis.Controls.Add(Me.cmdAnalyseMan)
        Me.fraAnalysis.Controls.Add(Me.cmdAnalyseAtt)
        Me.fraAnalysis.Controls.Add(Me.cmdAnalyseAcc)
        Me.fraAnalysis.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAnalysis.ForeColor = System.Drawing.Color.Brown
        Me.fraAnalysis.Location = New System.Drawing.Point(733, 10)
        Me.fraAnalysis.Name = "fraAnalysis"
        Me.fraAnalysis.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAnalysis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAnalysis.Size = New System.Drawing.Size(198, 124)
        Me.fraAnalysis.TabIndex = 29
        Me.fraAnalysis.TabStop = False
        Me.fraAnalysis.Text = "Analysis"
        '
        'zlbl_12
        '
        Me.zlbl_12.AutoSize = True
        Me.zlbl_12.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_12.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_12.Location = New System.Drawing.Point(40, 94)
        Me.zlbl_12.Name = "zlbl_12"
        Me.zlbl_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_12.Size = New System.Drawing.Size(62, 13)
        Me.zlbl_12.TabIndex = 39
        Me.zlbl_12.Text = "Coverage"
        Me.zlbl_12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_11
        '
        Me.zlbl_11.AutoSize = True
        Me.zlbl_11.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_11.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_11.Location = New System.Drawing.Point(144, 94)
        Me.zlbl_11.Name = "zlbl_11"
        Me.zlbl_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_11.Size = New System.Drawing.Size(51, 13)
        Me.zlbl_11.TabIndex = 39
        Me.zlbl_11.Text = "Attitude"
        Me.zlbl_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_15
        '
        Me.zlbl_15.AutoSize = True
        Me.zlbl_15.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_15.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_15.Location = New System.Drawing.Point(40, 63)
        Me.zlbl_15.Name = "zlbl_15"
        Me.zlbl_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_15.Size = New System.Drawing.Size(69, 13)
        Me.zlbl_15.TabIndex = 39
        Me.zlbl_15.Text = "Maneuvers"
        Me.zlbl_15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_14
        '
        Me.zlbl_14.AutoSize = True
        Me.zlbl_14.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_14.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_14.Location = New System.Drawing.Point(144, 63)
        Me.zlbl_14.Name = "zlbl_14"
        Me.zlbl_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_14.Size = New System.Drawing.Size(51, 13)
        Me.zlbl_14.TabIndex = 39
        Me.zlbl_14.Text = "RF links"
        Me.zlbl_14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_13
        '
        Me.zlbl_13.AutoSize = True
        Me.zlbl_13.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_13.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_13.Location = New System.Drawing.Point(144, 32)
        Me.zlbl_13.Name = "zlbl_13"
        Me.zlbl_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_13.Size = New System.Drawing.Size(46, 13)
        Me.zlbl_13.TabIndex = 39
        Me.zlbl_13.Text = "Access"
        Me.zlbl_13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_10
        '
        Me.zlbl_10.AutoSize = True
        Me.zlbl_10.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_10.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_10.Location = New System.Drawing.Point(40, 32)
        Me.zlbl_10.Name = "zlbl_10"
        Me.zlbl_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_10.Size = New System.Drawing.Size(67, 13)
        Me.zlbl_10.TabIndex = 39
        Me.zlbl_10.Text = "Ephemeris"
        Me.zlbl_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdAnalyseLink
        '
        Me.cmdAnalyseLink.Appearance = System.Windows.Forms.Appearance.Button
        Me.cmdAnalyseLink.AutoSize = True
        Me.cmdAnalyseLink.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnalyseLink.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnalyseLink.Enabled = False
        Me.cmdAnalyseLink.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnalyseLink.Image = CType(resources.GetObject("cmdAnalyseLink.Image"), System.Drawing.Image)
        Me.cmdAnalyseLink.Location = New System.Drawing.Point(115, 56)
        Me.cmdAnalyseLink.Name = "cmdAnalyseLink"
        Me.cmdAnalyseLink.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnalyseLink.Size = New System.Drawing.Size(26, 26)
        Me.cmdAnalyseLink.TabIndex = 38
        Me.cmdAnalyseLink.TabStop = True
        Me.cmdAnalyseLink.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAnalyseLink.UseVisualStyleBackColor = False
        '
        'cmdAnalyseEph
        '
        Me.cmdAnalyseEph.Appearance = System.Windows.Forms.Appearance.Button
        Me.cmdAnalyseEph.AutoSize = True
        Me.cmdAnalyseEph.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnalyseEph.Checked = True
        Me.cmdAnalyseEph.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnalyseEph.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnalyseEph.Image = CType(resources.GetObject("cmdAnalyseEph.Image"), System.Drawing.Image)
        Me.cmdAnalyseEph.Location = New System.Drawing.Point(11, 25)
        Me.cmdAnalyseEph.Name = "cmdAnalyseEph"
        Me.cmdAnalyseEph.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnalyseEph.Size = New System.Drawing.Size(26, 26)
        Me.cmdAnalyseEph.TabIndex = 32
        Me.cmdAnalyseEph.TabStop = True
        Me.cmdAnalyseEph.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAnalyseEph.UseVisualStyleBackColor = False
        '
        'cmdAnalyseCov
        '
        Me.cmdAnalyseCov.Appearance = System.Windows.Forms.Appearance.Button
        Me.cmdAnalyseCov.AutoSize = True
        Me.cmdAnalyseCov.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnalyseCov.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnalyseCov.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnalyseCov.Image = CType(resources.GetObject("cmdAnalyseCov.Image"), System.Drawing.Image)
        Me.cmdAnalyseCov.Location = New System.Drawing.Point(11, 88)
        Me.cmdAnalyseCov.Name = "cmdAnalyseCov"
        Me.cmdAnalyseCov.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnalyseCov.Size = New System.Drawing.Size(26, 26)
        Me.cmdAnalyseCov.TabIndex = 31
        Me.cmdAnalyseCov.TabStop = True
        Me.cmdAnalyseCov.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAnalyseCov.UseVisualStyleBackColor = False
        '
        'cmdAnalyseMan
        '
        Me.cmdAnalyseMan.Appearance = System.Windows.Forms.Appearance.Button
        Me.cmdAnalyseMan.AutoSize = True
        Me.cmdAnalyseMan.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnalyseMan.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnalyseMan.Enabled = False
        Me.cmdAnalyseMan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnalyseMan.Image = CType(resources.GetObject("cmdAnalyseMan.Image"), System.Drawing.Image)
        Me.cmdAnalyseMan.Location = New System.Drawing.Point(11, 56)
        Me.cmdAnalyseMan.Name = "cmdAnalyseMan"
        Me.cmdAnalyseMan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnalyseMan.Size = New System.Drawing.Size(26, 26)
        Me.cmdAnalyseMan.TabIndex = 30
        Me.cmdAnalyseMan.TabStop = True
        Me.cmdAnalyseMan.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAnalyseMan.UseVisualStyleBackColor = False
        '
        'cmdAnalyseAtt
        '
        Me.cmdAnalyseAtt.Appearance = System.Windows.Forms.Appearance.Button
        Me.cmdAnalyseAtt.AutoSize = True
        Me.cmdAnalyseAtt.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnalyseAtt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnalyseAtt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnalyseAtt.Image = CType(resources.GetObject("cmdAnalyseAtt.Image"), System.Drawing.Image)
        Me.cmdAnalyseAtt.Location = New System.Drawing.Point(115, 87)
        Me.cmdAnalyseAtt.Name = "cmdAnalyseAtt"
        Me.cmdAnalyseAtt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnalyseAtt.Size = New System.Drawing.Size(26, 26)
        Me.cmdAnalyseAtt.TabIndex = 31
        Me.cmdAnalyseAtt.TabStop = True
        Me.cmdAnalyseAtt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAnalyseAtt.UseVisualStyleBackColor = False
        '
        'cmdAnalyseAcc
        '
        Me.cmdAnalyseAcc.Appearance = System.Windows.Forms.Appearance.Button
        Me.cmdAnalyseAcc.AutoSize = True
        Me.cmdAnalyseAcc.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnalyseAcc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnalyseAcc.Enabled = False
        Me.cmdAnalyseAcc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnalyseAcc.Image = CType(resources.GetObject("cmdAnalyseAcc.Image"), System.Drawing.Image)
        Me.cmdAnalyseAcc.Location = New System.Drawing.Point(115, 25)
        Me.cmdAnalyseAcc.Name = "cmdAnalyseAcc"
        Me.cmdAnalyseAcc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnalyseAcc.Size = New System.Drawing.Size(26, 27)
        Me.cmdAnalyseAcc.TabIndex = 30
        Me.cmdAnalyseAcc.TabStop = True
        Me.cmdAnalyseAcc.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAnalyseAcc.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.zlbl_20)
        Me.GroupBox1.Controls.Add(Me.zlbl_19)
        Me.GroupBox1.Controls.Add(Me.cmdToolDate)
        Me.GroupBox1.Controls.Add(Me.cmdToolTle)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Brown
        Me.GroupBox1.Location = New System.Drawing.Point(937, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(83, 123)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tools"
        '
        'zlbl_20
        '
        Me.zlbl_20.AutoSize = True
        Me.zlbl_20.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_20.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_20.Location = New System.Drawing.Point(7, 103)
        Me.zlbl_20.Name = "zlbl_20"
        Me.zlbl_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_20.Size = New System.Drawing.Size(69, 13)
        Me.zlbl_20.TabIndex = 39
        Me.zlbl_20.Text = "TLE format"
        Me.zlbl_20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_19
        '
        Me.zlbl_19.BackColor = System.Drawing.Color.Transparent
        Me.zlbl_19.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_19.Location = New System.Drawing.Point(4, 47)
        Me.zlbl_19.Name = "zlbl_19"
        Me.zlbl_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_19.Size = New System.Drawing.Size(73, 27)
        Me.zlbl_19.TabIndex = 39
        Me.zlbl_19.Text = "Date conversion"
        Me.zlbl_19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdToolDate
        '
        Me.cmdToolDate.Appearance = System.Windows.Forms.Appearance.Button
        Me.cmdToolDate.AutoSize = True
        Me.cmdToolDate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdToolDate.Checked = True
        Me.cmdToolDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdToolDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdToolDate.Image = CType(resources.GetObject("cmdToolDate.Image"), System.Drawing.Image)
        Me.cmdToolDate.Location = New System.Drawing.Point(28, 21)
        Me.cmdToolDate.Name = "cmdToolDate"
        Me.cmdToolDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdToolDate.Size = New System.Drawing.Size(26, 27)
        Me.cmdToolDate.TabIndex = 32
        Me.cmdToolDate.TabStop = True
        Me.cmdToolDate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdToolDate.UseVisualStyleBackColor = False
        '
        'cmdToolTle
        '
        Me.cmdToolTle.Appearance = System.Windows.Forms.Appearance.Button
        Me.cmdToolTle.AutoSize = True
        Me.cmdToolTle.BackColor = System.Drawing.SystemColors.Control
        Me.cmdToolTle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdToolTle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdToolTle.Image = CType(resources.GetObject("cmdToolTle.Image"), System.Drawing.Image)
        Me.cmdToolTle.Location = New System.Drawing.Point(28, 76)
        Me.cmdToolTle.Name = "cmdToolTle"
        Me.cmdToolTle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdToolTle.Size = New System.Drawing.Size(26, 27)
        Me.cmdToolTle.TabIndex = 31
        Me.cmdToolTle.TabStop = True
        Me.cmdToolTle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdToolTle.UseVisualStyleBackColor = False
        '
        'lstLink
        '
        Me.lstLink.BackColor = System.Drawing.SystemColors.Window
        Me.lstLink.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstLink.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLink.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstLink.ItemHeight = 14
        Me.lstLink.Location = New System.Drawing.Point(9, 22)
        Me.lstLink.Name = "lstLink"
        Me.lstLink.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstLink.Size = New System.Drawing.Size(132, 130)
        Me.lstLink.TabIndex = 34
        '
        'fraLinks
        '
        Me.fraLinks.BackColor = System.Drawing.SystemColors.Control
        Me.fraLinks.Controls.Add(Me.lstLink)
        Me.fraLinks.Controls.Add(Me.cmdRemove_Link)
        Me.fraLinks.Controls.Add(Me.cmdModify_Link)
        Me.fraLinks.Controls.Add(Me.cmdLink_New)
        Me.fraLinks.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLinks.ForeColor = System.Drawing.Color.Brown
        Me.fraLinks.Location = New System.Drawing.Point(495, 683)
        Me.fraLinks.Name = "fraLinks"
        Me.fraLinks.Padding = New System.Windows.Forms.Padding(0)
        Me.fraLinks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLinks.Size = New System.Drawing.Size(150, 188)
        Me.fraLinks.TabIndex = 33
        Me.fraLinks.TabStop = False
        Me.fraLinks.Text = "Links"
        '
        'bt_about
        '
        Me.bt_about.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_about.Location = New System.Drawing.Point(1029, 64)
        Me.bt_about.Name = "bt_about"
        Me.bt_about.Size = New System.Drawing.Size(48, 30)
        Me.bt_about.TabIndex = 53
        Me.bt_about.Text = "About"
        Me.bt_about.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1094, 880)
        Me.Controls.Add(Me.bt_about)
        Me.Controls.Add(Me.fraProject)
        Me.Controls.Add(Me.picMap)
        Me.Controls.Add(Me.fraPosAcces)
        Me.Controls.Add(Me.fraLinks)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.fraAnalysis)
        Me.Controls.Add(Me.fraDisplay)
        Me.Controls.Add(Me.fraSimulation)
        Me.Controls.Add(Me.fraSta)
        Me.Controls.Add(Me.fraCons)
        Me.Controls.Add(Me.fraSat)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(7, 7)
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Satorb"
        Me.fraPosAcces.ResumeLayout(False)
        Me.fraPosAcces.PerformLayout()
        Me.fraDisplay.ResumeLayout(False)
        Me.fraDisplay.PerformLayout()
        Me.fraSimulation.ResumeLayout(False)
        Me.fraSimulation.PerformLayout()
        CType(Me.SimTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraSta.ResumeLayout(False)
        Me.fraSta.PerformLayout()
        Me.fraCons.ResumeLayout(False)
        Me.fraCons.PerformLayout()
        Me.fraSat.ResumeLayout(False)
        Me.fraSat.PerformLayout()
        CType(Me.picMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraProject.ResumeLayout(False)
        Me.fraProject.PerformLayout()
        Me.fraAnalysis.ResumeLayout(False)
        Me.fraAnalysis.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.fraLinks.ResumeLayout(False)
        Me.fraLinks.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
