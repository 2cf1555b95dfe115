Option Strict Off
Option Explicit On

Imports Tao.OpenGL
Imports System.Math
Imports System.Threading
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmSatellite
	Inherits System.Windows.Forms.Form

#Region "Variable declaration"

    Dim sText As String 'Display in the data didplay

    ''' <summary>
    ''' Short holds -32768 to 32767, which bounds the identifiers and track lengths stored here.
    ''' </summary>
    Dim intIDSat As Short 'Satellite identifier
    Dim intIDData As Short 'Satellite identifier 2
    Dim intFwdTrackSize As Short 'Forward track length in days
    Dim intBckTrackSize As Short 'Backward track length in days

    'Database constants
    Dim fPeriod As Double

    'Orbital elements
    Dim Orbit As basDeclaration.tOrbit

    'Orbital elements (from NORAD elemetns database)
    Dim sDataNorad As String 'NORAD number
    Dim a As Double 'Semi major axis
    ''' <summary>
    ''' Imports System.Math brings in the constant E, but this field takes precedence inside the
    ''' class, so a bare E here means eccentricity; use Math.E for the constant.
    ''' </summary>
    Dim E As Double 'Eccentricity
    Dim i As Double 'Inclination
    Dim W As Double 'Perigee anomaly
    Dim RAAN As Double 'Right ascention
    Dim Mu As Double 'Mean anomaly
    Dim epoch As Double 'Epoch

    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until assigned or ReDim'd, so indexing them
    ''' before that throws.
    ''' </summary>
    Dim listFiles() As String
    Dim listSat() As String

    'User interface
    Dim nTicks As Integer = 0

    Dim sSatName As String
    Dim sSatNameDefault As String
    
    ''' <summary>
    ''' Public so the caller can read the configured satellite after the dialog closes.
    ''' </summary>
    Public oSat As CSatellite 'Satellite object containing orbit and satellite propertites
    Private oTempSat As CSatellite 'Temporary satellite object
    Private oOrb As COrbit 'Orbit temp object

    'Visualization region
    Private eyePos As New CVector
    Private eyeUp As New CVector
    Private eye_distance As Double
    Private old_x, old_y, phi, psi As Double
    Private renderer As CSatelliteRenderer 'Renderer
    Private hGLRC As Integer
    Private m_intptrHandler As IntPtr
	
    ''' <summary>
    ''' Starts False, as all Boolean fields do, until code sets it.
    ''' </summary>
    Dim bInitalized As Boolean

    'For satellite display
    Private axis(5), orientation(9) As String
    Private prinAxis, prinOrient, prinId As String
    Private optAxis, optOrient, optId As String

#End Region

#Region "Constructor"

	''' <summary>
	''' Every WithEvents control field is Nothing until InitializeComponent runs, so nothing may
	''' touch a control before that call.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

#End Region

#Region "Dispose"


    'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is False on the finalizer path, where other managed objects must not be
		' touched, so the component container is released only on an explicit Dispose.
		If Disposing Then
            ' The designer creates the components container only when some component needs it, so
            ' it can be Nothing.
            If Not components Is Nothing Then
                components.Dispose()
            End If
		End If
		' Runs on both paths so the base form always gets to release its own resources.
		MyBase.Dispose(Disposing)
	End Sub

#End Region

	'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Without WithEvents, ToolTip1 events can only be wired with AddHandler.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets handlers attach with Handles clauses, and assigning a new control to the
    ''' field moves those handlers to it.
    ''' </summary>
    Public WithEvents cmbType_Sat As System.Windows.Forms.ComboBox
    Public WithEvents lstSatellites As System.Windows.Forms.ListBox
    Public WithEvents txtNORAD As System.Windows.Forms.TextBox
    Public WithEvents cmdUpdateNORAD As System.Windows.Forms.Button
    Public WithEvents zlbl_1 As System.Windows.Forms.Label
    Public WithEvents etat_connex As System.Windows.Forms.Label
    Public WithEvents zlbl_3 As System.Windows.Forms.Label
    Public WithEvents zlbl_2 As System.Windows.Forms.Label
    Public WithEvents fraDatabase As System.Windows.Forms.GroupBox
    Public WithEvents optType_Orbit_1 As System.Windows.Forms.RadioButton
    Public WithEvents optType_Orbit_0 As System.Windows.Forms.RadioButton
    Public WithEvents optType_Orbit_2 As System.Windows.Forms.RadioButton
    Public WithEvents optType_Orbit_3 As System.Windows.Forms.RadioButton
    Public WithEvents optType_Orbit_4 As System.Windows.Forms.RadioButton
    Public WithEvents optType_Orbit_5 As System.Windows.Forms.RadioButton
    Public WithEvents optType_Orbit_6 As System.Windows.Forms.RadioButton
    Public WithEvents optType_Orbit_7 As System.Windows.Forms.RadioButton
    Public WithEvents txtSSAltitude As System.Windows.Forms.TextBox
    Public WithEvents txtSSInclination As System.Windows.Forms.TextBox
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Public WithEvents lblSSAlt As System.Windows.Forms.Label
    Public WithEvents lblSSIncl As System.Windows.Forms.Label
    Public WithEvents fraType_Orbit As System.Windows.Forms.GroupBox
    Public WithEvents optMain_0 As System.Windows.Forms.RadioButton
    Public WithEvents optMain_1 As System.Windows.Forms.RadioButton
    Public WithEvents txtName As System.Windows.Forms.TextBox
	Friend WithEvents previewColorSat As System.Windows.Forms.PictureBox
    Friend WithEvents btnColorSat As System.Windows.Forms.Button
    Friend WithEvents colorSat As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can update controls
    ''' directly without Invoke.
    ''' </summary>
    Friend WithEvents affSat As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
