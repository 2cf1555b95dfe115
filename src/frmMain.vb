Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
    '-----------------------------------------------------------------------------------------------
    'frmMain = Interface utilisateur de satorb 2
    '-----------------------------------------------------------------------------------------------

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' This runs after InitializeComponent, so every control declared below already exists when
        ' it runs; calling it earlier would meet Nothing references.
        Form_Initialize_Renamed()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The component container is released only on an explicit Dispose, not on the finalizer
        ' path, where its managed objects may already be gone.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' This is called on both paths so the base form always frees its own resources.
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtDynDisplaySta As System.Windows.Forms.TextBox
    Public WithEvents txtDynDisplSat As System.Windows.Forms.TextBox
    Public WithEvents optSatDisplay_0 As System.Windows.Forms.RadioButton
    Public WithEvents optSatDisplay_1 As System.Windows.Forms.RadioButton
    Public WithEvents optSatDisplay_2 As System.Windows.Forms.RadioButton
    Public WithEvents fraPosAcces As System.Windows.Forms.GroupBox
    Public WithEvents optView_3 As System.Windows.Forms.RadioButton
    Public WithEvents optView_0 As System.Windows.Forms.RadioButton
    Public WithEvents optView_1 As System.Windows.Forms.RadioButton
    Public WithEvents optView_2 As System.Windows.Forms.RadioButton
    Public WithEvents fraDisplay As System.Windows.Forms.GroupBox
    Public WithEvents cmdReverse As System.Windows.Forms.Button
    Public WithEvents fraSimulation As System.Windows.Forms.GroupBox
    Public dlgMainSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents cmdSta_New As System.Windows.Forms.Button
    Public WithEvents cmdRemove_Sta As System.Windows.Forms.Button
    Public WithEvents cmdModify_Sta As System.Windows.Forms.Button
    Public WithEvents lstSta As System.Windows.Forms.ListBox
    Public WithEvents fraSta As System.Windows.Forms.GroupBox
    Public WithEvents cmdRemove_Cons As System.Windows.Forms.Button
    Public WithEvents cmdModify_Cons As System.Windows.Forms.Button
    Public WithEvents cmdCons_New As System.Windows.Forms.Button
    Public WithEvents lstCons As System.Windows.Forms.ListBox
    Public WithEvents fraCons As System.Windows.Forms.GroupBox
#End Region

    'Déclaration des variables globales du modules
    Dim sngTrackTable(200, 100) As tSngPos          'Table contenant la liste des positions du satellite par rapport à la terre

    ''' <summary>
    ''' The bounds are inclusive, so this table and sngTrackTable hold 201 by 101 entries, with
    ''' indices 0 to 200 and 0 to 100. The arrays below bounded at 200 share that first range, so
    ''' change them together or an index valid in one runs past another.
    ''' </summary>
    Dim dblOrbitTable(200, 100) As CVector           'Table contenant la liste des positions du satellite par rapport au soleil
    Dim dblLastTrackStep(200) As Double             'Table contenant l'élévation du soleil par rapport la ligne de visée
    Dim blnEclipse(200) As Boolean                  'État de la ligne de visée (eclipsé ou non)
    Dim blnManeuver(200) As Boolean                 'État des manoeuvres
    Dim blnNoManeuvers As Boolean                   'Indique si aucune manoeuvre n'est planifiée
    Dim Link As CLink                               'On crée une liaison virtuelle pour la visibilité soleil
    Dim dblManeuverEpoch As Double                  'Epoque de la prochaine manoeuvre
    Dim dblNextVisibility As Double                 ' Prochaine visibilitée

    Dim OeilX As Single                                 'Position (x,y,z) de l'instrument d'observation 
    Dim OeilY As Single                                 ' dans le déplacement 2 (vue 2D)
    Dim OeilZ As Single
    Dim distance_oeil As Double    'Distance de l'oeil par rapport à la terre
    Dim sngViewFormerX As Single       'valeur  en x du curseur avant
    Dim sngViewFormerY As Single       'valeur  en y du curseur avant
    Dim sngZoomFormerY As Single       'valeur  en y du curseur avant
    Dim phi As Double       'Valeur de l'angle phi du point de vue (verticale)
    Dim psi As Double       'Valeur de l'angle psi du point de vue (horizontale)
    Dim pObj As Integer              'Variable renvoyée par la fonction DetectSelection(). Utilisée pour la This.text box des objets sur le globe 3D
    Dim blnISLvis As Boolean
    Dim blnLstLinkDisableUpdate As Boolean
    Dim blnFirstClik As Boolean 'test pour gérer les effets de bord en cliquant

    'public variable

    Public clrScrBackColor As Integer
    Public filename As String


    Dim screenshots As Short 'extension jpeg désormais.
    Public simulationState As Short 'Déclare ici cette variable capitale. Comme ceci on sait à tout moment l'état de la simulation sans se casser la tête.

    Dim TickNow As Integer, TickLast As Integer, ticks As Integer, simloop As Boolean       'Déclaration des variables de temps (benchmark
    Dim blnSimulationInitialized As Boolean             'Etat de la simulateur (true = SAt créés, etc.)

    Dim dblSliderTime As Double                         'dates de modification du slider
    Dim blnSlider As Boolean                            'Le slider de simulation a t-il été modifée ?
    Dim dblTimeStep As Double                           'Pas de temps lors de l'analyse

    Dim selectedView As Byte
    ''' <summary>
    ''' selectedView is a Byte while these constants are Short; Option Strict Off lets them compare,
    ''' so any new view value must stay within 0 to 255.
    ''' </summary>
    Const VIEW_2D As Short = 0
    Const VIEW_3D As Short = 1
    Const VIEW_GROUND_STATION As Short = 2
    Const VIEW_ATTITUDE As Short = 3


    Public attsph As CAttitudeSphere 'Déclaration de la sphère d'attitude
    Public gsv As CGroundStationView 'Déclaration de la sphère représentant les stations

    ''' <summary>
    ''' Declared without bounds, these three arrays are Nothing until ReDim sizes them, and any
    ''' index read before that throws.
    ''' </summary>
    Dim tx_planis() As Integer 'Déclaration du planisphere
    Dim tx_clouds() As Byte 'Déclaration des couches nuageuses
    Dim tx_terre1() As Byte 'Déclaration de la carte ocean
    Dim tx_terre2() As Byte 'Declaration de la carte orange de TOPEX/Poseidon
    Dim tx_soleil As Integer 'Déclaration de la texture du soleil
    Dim tx_sat_jour As Integer 'Déclaration de la texture du satellite de jour
    Dim tx_sat_nuit As Integer 'Déclaration de la texture du satellite de nuit
    Dim tx_sta_blue As Integer ' Déclaration de la texture des stations bleues
    Dim tx_sta_green As Integer 'Déclaration de la texture des stations vertes
    Dim tx_sta_red As Integer 'Declaration de la texture des stations rouges
    Dim tx_sta_yellow As Integer 'Déclaration de la texture des stations jaunes
    Dim tx_sta_white As Integer 'Déclaration de la texture des stations blanches
    Dim tx_manoeuvre As Integer 'Déclaration de la texture des manoeuvres
    Dim tx_rf As Integer
    Dim tx_sun As Integer 'Déclaration de la texture du modèle Sun_big du soleil Sector_2.
    Dim tx_halo As Integer 'Déclaration de la texture du halo
    Dim tx_lune As Integer 'Déclaration de la texture de la lune
    Dim tx_moon As Integer 'Déclaration de la texture de la lune
    Dim earthtexture As Integer            'Déclaration de la texture de la terre
    Dim hGLRC As Integer       'Déclaration de la variable contexte du moteur OpenGL

    Dim m_intptrHandler As IntPtr

    ''' <summary>
    ''' These are fixed OpenGL display list names. They must stay distinct and nonzero, since
    ''' glNewList rejects 0 and a shared number would overwrite one list with the other.
    ''' </summary>
    Const glSphere As Short = 1 'Identifiant de liste d'affichage de sphère (glsphere)
    Const glStation As Short = 2 'Identifiant de liste d'affichage
    Const glTerre As Short = 3 'Identifiant de liste d'affichage

    'Déclaration et initialisation des styles de police
    Dim normalfont As Int64
    Dim selectedfont As Int64

    'Déclaration des angles de visée du satellite (mode Ground Station View)
    Dim AER As tAzEl

    ''' <summary>
    ''' Because the upper bound is inclusive, stars(NB_STARS - 1) gives exactly 4650 slots, numbered
    ''' 0 to 4649, and loops over it should stop at NB_STARS - 1.
    ''' </summary>
    Const NB_STARS As Short = 4650 'Nombre d'étoiles

    Dim stars(NB_STARS - 1) As CStar 'Tableau contenant les étoiles
    ''' <summary>
    ''' This is a Visual Basic Collection, so its items are numbered from 1, not from 0 as in
    ''' stars(), and it stays Nothing until it is created with New.
    ''' </summary>
    Public m_colstars As Collection

End Class
