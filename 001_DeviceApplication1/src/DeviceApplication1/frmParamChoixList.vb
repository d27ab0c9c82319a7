' Sub-menu of the settings screen: each click handler shows one form by its default instance and
' hides this one.
Imports System.Resources
Namespace DeviceApplication1
Public Class frmParamChoixList
    Dim rm As New ResourceManager(GetType(frmParamChoixList))
    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        FormMain.Show()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' The Handles clause binds this to PtcParamTaxon.Click, whatever the method name says; the
    ''' site and observer handlers below work the same way.
    ''' </summary>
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
    ''' Back goes to frmParamChoix, whose instance still exists because that form hid itself when it
    ''' opened this one.
    ''' </summary>
    Private Sub PtcNavRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcNavRetour.Click
        frmParamChoix.Show()
        Me.Hide()

    End Sub
End Class
End Namespace
