' Form handlers that toggle the input keyboard, return to frmEntryChoixTaxon on cancel, and copy
' Txt_taxonNameAff's text into Txt_taxonNameStok.
Imports System.Data.SqlServerCe
Namespace Pocket_eRreleve
Public Class frmParamNewTaxon

    'Clavier
    Private Sub Clavier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clavier.Click

        Fonctions.ClSIP.ChangeState()

    End Sub
    'Annuler
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click

        Fonctions.ClSIP.HideSIP()

        ' This form is hidden rather than closed, so its entered text remains if it is shown
        ' again.
        frmEntryChoixTaxon.Show()
        Me.Hide()

    End Sub

    Private Sub btn_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Copy.Click

        ' An empty Txt_taxonNameAff leaves Txt_taxonNameStok unchanged instead of clearing it.
        If Txt_taxonNameAff.Text <> "" Then
            Txt_taxonNameStok.Text = Txt_taxonNameAff.Text
        End If

    End Sub

End Class
End Namespace
