' Site settings form that opens the new-site form, loads a chosen text file into the site list of
' frmEntryChoixSite, and navigates by hiding itself and showing another form.
Imports GeoFramework.PocketPC.Gui.Controls
Imports GeoFramework.PocketPC.Gui
Imports System.Resources

Namespace DeviceApplication1
Public Class frmParamSite

    Dim x As integer
    Dim rm as new ResourceManager(GetType(frmParamSite))

    Private Sub btnAddSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSite.Click
        frmNouvSite.Show()
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Try
            OpenFileDialog1.Filter = "Fichiers texte|*.txt"
            ' Clearing the name first means an empty name after the dialog closes shows that no
            ' file was chosen, so an earlier selection is not reloaded.
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.ShowDialog()
            Dim sFileName As Object
            sFileName = OpenFileDialog1.FileName
            If (sFileName <> "") Then
                Cursor.Current = Cursors.WaitCursor

                LoadFile(sFileName, _
                         frmEntryChoixSite.lstViewSite)

                ' Arranges the list only after LoadFile has filled it.
                ArrangeListView(frmEntryChoixSite.lstViewSite,1)

                Cursor.Current = Cursors.Default
                MsgBox(My.Resources.Images.Resources.alertListLoad & " " & sFileName, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Pocket eRelevé")
            Else
                MsgBox(My.Resources.Images.Resources.alertFileNotSelected, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Pocket eRelevé")
            End If
        Catch ex As Exception
            ' The wait cursor is reset here too, because an exception while loading skips the
            ' reset on the success path.
            Cursor.Current = Cursors.Default
            MsgBox(My.Resources.Images.Resources.errorOnLoadFile & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try
    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        ' Hiding rather than closing keeps this form instance so it can be shown again.
        Me.Hide()
        FormMain.Show()
    End Sub

    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        Me.Hide()
        frmParamChoixList.Show()
    End Sub

End Class
End Namespace
