' Collects a waypoint name and a study-zone description on a data-entry screen, then hands both to
' frmEntryProtocol and moves on to taxon selection. Every navigation button hides the on-screen
' keyboard and this form, then shows another form, and sets frmEntryFin.dEntryStep for the step
' reached.
Imports System.Resources
Imports Microsoft.WindowsCE.Forms

Namespace DeviceApplication1
Public Class frmEntryWptDescription

    Private rm As New Resources.ResourceManager(GetType(frmEntryWptDescription))
    Dim SIP As InputPanel

    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click

        ClSIP.HideSIP()
        Me.Hide()


        ' If bTypeSite matches neither value, this form is hidden but no other form is shown.
        If frmEntryChoixTypeObs.bTypeSite = "Ponctuel" Then
            frmEntryFin.dEntryStep = 1.1
            frmEntryGPS.Show()
        ElseIf frmEntryChoixTypeObs.bTypeSite = "Suivi" Then
            frmEntryFin.dEntryStep = 1.2
            frmEntryChoixSite.Show()

        End If



    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        ClSIP.HideSIP()
        Me.Hide()

        FormMain.Show()

    End Sub

    Private Sub btnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click

        'en fait la description passe a la page suivante
        'on la transmet donc a la page du protocole

        frmEntryFin.dEntryStep = 3


        ' The values are copied before the boxes are cleared below, so reversing the order would
        ' pass empty strings.
        frmEntryProtocol.madescription = TXT_DescriptionZoneEtude.Text()
        frmEntryProtocol.mawptname = TXT_NomWpt.Text()


        'on vide les deux textbox
        TXT_DescriptionZoneEtude.Text = ""
        ' Clearing both boxes means the next entry starts blank.
        TXT_NomWpt.Text = ""


        frmEntryChoixTaxon.Show()
        ClSIP.HideSIP()
        Me.Hide()

    End Sub

    Private Sub Clavier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clavier.Click

        ' The focus moves to the name box first so keyboard input lands there.
        TXT_NomWpt.Focus()


        ClSIP.ChangeState()
    End Sub

    Private Sub PtcShowData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcShowData.Click
        frmDataChoix.CreateObservationTable()
        frmDataObsTable.Show()
    End Sub
    Private Sub frmEntryWptDescription_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs only on the first display, so showing the form again after Hide does not
        ' refocus here.
        TXT_NomWpt.Focus()


    End Sub

End Class
End Namespace
