' Holds the designer-side part of the RF link data entry form. The constructor builds the controls
' through InitializeComponent, and Dispose releases the designer's component container before the
' base form disposes itself. The class declares the loss text boxes and their labels, a
' system-loss group box, and attenuation and weather radio buttons. It also keeps private state:
' the link object, antenna and temperature values, EIRP, rain rate, option strings and a second
' CLink.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmRFDownlink
    Inherits System.Windows.Forms.Form

    ' *****************************************************************************
    ' Des:  The purpose of the 'RF link data entry' form is to display and
    '       allow the modification of 'RF Link' data.

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only for an explicit Dispose call, so managed components are released
        ' then and skipped during finalization.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the form's own resources are always freed.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses.
    ''' </summary>
    Public WithEvents txtPolarizationLoss As System.Windows.Forms.TextBox
    Public WithEvents txtRadomeLoss As System.Windows.Forms.TextBox
    Public WithEvents txtAddLoss As System.Windows.Forms.TextBox
    Public WithEvents lblPolarizationLoss As System.Windows.Forms.Label
    Public WithEvents lblPolarizationLoss_Units As System.Windows.Forms.Label
    Public WithEvents lblRadomeLoss As System.Windows.Forms.Label
    Public WithEvents lblAddLoss As System.Windows.Forms.Label
    Public WithEvents lblRadomeLoss_Units As System.Windows.Forms.Label
    Public WithEvents lblAddLoss_Units As System.Windows.Forms.Label
    Public WithEvents fraSystemLoss As System.Windows.Forms.GroupBox
    Public WithEvents optattenuation_1 As System.Windows.Forms.RadioButton
    Public WithEvents optattenuation_0 As System.Windows.Forms.RadioButton
    Public WithEvents txtR_Rain As System.Windows.Forms.TextBox
    Public WithEvents optWeather_0 As System.Windows.Forms.RadioButton

    Dim Link As CLink
    Dim D_Ant_T, L_Helix_T As Double
    Dim D_Ant_R, L_Helix_R As Double
    Dim kappa_Ant_T, kappa_Ant_R As Single
    Dim eta_Ant_T, eta_Ant_R As Single
    Dim T_Ant, T_R As Double
    Dim EIRP As Double
    Dim rainRate As Double
    Dim optatten As String
    Dim weather As String
    ''' <summary>
    ''' Orbit type comes from the basDeclaration module.
    ''' </summary>
    Dim Sat_Orbit As basDeclaration.tOrbit
    Dim optNTemp As String
    Dim backupLink As CLink
End Class
