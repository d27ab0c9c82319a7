' Lets the user pick a text file of sites and load it into the list view on frmEntryChoixSite,
' open frmParamNewSite to add a site, or go back to the main menu or the list-choice form.
Imports System.Resources
Namespace Pocket_eRreleve
Public Class frmParamSite
    Dim x As Integer
    Dim rm As New ResourceManager(GetType(frmParamSite))

    Private Sub btnAddSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSite.Click
        frmParamNewSite.Show()
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Try
            'Déclaration du filtre dans la Common Dialog 
            ' Affecter les propriétés principales de l’objet openfiledialog 
            OpenFileDialog1.Filter = "Fichiers texte|*.txt"
            ' Starts as an empty string, so cancelling the dialog leaves it empty and the Else
            ' branch reports that no file was chosen.
            Dim fichier As Object = ""
            'Récupération du nom du fichier choisi 
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then fichier = OpenFileDialog1.FileName
            'Affichage du fichier choisi 
            If fichier <> "" Then

                ' If FILE OPEN
                Cursor.Current = Cursors.WaitCursor
                ' Fills the other form's list view from the chosen path, then arranges it; an
                ' exception from either goes to the Catch.
                Call LoadFile(CStr(fichier), frmEntryChoixSite.lstViewSite)
                Call ArrangeListView(frmEntryChoixSite.lstViewSite, 1)
                Cursor.Current = Cursors.Default
                MsgBox(My.Resources.Images.Resources.alertListLoad & " " & fichier, MsgBoxStyle.Information, "Pocket eRelevé")

            Else  'Gestion d’erreur 
                MsgBox(My.Resources.Images.Resources.alertFileNotSelected, MsgBoxStyle.Information, "Pocket eRelevé")
            End If
        Catch ex As Exception 'Gestion d’erreurs 
            ' Puts the cursor back here too, so a failed load does not leave the wait cursor
            ' showing.
            Cursor.Current = Cursors.Default
            MsgBox(My.Resources.Images.Resources.errorOnLoadFile & ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try
    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        Me.Hide()
        FormMain.Show()
    End Sub

    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        Me.Hide()
        frmParamChoixList.Show()
    End Sub
End Class
End Namespace
