' A species picker form. Letters chosen in lstAlfaB are appended to txtNom1. Each change to
' txtNom1 searches lstEsp for the first item whose upper-cased start equals the text, then selects
' that item and scrolls to it. intLastIndexOfSelectedItems keeps the search start between changes
' and is reset to 0 when the text is cleared or shortened. The next button passes the selected
' species to frmSaisie and shows that form.
Namespace DeviceApplication1
Public Class frmListeEsp
    Inherits System.Windows.Forms.Form
    Public Contsta As String
    Private x As Integer
    Private i As Integer
    Private CH As Boolean
    Private intLastIndexOfSelectedItems As Integer
    Private intLenNom1 As Integer
    Private Sub btnSuivant1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant1.Click

        frmSaisie.lblDate.Text = Now
        If lstEsp.SelectedIndex > -1 Then
            frmSaisie.strSPZ = lstEsp.SelectedItem.ToString
        Else
            MsgBox("Sélectionnez une espèce !", MsgBoxStyle.Exclamation, "Pocket eRelevé")
            Exit Sub

        End If

        ' If both radio buttons are checked, rb_IndAb is kept because it is tested first.
        If frmSaisie.rb_IndAb.Checked = True Then
            frmSaisie.rb_nbreInd.Checked = False
        End If

        If frmSaisie.rb_nbreInd.Checked = True Then
            frmSaisie.rb_IndAb.Checked = False
        End If

        ' Clearing the text raises txtNom1_TextChanged, which resets the search start and selects
        ' the first item.
        txtNom1.Text = ""
        frmSaisie.Show()

    End Sub

    Private Sub lstAlfaB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAlfaB.SelectedIndexChanged

        If txtNom1.Text = "" Then
            txtNom1.Text = lstAlfaB.SelectedItem
        Else
            txtNom1.Text = txtNom1.Text & lstAlfaB.SelectedItem
        End If

    End Sub

    Private Sub txtNom1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom1.TextChanged
        Dim strTransien As String
        If txtNom1.Text <> "" Then
            intLenNom1 = txtNom1.Text.Length
            ' The search resumes at the previous hit, so earlier items are skipped. If nothing
            ' matches, the selection is left as it was.
            For i = intLastIndexOfSelectedItems To lstEsp.Items.Count - 1
                strTransien = lstEsp.Items(i)
                If strTransien.Length >= intLenNom1 Then
                    ' Only the item is upper-cased. For example, typed "AB" matches "Abies"
                    ' because "ABIES".Substring(0, 2) is "AB", but typed "ab" matches nothing.
                    If strTransien.ToUpper.Substring(0, intLenNom1) = txtNom1.Text Then

                        lstEsp.SelectedItem = strTransien
                        intLastIndexOfSelectedItems = i
                        ' Scrolls so that a match sits four rows below the top: a match at index
                        ' 10 gives TopIndex 6. Matches before index 4, or on the last item, go to
                        ' the top instead.
                        If i >= 4 And i < lstEsp.Items.Count - 1 Then
                            lstEsp.TopIndex = i - 4
                        Else
                            lstEsp.TopIndex = i
                        End If
                        Exit For
                    End If
                End If
            Next
        Else
            intLastIndexOfSelectedItems = 0
            lstEsp.SelectedItem = lstEsp.Items(0)

        End If

    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Dim r As String
        r = txtNom1.Text
        ' The search restarts from 0 because a shorter prefix can match an item before the
        ' previous hit.
        If r.Length > 0 Then
            intLastIndexOfSelectedItems = 0
            r = Mid(r, 1, Len(r) - 1)
            txtNom1.Text = r
            txtNom1.Refresh()
        End If
    End Sub

    Private Sub btn_Moins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Moins.Click
        ' Pages the letter list back by five rows, and only when at least five rows are above. At
        ' TopIndex 3, nothing changes.
        If lstAlfaB.TopIndex < 5 Then
            Exit Sub
        Else
            lstAlfaB.TopIndex = lstAlfaB.TopIndex - 5
        End If
    End Sub

    Private Sub btn_Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Plus.Click
        ' Pages forward by five rows until TopIndex reaches 21. For example, 20 becomes 25, and
        ' then paging stops.
        If lstAlfaB.TopIndex >= 21 Then
            Exit Sub
        Else
            lstAlfaB.TopIndex = lstAlfaB.TopIndex + 5
        End If
    End Sub

    Private Sub btn_Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Menu.Click
        FormMain.Show()
    End Sub

    Private Sub lstListEsp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstEsp.SelectedIndexChanged
        If lstEsp.SelectedIndex > -1 Then
            ' Keeps the public Contsta field equal to the current species selection.
            Me.Contsta = Me.lstEsp.SelectedItem.ToString()
        End If

    End Sub

    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        FormMain.Show()
    End Sub
End Class
End Namespace
