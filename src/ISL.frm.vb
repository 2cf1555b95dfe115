Imports Satorb2012.basGUI
Imports Satorb2012.basDeclaration
Imports Satorb2012.basFunc
Imports Satorb2012.basConstants

Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports Satorb2012.basAnalysis

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmISLink
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every WithEvents field below is Nothing until InitializeComponent assigns it. Any code added
    ''' to this constructor that touches a control has to come after this call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are touched only when Disposing is True. On the finalizer path they
        ' may already have been finalized, so calling into them there is not reliable.
        If Disposing Then
            ' components can be Nothing, and this check keeps Dispose from throwing a
            ' NullReferenceException in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether Disposing is True or False, so the base form releases its own resources on
        ' both paths. Moving this call inside the If would skip it when the form is finalized
        ' without an explicit Dispose.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new object to a WithEvents field detaches its Handles procedures from the old
    ''' object and attaches them to the new one. Setting the field to Nothing leaves those handlers
    ''' attached to no object.
    ''' </summary>
    Public WithEvents txtLPname As System.Windows.Forms.TextBox
    Public WithEvents txtRDQeff As System.Windows.Forms.TextBox
    Public WithEvents txtRDresp_A_W As System.Windows.Forms.TextBox
    Public WithEvents txtRDresp_dB As System.Windows.Forms.TextBox
    Public WithEvents lblR_perc3 As System.Windows.Forms.Label
    Public WithEvents lblRDQEff As System.Windows.Forms.Label
    Public WithEvents lblR_A_W As System.Windows.Forms.Label
    Public WithEvents lblRDresp As System.Windows.Forms.Label
    Public WithEvents lblR_db4 As System.Windows.Forms.Label
    Public WithEvents frmRoptic As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' A bound of 16 gives 17 slots, indices 0 through 16. The same holds for the other arrays
    ''' declared with 16, so a loop from 1 to 16 misses index 0.
    ''' </summary>
    Dim methods(16) As String
    Dim modTypes(16) As String

    Dim antTypes(16) As String
    Dim antPics(16) As String

    Dim lPresets(16) As String

    ''' <summary>
    ''' A bound of 1 gives two slots, indices 0 and 1.
    ''' </summary>
    Dim attTMethodNames(1) As String
    Dim attRMethodNames(1) As String

    ''' <summary>
    ''' Two entries, indices 0 and 1. Each Short holds -32768 to 32767.
    ''' </summary>
    Dim curTab(1) As Short

    'Objects for doing work
    Dim CISL As CLink
    ''' <summary>
    ''' Nothing until assigned, so a member access before then throws a NullReferenceException.
    ''' </summary>
    Dim rSat As CSatellite
    Dim tSat As CSatellite

    ' Cached attitude guides
    Dim cachedAttitude As Boolean

    ' Form Init. flag
    Dim blnFormUpdate As Boolean
    ' Form Debug flag
    Dim blnISLDebug As Boolean

    'Antenna gain amount entered by user
    Dim blnTAmountedByUser As Boolean
    Dim blnRAmountedByUser As Boolean

    'Conversion dividers
    Dim dividerFreq As Double
    Dim dividerWave As Double

    'Setup if form has finished loading/initialising
    Dim blnHasLoaded As Boolean
    ''' <summary>
    ''' Boolean fields start False, so the form counts as not loaded and unmodified until code sets
    ''' these.
    ''' </summary>
    Dim blnIsModified As Boolean
    Dim blnLoadPreset As Boolean

    ''' <summary>
    ''' Public, so code outside this class can read and set it directly.
    ''' </summary>
    Public blnISLFormActive As Boolean

    Public blnFrequencyChanged As Boolean   'used to see if the frequency variables were available when calculating the antenna effective length
    Public blnExpertMode As Boolean     'Should we show live data on screen

    ''' <summary>
    ''' A Short holds -32768 to 32767.
    ''' </summary>
    Dim mpID1 As Short
    Dim mpID2 As Short

    Dim rngFreq As tRange
    Dim rngBER As tRange
    Dim rngMDSS As tRange

    ''' <summary>
    ''' Starts at 0.0 until assigned.
    ''' </summary>
    Dim tmpTransEIRP As Double
    Dim tmpModulationID As Short

    'Rounding constants
    Const nice_dB As Short = 6
    Const niceAngle As Short = 5
    Const nicePercent As Short = 3
    Const niceKelvin As Short = 4
    Const niceNF As Short = 3
    Const niceWatt As Short = 4
    Const niceFreq As Short = 6
    Const niceWave As Short = 6
    Const niceBER As Short = 6
    Const niceSpecUtil As Short = 2
    Const niceAntMeter As Short = 4

End Class
