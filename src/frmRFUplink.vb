' Partial Windows Forms dialog for an RF uplink that pairs designer-created controls with private
' calculation state. The controls are loss text boxes with unit labels grouped under a system-loss
' frame, a line-loss combo box, an antenna-pattern button with its picture, and a cancel button.
' The private fields keep CLink references alongside transmit and receive antenna values,
' temperatures, EIRP, rain rate, text options and an orbit record.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmRFUplink
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        ' The base Form is constructed first so InitializeComponent can add controls to an
        ' existing window.
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Components are released only on an explicit dispose; the finalizer path passes False and
        ' skips them.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base Form's own cleanup runs whether or not Disposing is True.
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods bind to these controls through Handles clauses.
    ''' </summary>
    Public WithEvents txtPolarizationLoss As System.Windows.Forms.TextBox
    Public WithEvents txtAddLoss As System.Windows.Forms.TextBox
    Public WithEvents txtRadomeLoss As System.Windows.Forms.TextBox
    Public WithEvents lblPolarizationLoss As System.Windows.Forms.Label
    Public WithEvents lblPolarizationLoss_Units As System.Windows.Forms.Label
    Public WithEvents lblAddLoss_Units As System.Windows.Forms.Label
    Public WithEvents lblRadomeLoss_Units As System.Windows.Forms.Label
    Public WithEvents lblAddLoss As System.Windows.Forms.Label
    Public WithEvents lblRadomeLoss As System.Windows.Forms.Label
    Public WithEvents fraSystemLoss As System.Windows.Forms.GroupBox
    Public WithEvents txt_l_Line_R As System.Windows.Forms.TextBox
    Public WithEvents cmbSatLineLossFactor As System.Windows.Forms.ComboBox
    Public WithEvents cmdSatAntPattern As System.Windows.Forms.Button
    Public WithEvents imgSatAntType As System.Windows.Forms.PictureBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
#End Region 

	Private Link As CLink
	Private D_Ant_T As Double
	Private L_Helix_T As Double
	Private D_Ant_R As Double
	Private L_Helix_R As Double
	''' <summary>
	''' These four fields are Single while the sizes are Double, so assigning a Double narrows its
	''' precision.
	''' </summary>
	Private kappa_Ant_T As Single
	Private kappa_Ant_R As Single
	Private eta_Ant_T As Single
	Private eta_Ant_R As Single
	Private T_Ant As Double
	Private T_R As Double
	Private EIRP As Double
	Private rainRate As Double
	Private optatten As String
	Private weather As String
	Private Sat_Orbit As basDeclaration.tOrbit
	Private optNTemp As String
	Private backupLink As CLink
End Class
