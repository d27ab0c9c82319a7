' Collects the observer's name and, once it is not blank, records it in ListBox1. It then opens
' the next step chosen by the radio buttons or returns to the main menu. Taxon mode is preselected
' on load.
Namespace DeviceApplication1
Public Class frmChoixParametre

    Private Sub btnSuivant_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSuivant.Click
        ' Trim makes a name made only of spaces count as missing.
        If Trim(txtIdObs.Text) = "" Then
            MsgBox("Entrez le nom de l'observateur !,Merci", MsgBoxStyle.Exclamation, "Pocket eRelevé")
        Else
            ' The name is appended on every valid click, so pressing Next or Menu again adds it
            ' once more.
            ListBox1.Items.Add(txtIdObs.Text)
            If rb_Taxon.Checked = True Then
                frmTaxon.Show()
            End If
            If rb_ListeSite.Checked = True Then
                frmChoixListe.Show()
            End If

        End If
    End Sub

    Private Sub btnMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        If Trim(txtIdObs.Text) = "" Then
            MsgBox("Entrez le nom de l'observateur !,Merci", MsgBoxStyle.Exclamation, "Pocket eRelevé")
        Else
            ListBox1.Items.Add(txtIdObs.Text)
            Me.Hide()
            FormMain.Show()
        End If

    End Sub

    Private Sub frmChoixParametre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rb_Taxon.Checked = True
    End Sub
End Class
End Namespace
