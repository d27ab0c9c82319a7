Imports System.data
Namespace DeviceApplication1
Public Class frmListeEsp


    Public Contsta As String
    Dim x As Integer
    Dim i As Integer
    Dim CH As Boolean

    Private Sub lstListEsp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstEsp.SelectedIndexChanged
        ' The previous species is kept when the selection is cleared.
        If lstEsp.SelectedIndex > -1 Then
            Me.Contsta = Me.lstEsp.SelectedItem.ToString()
        End If

    End Sub

    Private Sub btnSuivant1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant1.Click
        frmSaisie.lblDate.Text = Now.ToShortDateString
        ' This fires txtNom1_TextChanged with empty text, which keeps the current selection.
        txtNom1.Text = ""

        ' Contsta starts as Nothing, which VB's "=" treats as equal to "", so this also catches a
        ' species never having been chosen.
        If Contsta = "" Then
            MsgBox("Sélectionnez une espèce !", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pocket eRelevé")
        Else
            frmSaisie.strSPZ = Contsta
            frmSaisie.Show()
            If frmSaisie.rb_IndAb.Checked = True Then
                frmSaisie.DUp_IndAb.Enabled = True
            End If

        End If
    End Sub

    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        FormMain.Show()
    End Sub

    Private Sub lstAlfaB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAlfaB.SelectedIndexChanged
        If txtNom1.Text = "" Then
            txtNom1.Text = Me.lstAlfaB.SelectedItem
        Else
            txtNom1.Text = txtNom1.Text & Me.lstAlfaB.SelectedItem
        End If
    End Sub

    Private Sub txtNom1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom1.TextChanged
        Dim Cell As String
        Dim Car As Char

        ' Every matching item is selected in turn, so the last match in list order stays selected;
        ' each selection updates Contsta through lstEsp's handler.
        For i = 0 To Me.lstEsp.Items.Count - 1

            Cell = Me.lstEsp.Items.Item(i)

            If txtNom1.Text <> "" Then

                ' Each Case compares the text with its own first n characters, so only the case
                ' where n equals the text length matches, and no prefix past the text is taken.
                ' Text over 7 characters matches no case and leaves the selection unchanged.
                Select Case txtNom1.Text

                    Case txtNom1.Text.Substring(0, 1)

                        Car = GetChar(Cell, 1)

                        If Car = txtNom1.Text.Substring(0, 1) Then

                            Me.lstEsp.SelectedItem = Cell

                        End If


                    Case txtNom1.Text.Substring(0, 2)

                        If Cell.ToUpper.Substring(0, 2) = txtNom1.Text.Substring(0, 2) Then

                            Me.lstEsp.SelectedItem = Cell

                        End If


                    Case txtNom1.Text.Substring(0, 3)

                        If Cell.ToUpper.Substring(0, 3) = txtNom1.Text.Substring(0, 3) Then

                            Me.lstEsp.SelectedItem = Cell

                        End If


                    Case txtNom1.Text.Substring(0, 4)

                        If Cell.ToUpper.Substring(0, 4) = txtNom1.Text.Substring(0, 4) Then

                            Me.lstEsp.SelectedItem = Cell

                        End If


                    Case txtNom1.Text.Substring(0, 5)

                        If Cell.ToUpper.Substring(0, 5) = txtNom1.Text.Substring(0, 5) Then

                            Me.lstEsp.SelectedItem = Cell

                        End If


                    Case txtNom1.Text.Substring(0, 6)

                        If Cell.ToUpper.Substring(0, 6) = txtNom1.Text.Substring(0, 6) Then

                            Me.lstEsp.SelectedItem = Cell

                        End If


                    Case txtNom1.Text.Substring(0, 7)

                        If Cell.ToUpper.Substring(0, 7) = txtNom1.Text.Substring(0, 7) Then

                            Me.lstEsp.SelectedItem = Cell

                        End If

                End Select

            End If

        Next
    End Sub

End Class
End Namespace
