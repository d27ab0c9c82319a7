' Adds taxa to the species ListView on frmEntryChoixTaxon, either one at a time from a text box or
' in bulk from a chosen .txt file. Manual entry creates the "id; Taxon" headers on an empty list,
' rejects a name already present in the Taxon column, appends a row with an empty id, then calls
' ArrangeListView on column 1. File loading hands the path to LoadFile and shows the returned
' count in a recap. Navigation buttons hide the soft keyboard and this form before showing another
' form.
Namespace DeviceApplication1
Public Class frmParamTaxon

    Public ListTaxonSorted As List(Of String)
    ''' <summary>
    ''' Form-level field reused as the loop counter in btnOK_Click.
    ''' </summary>
    Dim x As Integer 'Utilisé par la fonction AddNewTaxonUnique
    Dim rm As New System.Resources.ResourceManager(GetType(frmParamTaxon))

    'Listent dans une ListView
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        'Vérifie que la zone de txt n'est pas vide
        If txtAjouEsp.Text = "" Then
            MsgBox(My.Resources.Images.Resources.alertName, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            Exit Sub
        End If

        Try
            Cursor.Current = Cursors.WaitCursor 'change le curseur

            ' Headers are added only while the list is empty, so the columns exist before the
            ' first row and are not created again on later additions.
            If frmEntryChoixTaxon.lstViewEsp.Items.Count = 0 Then
                CreateHeadersToListView("id; Taxon", frmEntryChoixTaxon.lstViewEsp)
            End If


            Dim existe As Boolean = False
            ' Each row's subitem 1 (the Taxon column) is compared with the typed text; a match
            ' shows a warning and leaves the handler before any row is added.
            For x = 0 To frmEntryChoixTaxon.lstViewEsp.Items.Count - 1
                'Vérifie si le taxon existe dans la listbox, si oui fonction se termine
                If txtAjouEsp.Text = frmEntryChoixTaxon.lstViewEsp.Items(x).SubItems.Item(1).Text Then
                    Cursor.Current = Cursors.Default
                    MsgBox(My.Resources.Images.Resources.alertTaxExist, MsgBoxStyle.Exclamation, "Pocket eRelevé")
                    existe = True
                    Exit Sub
                End If
            Next

            'Si le taxon n'existe pas déjà
            If existe = False Then

                'Création d'un identifiant pour le taxon
                Dim tax As String = ";" & txtAjouEsp.Text
                ' The leading semicolon leaves the id field empty to fit the "id; Taxon" layout,
                ' so typing "Quercus" adds the row ";Quercus".
                PutDataIntoListView(tax, frmEntryChoixTaxon.lstViewEsp)

                ' Clearing the box means pressing OK again without typing hits the empty-text
                ' check above instead of adding a duplicate.
                txtAjouEsp.Text = ""

                'Arranger la listview
                ArrangeListView(frmEntryChoixTaxon.lstViewEsp, 1)
            End If


            Cursor.Current = Cursors.Default

            'Messagebox indiquant que le(s) taxon(s) on été ajouté(s)
            MsgBox(My.Resources.Images.Resources.alertTaxAdd)

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' The exception text is appended to the resource message so the user sees why the
            ' addition failed.
            MsgBox(My.Resources.Images.Resources.errorTaxAdd & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Pocket eReleve")
        End Try
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            ' FileName stays "" when the dialog is cancelled, which leads to the file-not-selected
            ' message below.
            Dim FileName As Object = ""
            OpenFileDialog1.Filter = "Fichiers texte|*.txt"
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then FileName = OpenFileDialog1.FileName

            If FileName <> "" Then
                Cursor.Current = Cursors.WaitCursor 'change le curseur

                Dim NbTaxLoaded As Integer = LoadFile(FileName, frmEntryChoixTaxon.lstViewEsp)

                'Arranger la listview
                ArrangeListView(frmEntryChoixTaxon.lstViewEsp, 1)
                Cursor.Current = Cursors.Default

                'Messagebox indiquant que le(s) taxon(s) on été chargé(s)
                MsgBox(My.Resources.Images.Resources.alertListLoad & " " & FileName, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pocket eRelevé")

                'Affichage de récaptulatif du chargement
                CtlRecapFile.Text = FileName
                ' The count from LoadFile is written to the recap label next to the loaded file's
                ' path.
                CtlRecapNbTax.Text = NbTaxLoaded
            Else
                MsgBox(My.Resources.Images.Resources.alertFileNotSelected, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pocket eRelevé")
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(My.Resources.Images.Resources.errorOnLoadFile & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pocket eRelevé")
        End Try
    End Sub

    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        ClSIP.HideSIP()
        Me.Hide()
        FormMain.Show()
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcNavRetour.Click
        ClSIP.HideSIP()
        Me.Hide()
        frmParamChoixList.Show()
    End Sub

    Private Sub Clavier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clavier.Click
        ' Focus moves to the text box first so that keys typed on the toggled keyboard go into
        ' txtAjouEsp.
        txtAjouEsp.Focus()
        ClSIP.ChangeState()
    End Sub


End Class
End Namespace
