' Lets the user pick which settings screen to open. Each click handler shows its target form and
' then hides this one, so the user moves between screens instead of stacking them. No data passes
' between the forms.
Imports System
Imports System.Windows.Forms

Namespace Pocket_eRreleve
Public Class frmParamChoixList
    Dim rm As New System.Resources.ResourceManager(GetType(frmParamChoixList))

    ''' <summary>
    ''' This form is hidden rather than closed, so it stays alive and can be shown again later.
    ''' </summary>
    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        FormMain.Show()
        Me.Hide()
    End Sub

    Private Sub BtnParamTaxon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcParamTaxon.Click
        frmParamTaxon.Show()
        Me.Hide()
    End Sub

    Private Sub BtnParamSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcParamSite.Click
        frmParamSite.Show()
        Me.Hide()
    End Sub

    Private Sub BtnParamObservateur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcParamObs.Click
        frmParamObservateur.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Goes back one level to the parameter choice screen, unlike the menu button, which returns to
    ''' the main form.
    ''' </summary>
    Private Sub PtcNavRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcNavRetour.Click
        frmParamChoix.Show()
        Me.Hide()
    End Sub
End Class
End Namespace
