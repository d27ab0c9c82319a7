' Settings menu screen: each click handler wired by a Handles clause shows another form through
' its Visual Basic default instance and hides this one, moving the user between the parameter
' screens and the main menu without closing any of them.
Imports System
Imports System.Windows.Forms


Namespace DeviceApplication1
Public Class frmParamChoix

    Private Sub PtcParamDataList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcParamDataList.Click


        frmParamChoixList.Show()
        ' Hiding instead of closing keeps this default instance alive, so frmParamChoixList's back
        ' button can show it again.
        Me.Hide()

    End Sub

    Private Sub PtcParamGPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcParamGPS.Click

        frmParamGPS.Show()
        Me.Hide()

    End Sub

    Private Sub PtcParamProtocole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcParamProtocole.Click
        frmParamProtocole.Show()
        Me.Hide()

    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        FormMain.Show()
        Me.Hide()

    End Sub

    Private Sub btnMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        FormMain.Show()
        Me.Hide()

    End Sub
End Class
End Namespace
