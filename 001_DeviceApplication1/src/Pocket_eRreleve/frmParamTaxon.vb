Namespace Pocket_eRreleve
Public Class frmParamTaxon
    Public ListTaxonSorted As List(Of String)
    Dim x As Integer
    ''' <summary>
    ''' Resources are looked up by this form's type, so keys resolve against the resources embedded
    ''' for frmParamTaxon.
    ''' </summary>
    Dim rm As New Resources.ResourceManager(GetType(frmParamTaxon))
#Region "Clic bouton"

    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        Fonctions.ClSIP.HideSIP()
        ' The form is hidden rather than closed, so its state is kept when it is shown again.
        Me.Hide()
        FormMain.Show()
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcNavRetour.Click
        Fonctions.ClSIP.HideSIP()
        Me.Hide()
        frmParamChoixList.Show()
    End Sub

    Private Sub Clavier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clavier.Click
        ' Focus moves first so typing from the toggled keyboard goes to txtAjouEsp.
        Me.txtAjouEsp.Focus()
        Fonctions.ClSIP.ChangeState()
    End Sub
#End Region


End Class
End Namespace
