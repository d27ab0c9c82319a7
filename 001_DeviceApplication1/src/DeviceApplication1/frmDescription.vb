' Captures a study-zone description. The next button stores it on frmSaisie and shows frmListeEsp,
' while the return button goes back to FormMain.
Namespace DeviceApplication1
Public Class frmDescription

    Private Sub btnSuivant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSuivant.Click

        ' Sets every other frmSaisie field to a single space, overwriting values left from an
        ' earlier entry.
        frmSaisie.malongitude = " "
        frmSaisie.malatitude = " "
        frmSaisie.monaltitude = " "
        frmSaisie.madop = " "
        frmSaisie.maprecision = " "
        frmSaisie.mazonetude = " "
        frmSaisie.madescription = TXT_DescriptionZoneEtude.Text
        Me.Hide()
        frmListeEsp.Show()


    End Sub



    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click


        ' Hiding instead of closing keeps this form's typed text for a later Show.
        Me.Hide()
        FormMain.Show()


    End Sub


    Private Sub frmDescription_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TXT_DescriptionZoneEtude.Focus()

    End Sub
End Class
End Namespace
