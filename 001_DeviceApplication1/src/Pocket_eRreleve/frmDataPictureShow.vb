' Navigation only: Back shows the protocol choice form and Menu shows the main form, and each then
' hides this form.
Namespace Pocket_eRreleve
Public Class frmDataPictureShow

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        frmEntryChoixProtocol.Show()
        Me.Hide()
    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        FormMain.Show()
        Me.Hide()
    End Sub

End Class
End Namespace
