' Manages a species list: typed names are added unless already present, the selected name can be
' removed, and a text file can be loaded one name per line. After each change, FctMAJListEspeces
' copies the whole list into frmListeEsp.lstEsp and shows a status message, so that list mirrors
' this one. The return buttons hide this form and show another form.
Namespace DeviceApplication1
Public Class frmTaxon

    ''' <summary>
    ''' Holds the text of the last selected species; cleared only by a new selection, never when
    ''' nothing is selected.
    ''' </summary>
    Public Contst As String
    ''' <summary>
    ''' Class-level loop counter, used by the duplicate check in btnOK_Click.
    ''' </summary>
    Dim x As Integer
    Private Sub lstListEsp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstListEsp.SelectedIndexChanged
        'Selectionne l'espèce dans la liste déroulante pour la supprimer
        If lstListEsp.SelectedIndex > -1 Then
            Contst = lstListEsp.SelectedItem.ToString
        End If
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Ajout de lespèce sélectionnée dans la listbox sélectionnée
        Dim Retour As Boolean
        For x = 0 To lstListEsp.Items.Count - 1
            ' On a match the handler exits immediately, so the text box is not cleared and
            ' frmListeEsp is not refreshed.
            If txtAjouEsp.Text = lstListEsp.Items(x) Then
                Retour = True
                MsgBox("Déjà dans la liste !", vbExclamation, "Pocket eRelevé")
                Exit Sub
            End If
        Next

        If Retour = False Then
            lstListEsp.Items.Add(txtAjouEsp.Text)

        End If

        txtAjouEsp.Text = "" ' vide la textbox
        FctMAJListEspeces("Espèce ajoutée")
    End Sub
    Public Sub FctMAJListEspeces(ByVal strMessage As String)

        ' Clear-then-copy replaces the other list entirely, keeping the same order.
        frmListeEsp.lstEsp.Items.Clear()
        For i = 0 To lstListEsp.Items.Count - 1
            frmListeEsp.lstEsp.Items.Add(lstListEsp.Items(i))

        Next

        ' Passing an empty message refreshes the list without showing a box.
        If Not strMessage = "" Then MsgBox(strMessage, vbExclamation, "Pocket eRelevé")

    End Sub
    Private Sub btOkSupEsp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOkSupEsp.Click

        ' With no selection nothing is removed, but the sync and the message still run.
        If lstListEsp.SelectedIndex > -1 Then
            lstListEsp.Items.Remove(lstListEsp.SelectedItem)

        End If
        FctMAJListEspeces("Espèce supprimée")
    End Sub
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        'bouton permettant de parcourir le périph
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtFilename.Text = OpenFileDialog1.FileName
        End If

    End Sub
    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click

        'Charge la liste déroulante dans la liste box
        lstListEsp.Text = ""

        ' An empty file name leaves the list untouched, yet "Liste chargée" is still shown.
        If Not txtFilename.Text = "" Then
            Try
                ' Clearing comes before opening the file, so a file that cannot be opened leaves
                ' an empty list, and that empty list is then copied.
                lstListEsp.Items.Clear()
                Using sr As New IO.StreamReader(txtFilename.Text)
                    While Not (sr.EndOfStream)

                        Dim ligne As String = sr.ReadLine

                        ' Empty lines are skipped; lines containing only spaces are kept.
                        If Not ligne = "" Then lstListEsp.Items.Add(ligne.ToString)
                    End While

                    sr.Close()
                End Using
            Catch myError As Exception
                MsgBox("Le fichier ne peut être lu: " & myError.Message, vbExclamation, "Pocket eRelevé")
            End Try
        End If
        FctMAJListEspeces("Liste chargée")
    End Sub

    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        ' Adds the current identifier each time, so repeated clicks add duplicates.
        frmChoixParametre.ListBox1.Items.Add(frmChoixParametre.txtIdObs.Text)
        Me.Hide()
        FormMain.Show()
    End Sub
    Private Sub btnRetour_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        Me.Hide()
        frmChoixParametre.Show()
    End Sub
    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmListeEsp.lstEsp.Items.Clear() ' Init liste par défaut
        Dim i As Integer
        Dim j As Integer
        For i = 0 To lstListEsp.Items.Count - 1 ' Redéfinir liste par défaut
            frmListeEsp.lstEsp.Items.Add(lstListEsp.Items.Item(i))
        Next
        Dim strTab() As String
        ' With an empty list the bound is -1, giving zero-length arrays, and both loops are
        ' skipped.
        ReDim strTab(frmListeEsp.lstEsp.Items.Count - 1) ' Nombre d'éléments de la  listEsp par défaut
        Dim strTabMax1() As String
        ReDim strTabMax1(frmListeEsp.lstEsp.Items.Count - 1)
        For i = 0 To frmListeEsp.lstEsp.Items.Count - 1
            strTab(i) = CStr(frmListeEsp.lstEsp.Items(i)) ' Remplissage du tableau 
            strTabMax1(i) = ""
        Next
        frmListeEsp.lstEsp.Items.Clear() ' Nettoyage
        Dim strTemp2 As String
        ' After pass i, slot i holds the greatest remaining name, ignoring case, so the array ends
        ' in descending order. Example: b,a,c becomes c,a,b at i=0, then c,b,a at i=1.
        For i = LBound(strTab) To UBound(strTab)
            For j = LBound(strTab) To UBound(strTab)
                If (j >= i) Then ' comparer uniquement les chaine "Suivante" dans le cadre du tableau
                    If (StrComp(strTab(i), strTab(j), CompareMethod.Text) = -1) Then  ' Fonction de classement des strings par ordre alpha
                        strTemp2 = strTab(i)
                        strTab(i) = strTab(j)
                        strTab(j) = strTemp2
                    End If
                End If
            Next
        Next
        ' Walking backwards adds the names in ascending order, e.g. a,b,c.
        For i = UBound(strTab) To LBound(strTab) Step -1
            frmListeEsp.lstEsp.Items.Add(strTab(i))
        Next i

        Me.Hide()
        FormMain.Show()
    End Sub
End Class
End Namespace
