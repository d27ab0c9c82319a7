Namespace Pocket_eRreleve
''' <summary>
''' Compass and satellite view. frmParamGPS feeds Compass1 and SatelliteViewer1 while the GPS runs.
''' </summary>
Public Class frmUtilitycompass

    Private Sub BtnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRetour.Click
        frmUtilityChoix.Show()
        Me.Hide()
    End Sub

    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        FormMain.Show()
        Me.Hide()
    End Sub

End Class
End Namespace
