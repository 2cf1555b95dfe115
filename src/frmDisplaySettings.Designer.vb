Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDisplaySettings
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
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents optMap_2 As System.Windows.Forms.RadioButton
    Public WithEvents optMap_1 As System.Windows.Forms.RadioButton
    Public WithEvents optMap_0 As System.Windows.Forms.RadioButton
    Public WithEvents zfra_6 As System.Windows.Forms.GroupBox
    Public WithEvents chkClouds As System.Windows.Forms.CheckBox
    Public WithEvents chkDayNight As System.Windows.Forms.CheckBox
    Public WithEvents zfra_3 As System.Windows.Forms.GroupBox
    Public WithEvents chkFitSat As System.Windows.Forms.CheckBox
    Public WithEvents chkIllumSat As System.Windows.Forms.CheckBox
    Public WithEvents chkTrSatZ As System.Windows.Forms.CheckBox
    Public WithEvents chkTrSatY As System.Windows.Forms.CheckBox
    Public WithEvents chkTrSatX As System.Windows.Forms.CheckBox
    Public WithEvents chkTrMoon As System.Windows.Forms.CheckBox
    Public WithEvents chkTrSun As System.Windows.Forms.CheckBox
    Public WithEvents chkTrHorizon As System.Windows.Forms.CheckBox
    Public WithEvents zfra_8 As System.Windows.Forms.GroupBox
    Public WithEvents chkShowSphere As System.Windows.Forms.CheckBox
    Public WithEvents chkShowSat As System.Windows.Forms.CheckBox
    Public WithEvents zfra_7 As System.Windows.Forms.GroupBox
    Public WithEvents chkSpecialVct_2 As System.Windows.Forms.CheckBox
    Public WithEvents chkSpecialVct_1 As System.Windows.Forms.CheckBox
    Public WithEvents chkSpecialVct_0 As System.Windows.Forms.CheckBox
    Public WithEvents zfra_4 As System.Windows.Forms.GroupBox
    Public WithEvents lstSatVectors As System.Windows.Forms.ListBox
    Public WithEvents lstStaVectors As System.Windows.Forms.ListBox
    Public WithEvents zlbl_3 As System.Windows.Forms.Label
    Public WithEvents zlbl_2 As System.Windows.Forms.Label
    Public WithEvents zfra_1 As System.Windows.Forms.GroupBox
    Public WithEvents cmbPrinAxis As System.Windows.Forms.ComboBox
    Public WithEvents cmbPrinOrient As System.Windows.Forms.ComboBox
    Public WithEvents cmbOptAxis As System.Windows.Forms.ComboBox
    Public WithEvents cmbOptOrient As System.Windows.Forms.ComboBox
    Public WithEvents cmbPrinID As System.Windows.Forms.ComboBox
    Public WithEvents cmbOptID As System.Windows.Forms.ComboBox
    Public WithEvents zlbl_1 As System.Windows.Forms.Label
    Public WithEvents zlbl_0 As System.Windows.Forms.Label
    Public WithEvents zfra_0 As System.Windows.Forms.GroupBox
    Public WithEvents zfra_2 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDisplaySettings))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.zfra_3 = New System.Windows.Forms.GroupBox()
        Me.zfra_6 = New System.Windows.Forms.GroupBox()
        Me.optMap_2 = New System.Windows.Forms.RadioButton()
        Me.optMap_1 = New System.Windows.Forms.RadioButton()
        Me.optMap_0 = New System.Windows.Forms.RadioButton()
        Me.chkClouds = New System.Windows.Forms.CheckBox()
        Me.chkDayNight = New System.Windows.Forms.CheckBox()
        Me.zfra_2 = New System.Windows.Forms.GroupBox()
        Me.chkFitSat = New System.Windows.Forms.CheckBox()
        Me.chkIllumSat = New System.Windows.Forms.CheckBox()
        Me.zfra_8 = New System.Windows.Forms.GroupBox()
        Me.chkTrSatZ = New System.Windows.Forms.CheckBox()
        Me.chkTrSatY = New System.Windows.Forms.CheckBox()
        Me.chkTrSatX = New System.Windows.Forms.CheckBox()
        Me.chkTrMoon = New System.Windows.Forms.CheckBox()
        Me.chkTrSun = New System.Windows.Forms.CheckBox()
        Me.chkTrHorizon = New System.Windows.Forms.CheckBox()
        Me.zfra_7 = New System.Windows.Forms.GroupBox()
        Me.chkShowSphere = New System.Windows.Forms.CheckBox()
        Me.chkShowSat = New System.Windows.Forms.CheckBox()
        Me.zfra_4 = New System.Windows.Forms.GroupBox()
        Me.chkSpecialVct_2 = New System.Windows.Forms.CheckBox()
        Me.chkSpecialVct_1 = New System.Windows.Forms.CheckBox()
        Me.chkSpecialVct_0 = New System.Windows.Forms.CheckBox()
        Me.zfra_1 = New System.Windows.Forms.GroupBox()
        Me.lstSatVectors = New System.Windows.Forms.ListBox()
        Me.lstStaVectors = New System.Windows.Forms.ListBox()
        Me.zlbl_3 = New System.Windows.Forms.Label()
        Me.zlbl_2 = New System.Windows.Forms.Label()
        Me.zfra_0 = New System.Windows.Forms.GroupBox()
        Me.cmbPrinAxis = New System.Windows.Forms.ComboBox()
        Me.cmbPrinOrient = New System.Windows.Forms.ComboBox()
        Me.cmbOptAxis = New System.Windows.Forms.ComboBox()
        Me.cmbOptOrient = New System.Windows.Forms.ComboBox()
        Me.cmbOptID = New System.Windows.Forms.ComboBox()
        Me.cmbPrinID = New System.Windows.Forms.ComboBox()
        Me.zlbl_1 = New System.Windows.Forms.Label()
        Me.zlbl_0 = New System.Windows.Forms.Label()
        Me.txtFtpElevation = New System.Windows.Forms.TextBox()
        Me.zlbl_6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.zfra_3.SuspendLayout()
        Me.zfra_6.SuspendLayout()
        Me.zfra_2.SuspendLayout()
        Me.zfra_8.SuspendLayout()
        Me.zfra_7.SuspendLayout()
        Me.zfra_4.SuspendLayout()
        Me.zfra_1.SuspendLayout()
        Me.zfra_0.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(337, 512)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(88, 29)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'zfra_3
        '
        Me.zfra_3.BackColor = System.Drawing.SystemColors.Control
        Me.zfra_3.Controls.Add(Me.zfra_6)
        Me.zfra_3.Controls.Add(Me.chkClouds)
        Me.zfra_3.Controls.Add(Me.chkDayNight)
        Me.zfra_3.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zfra_3.ForeColor = System.Drawing.Color.Brown
        Me.zfra_3.Location = New System.Drawing.Point(17, 350)
        Me.zfra_3.Name = "zfra_3"
        Me.zfra_3.Padding = New System.Windows.Forms.Padding(0)
        Me.zfra_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zfra_3.Size = New System.Drawing.Size(733, 88)
        Me.zfra_3.TabIndex = 1
        Me.zfra_3.TabStop = False
        Me.zfra_3.Text = "Planisphere or space views"
        '
        'zfra_6
        '
        Me.zfra_6.BackColor = System.Drawing.SystemColors.Control
        Me.zfra_6.Controls.Add(Me.optMap_2)
        Me.zfra_6.Controls.Add(Me.optMap_1)
        Me.zfra_6.Controls.Add(Me.optMap_0)
        Me.zfra_6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zfra_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zfra_6.Location = New System.Drawing.Point(217, 24)
        Me.zfra_6.Name = "zfra_6"
        Me.zfra_6.Padding = New System.Windows.Forms.Padding(0)
        Me.zfra_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zfra_6.Size = New System.Drawing.Size(426, 49)
        Me.zfra_6.TabIndex = 19
        Me.zfra_6.TabStop = False
        Me.zfra_6.Text = "Maps"
        '
        'optMap_2
        '
        Me.optMap_2.AutoSize = True
        Me.optMap_2.BackColor = System.Drawing.SystemColors.Control
        Me.optMap_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMap_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMap_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMap_2.Location = New System.Drawing.Point(294, 19)
        Me.optMap_2.Name = "optMap_2"
        Me.optMap_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMap_2.Size = New System.Drawing.Size(120, 20)
        Me.optMap_2.TabIndex = 38
        Me.optMap_2.TabStop = True
        Me.optMap_2.Text = "Earth by night"
        Me.optMap_2.UseVisualStyleBackColor = False
        '
        'optMap_1
        '
        Me.optMap_1.AutoSize = True
        Me.optMap_1.BackColor = System.Drawing.SystemColors.Control
        Me.optMap_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMap_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMap_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMap_1.Location = New System.Drawing.Point(130, 19)
        Me.optMap_1.Name = "optMap_1"
        Me.optMap_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMap_1.Size = New System.Drawing.Size(148, 20)
        Me.optMap_1.TabIndex = 37
        Me.optMap_1.TabStop = True
        Me.optMap_1.Text = "Earth with less ice"
        Me.optMap_1.UseVisualStyleBackColor = False
        '
        'optMap_0
        '
        Me.optMap_0.AutoSize = True
        Me.optMap_0.BackColor = System.Drawing.SystemColors.Control
        Me.optMap_0.Checked = True
        Me.optMap_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMap_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMap_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMap_0.Location = New System.Drawing.Point(11, 19)
        Me.optMap_0.Name = "optMap_0"
        Me.optMap_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMap_0.Size = New System.Drawing.Size(104, 20)
        Me.optMap_0.TabIndex = 36
        Me.optMap_0.TabStop = True
        Me.optMap_0.Text = "Earth image"
        Me.optMap_0.UseVisualStyleBackColor = False
        '
        'chkClouds
        '
        Me.chkClouds.BackColor = System.Drawing.SystemColors.Control
        Me.chkClouds.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkClouds.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkClouds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkClouds.Location = New System.Drawing.Point(18, 54)
        Me.chkClouds.Name = "chkClouds"
        Me.chkClouds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkClouds.Size = New System.Drawing.Size(133, 19)
        Me.chkClouds.TabIndex = 18
        Me.chkClouds.Text = "Show clouds"
        Me.chkClouds.UseVisualStyleBackColor = False
        '
        'chkDayNight
        '
        Me.chkDayNight.BackColor = System.Drawing.SystemColors.Control
        Me.chkDayNight.Checked = True
        Me.chkDayNight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDayNight.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDayNight.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDayNight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDayNight.Location = New System.Drawing.Point(18, 29)
        Me.chkDayNight.Name = "chkDayNight"
        Me.chkDayNight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDayNight.Size = New System.Drawing.Size(165, 19)
        Me.chkDayNight.TabIndex = 17
        Me.chkDayNight.Text = "Show day/night"
        Me.chkDayNight.UseVisualStyleBackColor = False
        '
        'zfra_2
        '
        Me.zfra_2.BackColor = System.Drawing.SystemColors.Control
        Me.zfra_2.Controls.Add(Me.chkFitSat)
        Me.zfra_2.Controls.Add(Me.chkIllumSat)
        Me.zfra_2.Controls.Add(Me.zfra_8)
        Me.zfra_2.Controls.Add(Me.zfra_7)
        Me.zfra_2.Controls.Add(Me.zfra_4)
        Me.zfra_2.Controls.Add(Me.zfra_1)
        Me.zfra_2.Controls.Add(Me.zfra_0)
        Me.zfra_2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zfra_2.ForeColor = System.Drawing.Color.Brown
        Me.zfra_2.Location = New System.Drawing.Point(17, 19)
        Me.zfra_2.Name = "zfra_2"
        Me.zfra_2.Padding = New System.Windows.Forms.Padding(0)
        Me.zfra_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zfra_2.Size = New System.Drawing.Size(733, 316)
        Me.zfra_2.TabIndex = 0
        Me.zfra_2.TabStop = False
        Me.zfra_2.Text = "Satellite or ground station view"
        '
        'chkFitSat
        '
        Me.chkFitSat.BackColor = System.Drawing.SystemColors.Control
        Me.chkFitSat.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFitSat.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFitSat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFitSat.Location = New System.Drawing.Point(417, 274)
        Me.chkFitSat.Name = "chkFitSat"
        Me.chkFitSat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFitSat.Size = New System.Drawing.Size(252, 19)
        Me.chkFitSat.TabIndex = 35
        Me.chkFitSat.Text = "Fit satellite to attitude sphere"
        Me.chkFitSat.UseVisualStyleBackColor = False
        '
        'chkIllumSat
        '
        Me.chkIllumSat.BackColor = System.Drawing.SystemColors.Control
        Me.chkIllumSat.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIllumSat.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIllumSat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIllumSat.Location = New System.Drawing.Point(417, 249)
        Me.chkIllumSat.Name = "chkIllumSat"
        Me.chkIllumSat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIllumSat.Size = New System.Drawing.Size(252, 19)
        Me.chkIllumSat.TabIndex = 34
        Me.chkIllumSat.Text = "Illuminate satellite behind Earth"
        Me.chkIllumSat.UseVisualStyleBackColor = False
        '
        'zfra_8
        '
        Me.zfra_8.BackColor = System.Drawing.SystemColors.Control
        Me.zfra_8.Controls.Add(Me.chkTrSatZ)
        Me.zfra_8.Controls.Add(Me.chkTrSatY)
        Me.zfra_8.Controls.Add(Me.chkTrSatX)
        Me.zfra_8.Controls.Add(Me.chkTrMoon)
        Me.zfra_8.Controls.Add(Me.chkTrSun)
        Me.zfra_8.Controls.Add(Me.chkTrHorizon)
        Me.zfra_8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zfra_8.ForeColor = System.Drawing.Color.Brown
        Me.zfra_8.Location = New System.Drawing.Point(417, 136)
        Me.zfra_8.Name = "zfra_8"
        Me.zfra_8.Padding = New System.Windows.Forms.Padding(0)
        Me.zfra_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zfra_8.Size = New System.Drawing.Size(301, 97)
        Me.zfra_8.TabIndex = 27
        Me.zfra_8.TabStop = False
        Me.zfra_8.Text = "Traces on attitude sphere"
        '
        'chkTrSatZ
        '
        Me.chkTrSatZ.BackColor = System.Drawing.SystemColors.Control
        Me.chkTrSatZ.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTrSatZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTrSatZ.Location = New System.Drawing.Point(120, 72)
        Me.chkTrSatZ.Name = "chkTrSatZ"
        Me.chkTrSatZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTrSatZ.Size = New System.Drawing.Size(106, 19)
        Me.chkTrSatZ.TabIndex = 33
        Me.chkTrSatZ.Text = "Satellite Z"
        Me.chkTrSatZ.UseVisualStyleBackColor = False
        '
        'chkTrSatY
        '
        Me.chkTrSatY.BackColor = System.Drawing.SystemColors.Control
        Me.chkTrSatY.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTrSatY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTrSatY.Location = New System.Drawing.Point(120, 48)
        Me.chkTrSatY.Name = "chkTrSatY"
        Me.chkTrSatY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTrSatY.Size = New System.Drawing.Size(106, 19)
        Me.chkTrSatY.TabIndex = 32
        Me.chkTrSatY.Text = "Satellite Y"
        Me.chkTrSatY.UseVisualStyleBackColor = False
        '
        'chkTrSatX
        '
        Me.chkTrSatX.BackColor = System.Drawing.SystemColors.Control
        Me.chkTrSatX.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTrSatX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTrSatX.Location = New System.Drawing.Point(120, 24)
        Me.chkTrSatX.Name = "chkTrSatX"
        Me.chkTrSatX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTrSatX.Size = New System.Drawing.Size(106, 19)
        Me.chkTrSatX.TabIndex = 31
        Me.chkTrSatX.Text = "Satellite X"
        Me.chkTrSatX.UseVisualStyleBackColor = False
        '
        'chkTrMoon
        '
        Me.chkTrMoon.BackColor = System.Drawing.SystemColors.Control
        Me.chkTrMoon.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTrMoon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTrMoon.Location = New System.Drawing.Point(12, 72)
        Me.chkTrMoon.Name = "chkTrMoon"
        Me.chkTrMoon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTrMoon.Size = New System.Drawing.Size(91, 19)
        Me.chkTrMoon.TabIndex = 30
        Me.chkTrMoon.Text = "Moon"
        Me.chkTrMoon.UseVisualStyleBackColor = False
        '
        'chkTrSun
        '
        Me.chkTrSun.BackColor = System.Drawing.SystemColors.Control
        Me.chkTrSun.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTrSun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTrSun.Location = New System.Drawing.Point(12, 48)
        Me.chkTrSun.Name = "chkTrSun"
        Me.chkTrSun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTrSun.Size = New System.Drawing.Size(91, 19)
        Me.chkTrSun.TabIndex = 29
        Me.chkTrSun.Text = "Sun"
        Me.chkTrSun.UseVisualStyleBackColor = False
        '
        'chkTrHorizon
        '
        Me.chkTrHorizon.BackColor = System.Drawing.SystemColors.Control
        Me.chkTrHorizon.Checked = True
        Me.chkTrHorizon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrHorizon.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTrHorizon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTrHorizon.Location = New System.Drawing.Point(12, 24)
        Me.chkTrHorizon.Name = "chkTrHorizon"
        Me.chkTrHorizon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTrHorizon.Size = New System.Drawing.Size(91, 19)
        Me.chkTrHorizon.TabIndex = 28
        Me.chkTrHorizon.Text = "Earth horizon"
        Me.chkTrHorizon.UseVisualStyleBackColor = False
        '
        'zfra_7
        '
        Me.zfra_7.BackColor = System.Drawing.SystemColors.Control
        Me.zfra_7.Controls.Add(Me.chkShowSphere)
        Me.zfra_7.Controls.Add(Me.chkShowSat)
        Me.zfra_7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zfra_7.ForeColor = System.Drawing.Color.Brown
        Me.zfra_7.Location = New System.Drawing.Point(564, 28)
        Me.zfra_7.Name = "zfra_7"
        Me.zfra_7.Padding = New System.Windows.Forms.Padding(0)
        Me.zfra_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zfra_7.Size = New System.Drawing.Size(154, 97)
        Me.zfra_7.TabIndex = 20
        Me.zfra_7.TabStop = False
        Me.zfra_7.Text = "Show"
        '
        'chkShowSphere
        '
        Me.chkShowSphere.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowSphere.Checked = True
        Me.chkShowSphere.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowSphere.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowSphere.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowSphere.Location = New System.Drawing.Point(10, 51)
        Me.chkShowSphere.Name = "chkShowSphere"
        Me.chkShowSphere.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowSphere.Size = New System.Drawing.Size(130, 19)
        Me.chkShowSphere.TabIndex = 22
        Me.chkShowSphere.Text = "Attitude sphere"
        Me.chkShowSphere.UseVisualStyleBackColor = False
        '
        'chkShowSat
        '
        Me.chkShowSat.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowSat.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowSat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowSat.Location = New System.Drawing.Point(10, 27)
        Me.chkShowSat.Name = "chkShowSat"
        Me.chkShowSat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowSat.Size = New System.Drawing.Size(130, 19)
        Me.chkShowSat.TabIndex = 21
        Me.chkShowSat.Text = "Other satellites"
        Me.chkShowSat.UseVisualStyleBackColor = False
        '
        'zfra_4
        '
        Me.zfra_4.BackColor = System.Drawing.SystemColors.Control
        Me.zfra_4.Controls.Add(Me.chkSpecialVct_2)
        Me.zfra_4.Controls.Add(Me.chkSpecialVct_1)
        Me.zfra_4.Controls.Add(Me.chkSpecialVct_0)
        Me.zfra_4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zfra_4.ForeColor = System.Drawing.Color.Brown
        Me.zfra_4.Location = New System.Drawing.Point(417, 28)
        Me.zfra_4.Name = "zfra_4"
        Me.zfra_4.Padding = New System.Windows.Forms.Padding(0)
        Me.zfra_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zfra_4.Size = New System.Drawing.Size(137, 97)
        Me.zfra_4.TabIndex = 13
        Me.zfra_4.TabStop = False
        Me.zfra_4.Text = "Show vectors to"
        '
        'chkSpecialVct_2
        '
        Me.chkSpecialVct_2.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpecialVct_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpecialVct_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpecialVct_2.Location = New System.Drawing.Point(13, 70)
        Me.chkSpecialVct_2.Name = "chkSpecialVct_2"
        Me.chkSpecialVct_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpecialVct_2.Size = New System.Drawing.Size(88, 19)
        Me.chkSpecialVct_2.TabIndex = 16
        Me.chkSpecialVct_2.Text = "Moon"
        Me.chkSpecialVct_2.UseVisualStyleBackColor = False
        '
        'chkSpecialVct_1
        '
        Me.chkSpecialVct_1.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpecialVct_1.Checked = True
        Me.chkSpecialVct_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpecialVct_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpecialVct_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpecialVct_1.Location = New System.Drawing.Point(13, 46)
        Me.chkSpecialVct_1.Name = "chkSpecialVct_1"
        Me.chkSpecialVct_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpecialVct_1.Size = New System.Drawing.Size(85, 19)
        Me.chkSpecialVct_1.TabIndex = 15
        Me.chkSpecialVct_1.Text = "Sun"
        Me.chkSpecialVct_1.UseVisualStyleBackColor = False
        '
        'chkSpecialVct_0
        '
        Me.chkSpecialVct_0.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpecialVct_0.Checked = True
        Me.chkSpecialVct_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSpecialVct_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpecialVct_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpecialVct_0.Location = New System.Drawing.Point(13, 21)
        Me.chkSpecialVct_0.Name = "chkSpecialVct_0"
        Me.chkSpecialVct_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpecialVct_0.Size = New System.Drawing.Size(111, 19)
        Me.chkSpecialVct_0.TabIndex = 14
        Me.chkSpecialVct_0.Text = "Earth center"
        Me.chkSpecialVct_0.UseVisualStyleBackColor = False
        '
        'zfra_1
        '
        Me.zfra_1.BackColor = System.Drawing.SystemColors.Control
        Me.zfra_1.Controls.Add(Me.lstSatVectors)
        Me.zfra_1.Controls.Add(Me.lstStaVectors)
        Me.zfra_1.Controls.Add(Me.zlbl_3)
        Me.zfra_1.Controls.Add(Me.zlbl_2)
        Me.zfra_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zfra_1.ForeColor = System.Drawing.Color.Brown
        Me.zfra_1.Location = New System.Drawing.Point(12, 28)
        Me.zfra_1.Name = "zfra_1"
        Me.zfra_1.Padding = New System.Windows.Forms.Padding(0)
        Me.zfra_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zfra_1.Size = New System.Drawing.Size(390, 157)
        Me.zfra_1.TabIndex = 12
        Me.zfra_1.TabStop = False
        Me.zfra_1.Text = "Vectors to Satellite / Stations"
        '
        'lstSatVectors
        '
        Me.lstSatVectors.BackColor = System.Drawing.SystemColors.Window
        Me.lstSatVectors.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSatVectors.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSatVectors.ItemHeight = 16
        Me.lstSatVectors.Location = New System.Drawing.Point(202, 42)
        Me.lstSatVectors.Name = "lstSatVectors"
        Me.lstSatVectors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSatVectors.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstSatVectors.Size = New System.Drawing.Size(175, 100)
        Me.lstSatVectors.TabIndex = 25
        '
        'lstStaVectors
        '
        Me.lstStaVectors.BackColor = System.Drawing.SystemColors.Window
        Me.lstStaVectors.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstStaVectors.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstStaVectors.ItemHeight = 16
        Me.lstStaVectors.Location = New System.Drawing.Point(12, 42)
        Me.lstStaVectors.Name = "lstStaVectors"
        Me.lstStaVectors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstStaVectors.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstStaVectors.Size = New System.Drawing.Size(175, 100)
        Me.lstStaVectors.TabIndex = 23
        '
        'zlbl_3
        '
        Me.zlbl_3.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_3.Location = New System.Drawing.Point(199, 22)
        Me.zlbl_3.Name = "zlbl_3"
        Me.zlbl_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_3.Size = New System.Drawing.Size(121, 17)
        Me.zlbl_3.TabIndex = 26
        Me.zlbl_3.Text = "Satellites  :"
        '
        'zlbl_2
        '
        Me.zlbl_2.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_2.Location = New System.Drawing.Point(9, 22)
        Me.zlbl_2.Name = "zlbl_2"
        Me.zlbl_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_2.Size = New System.Drawing.Size(121, 17)
        Me.zlbl_2.TabIndex = 24
        Me.zlbl_2.Text = "Ground stations  :"
        '
        'zfra_0
        '
        Me.zfra_0.BackColor = System.Drawing.SystemColors.Control
        Me.zfra_0.Controls.Add(Me.cmbPrinAxis)
        Me.zfra_0.Controls.Add(Me.cmbPrinOrient)
        Me.zfra_0.Controls.Add(Me.cmbOptAxis)
        Me.zfra_0.Controls.Add(Me.cmbOptOrient)
        Me.zfra_0.Controls.Add(Me.cmbOptID)
        Me.zfra_0.Controls.Add(Me.cmbPrinID)
        Me.zfra_0.Controls.Add(Me.zlbl_1)
        Me.zfra_0.Controls.Add(Me.zlbl_0)
        Me.zfra_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zfra_0.ForeColor = System.Drawing.Color.Brown
        Me.zfra_0.Location = New System.Drawing.Point(12, 190)
        Me.zfra_0.Name = "zfra_0"
        Me.zfra_0.Padding = New System.Windows.Forms.Padding(0)
        Me.zfra_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zfra_0.Size = New System.Drawing.Size(390, 112)
        Me.zfra_0.TabIndex = 3
        Me.zfra_0.TabStop = False
        Me.zfra_0.Text = "Att Sphere orientation"
        '
        'cmbPrinAxis
        '
        Me.cmbPrinAxis.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPrinAxis.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPrinAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinAxis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPrinAxis.Location = New System.Drawing.Point(12, 42)
        Me.cmbPrinAxis.Name = "cmbPrinAxis"
        Me.cmbPrinAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPrinAxis.Size = New System.Drawing.Size(49, 24)
        Me.cmbPrinAxis.TabIndex = 9
        '
        'cmbPrinOrient
        '
        Me.cmbPrinOrient.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPrinOrient.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPrinOrient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinOrient.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPrinOrient.Location = New System.Drawing.Point(67, 42)
        Me.cmbPrinOrient.Name = "cmbPrinOrient"
        Me.cmbPrinOrient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPrinOrient.Size = New System.Drawing.Size(117, 24)
        Me.cmbPrinOrient.TabIndex = 8
        '
        'cmbOptAxis
        '
        Me.cmbOptAxis.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOptAxis.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOptAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOptAxis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOptAxis.Location = New System.Drawing.Point(202, 42)
        Me.cmbOptAxis.Name = "cmbOptAxis"
        Me.cmbOptAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOptAxis.Size = New System.Drawing.Size(49, 24)
        Me.cmbOptAxis.TabIndex = 7
        '
        'cmbOptOrient
        '
        Me.cmbOptOrient.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOptOrient.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOptOrient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOptOrient.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOptOrient.Location = New System.Drawing.Point(257, 42)
        Me.cmbOptOrient.Name = "cmbOptOrient"
        Me.cmbOptOrient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOptOrient.Size = New System.Drawing.Size(117, 24)
        Me.cmbOptOrient.TabIndex = 6
        '
        'cmbOptID
        '
        Me.cmbOptID.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOptID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOptID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOptID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOptID.Location = New System.Drawing.Point(202, 77)
        Me.cmbOptID.Name = "cmbOptID"
        Me.cmbOptID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOptID.Size = New System.Drawing.Size(172, 24)
        Me.cmbOptID.TabIndex = 4
        '
        'cmbPrinID
        '
        Me.cmbPrinID.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPrinID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPrinID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPrinID.Location = New System.Drawing.Point(12, 77)
        Me.cmbPrinID.Name = "cmbPrinID"
        Me.cmbPrinID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPrinID.Size = New System.Drawing.Size(172, 24)
        Me.cmbPrinID.TabIndex = 5
        '
        'zlbl_1
        '
        Me.zlbl_1.AutoSize = True
        Me.zlbl_1.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_1.Location = New System.Drawing.Point(9, 21)
        Me.zlbl_1.Name = "zlbl_1"
        Me.zlbl_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_1.Size = New System.Drawing.Size(135, 16)
        Me.zlbl_1.TabIndex = 11
        Me.zlbl_1.Text = "Principal direction :"
        '
        'zlbl_0
        '
        Me.zlbl_0.AutoSize = True
        Me.zlbl_0.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_0.Location = New System.Drawing.Point(202, 23)
        Me.zlbl_0.Name = "zlbl_0"
        Me.zlbl_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_0.Size = New System.Drawing.Size(151, 16)
        Me.zlbl_0.TabIndex = 10
        Me.zlbl_0.Text = "Secondary direction :"
        '
        'txtFtpElevation
        '
        Me.txtFtpElevation.AcceptsReturn = True
        Me.txtFtpElevation.BackColor = System.Drawing.SystemColors.Window
        Me.txtFtpElevation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFtpElevation.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFtpElevation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFtpElevation.Location = New System.Drawing.Point(384, 22)
        Me.txtFtpElevation.MaxLength = 0
        Me.txtFtpElevation.Name = "txtFtpElevation"
        Me.txtFtpElevation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFtpElevation.Size = New System.Drawing.Size(58, 23)
        Me.txtFtpElevation.TabIndex = 40
        Me.txtFtpElevation.Text = "0"
        Me.txtFtpElevation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'zlbl_6
        '
        Me.zlbl_6.AutoSize = True
        Me.zlbl_6.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_6.Location = New System.Drawing.Point(15, 25)
        Me.zlbl_6.Name = "zlbl_6"
        Me.zlbl_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_6.Size = New System.Drawing.Size(353, 16)
        Me.zlbl_6.TabIndex = 41
        Me.zlbl_6.Text = "Minimum elevation from ground for footprint drawing"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.zlbl_6)
        Me.GroupBox1.Controls.Add(Me.txtFtpElevation)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Brown
        Me.GroupBox1.Location = New System.Drawing.Point(17, 444)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(733, 58)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Planisphere view"
        '
        'frmDisplaySettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(762, 551)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.zfra_3)
        Me.Controls.Add(Me.zfra_2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MaximizeBox = False
        Me.Name = "frmDisplaySettings"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Display settings"
        Me.zfra_3.ResumeLayout(False)
        Me.zfra_6.ResumeLayout(False)
        Me.zfra_6.PerformLayout()
        Me.zfra_2.ResumeLayout(False)
        Me.zfra_8.ResumeLayout(False)
        Me.zfra_7.ResumeLayout(False)
        Me.zfra_4.ResumeLayout(False)
        Me.zfra_1.ResumeLayout(False)
        Me.zfra_0.ResumeLayout(False)
        Me.zfra_0.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents txtFtpElevation As System.Windows.Forms.TextBox
    Public WithEvents zlbl_6 As System.Windows.Forms.Label
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
#End Region
End Class
