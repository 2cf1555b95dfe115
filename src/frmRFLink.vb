Option Strict Off
Option Explicit On
Friend Class frmRFLink
	Inherits System.Windows.Forms.Form
	
	Public strLinkName As String
    Public intLinkID As Short
    Dim texte As String
		
	Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
        Dim i As Integer
        Dim Liaison_Uplink As frmRFUplink
        Dim Liaison_Downlink As frmRFDownlink
        Dim Liaison_IntersatLink As frmISLink
        i = 0
        ' Only an exactly empty name is rejected here.
        If txtName.Text = "" Then 'S'il n'y a aucune valeur dans le champs ["texte"]
            Err.Number = MsgBox("Please enter the link's name", MsgBoxStyle.Exclamation, "Error") 'afficher message d'erreur
            SetFocusEnd(txtName) 'focus
            Exit Sub 'sortir de la procedure
        End If
        ' An empty first slot means no links exist yet, so the duplicate scan is skipped.
        If Not LINKS(0) Is Nothing Then
            While i <= UBound(LINKS) 'Tant que l'indice est inferieur au nombre de liaisons
                If LINKS(i).LinkName = txtName.Text And texte <> txtName.Text Then 'si le texte correspond à un nom de liaison existant
                    Err.Number = MsgBox("The link name is already used", MsgBoxStyle.Exclamation, "Error") 'afficher un message d'erreur
                    SetFocusEnd(txtName) 'focus
                    Exit Sub 'sortir de la procedure
                Else
                    i = i + 1 'indice+1
                End If
            End While
        End If

        ' This form is hidden before the editor opens and is closed once it is shown.
        Me.Hide()
        ' The flag stays True while all three editors are constructed, even though only the
        ' checked one is shown.
        bInitialization = True 'mise a jour des donnees
        Liaison_Uplink = New frmRFUplink
        Liaison_Downlink = New frmRFDownlink
        Liaison_IntersatLink = New frmISLink
        bInitialization = False


        If optLinkType_UL.Checked Then 'Si l'utilisateur a cliquer sur liaison montante alors
            Liaison_Uplink.Show() 'afficher la fenetre de la liaison montante
        End If

        If optLinkType_DL.Checked Then
            Liaison_Downlink.Show()
        End If

        If optLinkType_ISL.Checked Then
            Liaison_IntersatLink.Show()
        End If

        Me.Close()
    End Sub
	
	
	
	Private Sub frmRFLink_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        intLinkID = getNewLinkID() 'Recuperer l'ID de la liaison
        ' Addition binds tighter than &, so an ID of 3 gives the default name "LINK_4".
        strLinkName = "LINK_" & intLinkID + 1 'Definir le nom de la liaison (format: LINK_ID)
        txtName.Text = Trim(strLinkName) 'Afficher dans la zone de texte, le nom de la liaison
        basLink.IsNew = True 'C'est une nouvelle liaison

        ' Uplink and downlink both need at least one satellite and one ground station.
        If Not SATELLITES(0) Is Nothing And Not STATIONS(0) Is Nothing Then 'S'il y a des satellites et des stations
            optLinkType_UL.Enabled = True 'activer le bouton radio liaison montante
            optLinkType_DL.Enabled = True 'activer le bouton radio liaison descendante
            optLinkType_UL.Checked = True 'cocher le bouton radio liaison montante par default
        Else 'S'il ne restent que les interliaisons
            optLinkType_UL.Enabled = False 'desactiver le bouton radio liaison montante
            optLinkType_DL.Enabled = False 'desactiver le bouton radio liaison descendante
            optLinkType_ISL.Checked = True 'cocher le bouton radio interliaison par default
        End If

        ' An upper bound below 1 means at most one satellite, and an intersatellite link needs
        ' two.
        If UBound(SATELLITES) < 1 Then 'S'il y a moins de 2 satellites alors
            optLinkType_ISL.Enabled = False 'desactiver le bouton radio interliaison
            optLinkType_ISL.Checked = False
            cmdNext.Enabled = optLinkType_UL.Enabled
        Else
            optLinkType_ISL.Enabled = True 'sinon, l'activer
        End If
    End Sub
	
	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub
End Class
