' Declares the controls and private working state of a Windows Forms dialog as a
' designer-generated partial class. The dialog holds combo boxes, lists, buttons, masked date/time
' boxes, a progress bar and a folder browser. The private state includes a time range and
' interval, target codes, three vectors, axis and orientation string tables, and ground station
' and satellite references. The constructor runs base Form construction and then
' InitializeComponent, and Dispose releases the component container.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmAttitudeAnalysis
	Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmbOptID As System.Windows.Forms.ComboBox
    Public WithEvents cmbPrinID As System.Windows.Forms.ComboBox
    Public WithEvents cmbOptOrient As System.Windows.Forms.ComboBox
    Public WithEvents cmbOptAxis As System.Windows.Forms.ComboBox
    Public WithEvents cmbPrinOrient As System.Windows.Forms.ComboBox
    Public WithEvents cmbPrinAxis As System.Windows.Forms.ComboBox
    Public WithEvents lblOpt As System.Windows.Forms.Label
    Public WithEvents lblPri As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents cmdConstReport As System.Windows.Forms.Button
    Public WithEvents cmbConst As System.Windows.Forms.ComboBox
    Public WithEvents chkVisibility As System.Windows.Forms.CheckBox
    Public WithEvents cmdSatGraph As System.Windows.Forms.Button
    Public WithEvents cmdOtherReport As System.Windows.Forms.Button
    Public WithEvents cmdOtherGraph As System.Windows.Forms.Button
    Public WithEvents cmdStaReport As System.Windows.Forms.Button
    Public WithEvents cmdStaGraph As System.Windows.Forms.Button
    Public WithEvents cmdSatReport As System.Windows.Forms.Button
    Public WithEvents cmbOther As System.Windows.Forms.ComboBox
    Public WithEvents lstStations As System.Windows.Forms.ListBox
    Public WithEvents lstSatellites As System.Windows.Forms.ListBox
    Public WithEvents _Label2_3 As System.Windows.Forms.Label
    Public WithEvents _Label2_2 As System.Windows.Forms.Label
    Public WithEvents _Label2_1 As System.Windows.Forms.Label
    Public WithEvents _Label2_0 As System.Windows.Forms.Label
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents cmbSatellites As System.Windows.Forms.ComboBox
    Public WithEvents _Label3_1 As System.Windows.Forms.Label
    Public WithEvents _Frame1_0 As System.Windows.Forms.GroupBox
    Public WithEvents cmbInterval As System.Windows.Forms.ComboBox
    Public WithEvents txtStartDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtStartTime As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtEndDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtEndTime As System.Windows.Forms.MaskedTextBox
    Public WithEvents lblStart As System.Windows.Forms.Label
    Public WithEvents lblEnd As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdOtherPresto As System.Windows.Forms.Button
    Friend WithEvents cmdStaPresto As System.Windows.Forms.Button
    Friend WithEvents cmdConstReportPresto As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog

    ''' <summary>
    ''' The report start, end and interval are held as Doubles rather than Date values, so any time
    ''' arithmetic done with them is plain floating-point.
    ''' </summary>
    Dim dblReportStart As Double
	Dim dblReportEnd As Double
	Dim dblTimeInterval As Double
	
    Private NewGraph As frmNewGraph
    Private Report As frmReport

    ''' <summary>
    ''' In VB one "As Short" applies to every name in the list, so both intTargetSat and
    ''' intTargetSta are Short and start at 0.
    ''' </summary>
    Private intTargetSat, intTargetSta As Short
    ''' <summary>
    ''' These eight codes use a single numbering. Values 0 to 4 are targets and 5 to 7 are satellite
    ''' axes, so a Short holding any one of them can be compared against all eight without overlap.
    ''' </summary>
    Private Const TargetSatellite As Short = 0
    Private Const TargetStation As Short = 1
    Private Const TargetEarth As Short = 2
    Private Const TargetMoon As Short = 3
    Private Const TargetSun As Short = 4
    Private Const SatelliteX As Short = 5
    Private Const SatelliteY As Short = 6
    Private Const SatelliteZ As Short = 7

    ''' <summary>
    ''' With "As New" and several names, VB creates a separate CVector for each name, so the three
    ''' axes never share one object.
    ''' </summary>
    Dim xaxis, yaxis, zaxis As New CVector
    Dim actCoords As tCoords

    ''' <summary>
    ''' VB array bounds are upper indices, so axis has 6 slots (0 to 5) and orientation has 13 (0 to
    ''' 12). Each slot is Nothing until it is filled.
    ''' </summary>
    Dim axis(5), orientation(12) As String
    ''' <summary>
    ''' All six selection strings are String and start as Nothing, not as an empty string.
    ''' </summary>
    Dim prinAxis, prinOrient, prinId, optAxis, optOrient, optId As String

    ''' <summary>
    ''' These ground station and satellite references start as Nothing, so any code that reads them
    ''' must check them before use.
    ''' </summary>
    Dim prinSta As CGroundstation
    Dim prinSat As CSatellite
    Dim optSta As CGroundstation
    Dim optSat As CSatellite

    ''' <summary>
    ''' The debugger steps over this attribute-marked constructor and treats it as non-user code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only when the call comes through an explicit Dispose. Only then are
        ' the managed components released, while MyBase.Dispose runs in both cases.
        If Disposing Then
            ' The components container can be Nothing when no designer component needed it, so it
            ' is tested before it is disposed.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
End Class
