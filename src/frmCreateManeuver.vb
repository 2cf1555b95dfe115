' The form is built in code, not by hand: the constructor lays out the controls, and Dispose
' releases the component container when the form is closed. The fields at the end keep a step
' number, two maneuver times, two orbits, two maneuvers and a satellite object on the form, so
' they persist for as long as it stays open.
Option Strict On
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmCreateManeuver
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' The component container is released only when Disposing is True, and the Nothing check
		' covers a form that has no container components.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base class is disposed on every call, whatever the value of Disposing.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' The ToolTip is not declared WithEvents, so no Handles clause can bind to its events.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets handlers with Handles clauses attach, and assigning a new control to the
	''' field moves those handlers onto it.
	''' </summary>
	Public WithEvents optOrbitvsV_1 As System.Windows.Forms.RadioButton
	Public WithEvents optOrbitvsV_0 As System.Windows.Forms.RadioButton
	Public WithEvents fraMain As System.Windows.Forms.GroupBox
	Public WithEvents txtTrueAnomB As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fraOneTangentBurn As System.Windows.Forms.GroupBox
	Public WithEvents lblDescription As System.Windows.Forms.Label
	Public WithEvents fraDescription As System.Windows.Forms.Panel
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdBack As System.Windows.Forms.Button
	Public WithEvents cmbNewRAAN As System.Windows.Forms.ComboBox
	Public WithEvents txtNewA As System.Windows.Forms.TextBox
	Public WithEvents txtNewE As System.Windows.Forms.TextBox
	Public WithEvents txtNewI As System.Windows.Forms.TextBox
	Public WithEvents txtNewRAAN As System.Windows.Forms.TextBox
	Public WithEvents txtNewW As System.Windows.Forms.TextBox
	Public WithEvents cmbNewSemiMajor As System.Windows.Forms.ComboBox
	Public WithEvents cmbNewEccentricity As System.Windows.Forms.ComboBox
	Public WithEvents lblNewEUnits As System.Windows.Forms.Label
	Public WithEvents lblNewWUnits As System.Windows.Forms.Label
	Public WithEvents lblNewRAANUnits As System.Windows.Forms.Label
	Public WithEvents lblNewIUnits As System.Windows.Forms.Label
	Public WithEvents lblNewAUnits As System.Windows.Forms.Label
	Public WithEvents lblNewI As System.Windows.Forms.Label
	Public WithEvents lblNewW As System.Windows.Forms.Label
	Public WithEvents fraNewElements As System.Windows.Forms.GroupBox
	Public WithEvents cmdCompute As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents cmdNext As System.Windows.Forms.Button
	Public WithEvents optCoplanar_1 As System.Windows.Forms.RadioButton
	''' <summary>
	''' These two group boxes are Friend, not Public, so only code in the same assembly can reach
	''' them.
	''' </summary>
	Friend WithEvents nonCoplanarManeuvers As System.Windows.Forms.GroupBox
	Friend WithEvents coplanarManeuvers As System.Windows.Forms.GroupBox
#End Region

    ''' <summary>
    ''' This is a Short and starts at 0 when the form is created.
    ''' </summary>
    Dim step_Renamed As Short
    Dim dblManeuverTime As Double
    Dim dblPreviousManeuverTime As Double '' If second maneuver is executed it should be LATER THAN the FIRST
    ''' <summary>
    ''' These form-level values last between event handlers, so earlier steps can fill them and
    ''' later ones read them.
    ''' </summary>
    Dim Old_Orbit As basDeclaration.tOrbit
    Dim Transfer_Orbit As basDeclaration.tOrbit
    Dim maneuver1 As basDeclaration.tManeuver
    Dim maneuver2 As basDeclaration.tManeuver

    ''' <summary>
    ''' This stays Nothing until some code assigns it.
    ''' </summary>
    Private sat As Satorb2012.CSatellite

End Class
