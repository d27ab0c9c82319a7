' Displays a picture opened from frmDataPictureTable; both buttons hide it and return to that
' table or the main menu.
Namespace DeviceApplication1
Public Class frmDataPictureShow

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        frmDataPictureTable.Show()
        Me.Hide()
    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        FormMain.Show()
        Me.Hide()
    End Sub
End Class
End Namespace
