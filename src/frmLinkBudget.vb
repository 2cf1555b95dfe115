' Defines the link budget window: the designer-generated constructor, disposal and control fields,
' plus the private state the form's calculations share. The constructor builds the controls
' through InitializeComponent, and Dispose releases them through the components container before
' the base form cleans up. The state fields hold the reporting date range, elevation and range
' bounds, a stop flag, the transmitter and receiver identifiers, and two fixed-size report tables.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmLinkBudget
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' InitializeComponent must run before any control field is touched, because the WithEvents
	''' fields stay Nothing until it creates them.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True only for an explicit Dispose call, so managed components are released
		' only then and never during finalization.
		If Disposing Then
			' The container may never have been created, so it is checked before use to avoid a
			' null reference.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base form's cleanup runs in every case, whichever branch was taken above.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmbLink As System.Windows.Forms.ComboBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents chkISLleadAhead As System.Windows.Forms.CheckBox
	Public WithEvents chkDepointingError As System.Windows.Forms.CheckBox
	Public WithEvents chkAtmosphericLoss As System.Windows.Forms.CheckBox
	Public WithEvents chkEarthWarmthLoss As System.Windows.Forms.CheckBox
	Public WithEvents chkDoppler As System.Windows.Forms.CheckBox
	Public WithEvents chkSignalToNoiseDensity As System.Windows.Forms.CheckBox
	Public WithEvents chkLinkMargin As System.Windows.Forms.CheckBox
	Public WithEvents chkDigSigStrength As System.Windows.Forms.CheckBox
	Public WithEvents frmShowGraph As System.Windows.Forms.GroupBox
	Public WithEvents cmdStop As System.Windows.Forms.Button
	Public WithEvents txtGRes As System.Windows.Forms.TextBox
	Public WithEvents txtTimeStep As System.Windows.Forms.TextBox
	''' <summary>
	''' The masked boxes limit date and time entry to their configured input masks.
	''' </summary>
	Public WithEvents txtEndTime As System.Windows.Forms.MaskedTextBox
	Public WithEvents txtStartTime As System.Windows.Forms.MaskedTextBox
	Public WithEvents txtEndDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents txtStartDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents z_lbl2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblEnd As System.Windows.Forms.Label
	Public WithEvents lblStart As System.Windows.Forms.Label
	Public WithEvents lblStep As System.Windows.Forms.Label
	Public WithEvents z_lbl As System.Windows.Forms.Label
	Public WithEvents frmTime As System.Windows.Forms.GroupBox
	Public WithEvents btnClose As System.Windows.Forms.Button
	Public WithEvents cmdGraph As System.Windows.Forms.Button
	Public WithEvents cmdReport As System.Windows.Forms.Button
	Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	Friend WithEvents lblNbSats As System.Windows.Forms.Label
#End Region

    Dim Report As frmReport
    Dim NewGraph As frmNewGraph


    Dim Link As CLink


    Private strLinkName As String 'OBSOLETE @ TAB2 only
    Private strStaName As String 'OBSOLETE @ TAB3 only

    Private strPropagator As String

    '---
    '--- Station collection coordinates
    '---
    Private Station As basDeclaration.tLonLat

    '---
    '--- Earth Coverage dates
    '---
    Private dblReportStart As Double
    Private dblReportEnd As Double

    '---
    '--- Earth Coverage Elevation bounds
    '---
    Private minElevation As Double
    Private maxElevation As Double
    Private maxRange As Double

    ''' <summary>
    ''' The Stop button sets this flag, letting a running calculation notice it and end early.
    ''' </summary>
    Private Stop_Calcul As Boolean '--- update 'false' to 'true' when 'Stop' button is pressed


    ''' <summary>
    ''' These start as empty strings instead of Nothing, so string comparisons and concatenation
    ''' work before any value is assigned.
    ''' </summary>
    Dim EMETTEUR_TYPE As String = ""
    Dim EMETTEUR_NAME As String = ""
    Dim EMETTEUR_CONSTEL As String = ""
    Dim RECEPTEUR_TYPE As String = ""
    Dim RECEPTEUR_NAME As String = ""
    Dim RECEPTEUR_CONSTEL As String = ""

    ''' <summary>
    ''' VB array bounds are inclusive, so declaring optReport(16) and selReport(16) gives each array
    ''' 17 slots, indices 0 to 16.
    ''' </summary>
    Private Const noOptReports As Short = 16
    Private noSelReports As Short
    Private optReport(noOptReports) As reportData
    Private selReport(noOptReports) As reportData
End Class
