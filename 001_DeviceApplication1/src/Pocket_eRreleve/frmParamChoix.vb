' Parameters menu that opens a settings form, such as the GPS or observer settings, or returns to
' the main menu. The target form is shown before this one is hidden. Forms are reused through
' their default instances rather than created anew.
Imports Microsoft.WindowsCE.Forms
Namespace Pocket_eRreleve
Public Class frmParamChoix

    Private Sub PtcParamDataList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmParamChoixList.Show()
        Me.Hide()
    End Sub

    Private Sub PtcParamGPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcParamGPS.Click
        frmParamGPS.Show()
        Me.Hide()
    End Sub

    Private Sub PtcParamProtocole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmParamProtocole.Show()
        Me.Hide()
    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        ' Returning to the main menu sets no entry step and leaves the input panel as it is.
        FormMain.Show()
        Me.Hide()
    End Sub


    Private Sub BtnParamObservateur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
       
    End Sub

    Private Sub PtcParamObs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcParamObs.Click
        frmParamObservateur.Show()
        Me.Hide()
    End Sub
End Class
End Namespace
