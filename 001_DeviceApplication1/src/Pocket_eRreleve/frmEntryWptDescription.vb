' Collects a waypoint name and a study-zone description during observation entry, then passes them
' on through shared fields of frmEntryProtocol and moves on to taxon choice. The form is hidden,
' not closed, when leaving, so it can be shown again later. Every navigation handler first hides
' the input panel through Fonctions.ClSIP, and each one except the menu button also sets
' frmEntryFin.dEntryStep to record where the entry flow now stands.
Imports Microsoft.WindowsCE.Forms
Imports System
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Math
Imports System.Resources


Namespace Pocket_eRreleve
Public Class frmEntryWptDescription

    Private rm As New ResourceManager(GetType(frmEntryWptDescription))
    Dim SIP As InputPanel

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click


        Fonctions.ClSIP.HideSIP()

        Me.Hide()
        ' The back target depends on the site type chosen earlier: "Ponctuel" goes back to the GPS
        ' screen and "Suivi" goes back to site choice. Any other value only hides this form.
        If frmEntryChoixTypeObs.bTypeSite = "Ponctuel" Then
            frmEntryFin.dEntryStep = 1.1
            frmEntryGPS.Show()
        ElseIf frmEntryChoixTypeObs.bTypeSite = "Suivi" Then
            frmEntryFin.dEntryStep = 1.2
            frmEntryChoixSite.Show()
        End If
    End Sub

 
    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        Fonctions.ClSIP.HideSIP()

        Me.Hide()

        FormMain.Show()
    End Sub

    Private Sub btnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click
       
        frmEntryFin.dEntryStep = 3

        ' The text must be copied out before the boxes are cleared below. Otherwise
        ' frmEntryProtocol would receive empty strings.
        frmEntryProtocol.madescription = TXT_DescriptionZoneEtude.Text
        frmEntryProtocol.mawptname = TXT_NomWpt.Text

        ' The boxes are emptied so that the next waypoint entry starts blank when this form is
        ' shown again.
        TXT_DescriptionZoneEtude.Text = ""
        TXT_NomWpt.Text = ""

        frmEntryChoixTaxon.Show()

        Fonctions.ClSIP.HideSIP()

        Me.Hide()
    End Sub

    Private Sub Clavier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clavier.Click
        ' Focusing the name box first means that keystrokes from the toggled input panel go into
        ' that box.
        TXT_NomWpt.Focus()
        Fonctions.ClSIP.ChangeState()
    End Sub

    Private Sub PtcShowData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcShowData.Click
        frmDataChoix.CreateObservationTable()
        frmDataObsTable.Show()
    End Sub


    Private Sub frmEntryWptDescription_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TXT_NomWpt.Focus()

    End Sub

    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmEntryWptDescription_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus, MyBase.Activated
        ' This runs on both GotFocus and Activated, so Fonctions.previous holds this form's Name
        ' whenever it comes back to the front.
        Fonctions.previous = Me.Name
    End Sub


End Class
End Namespace
