' Lets the user pick a study zone from lines loaded out of a text file, each line holding
' semicolon-separated zone, longitude, latitude and altitude. The list fills from the file chosen
' with Browse and Load, and a site can be picked directly or by building an uppercase prefix from
' the on-screen alphabet list, which selects a matching line. Each selection stores its line in s,
' and Next splits s into the public fields, copies them into frmSaisie and moves on to
' frmListeEsp.
Imports System.IO
Namespace DeviceApplication1
Public Class frmZoneLieu
    ''' <summary>
    ''' Holds the text of the last selected lstSite line and is the only input btnSuivant_Click
    ''' splits.
    ''' </summary>
    Dim s As String
    Public zonetude ,longitude,latitude,altitude As String
    Public nom() As String

    Private Sub btnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click
        Const market As Char = ";"
        Try
            If lstSite.Text = "" Then
                MsgBox("Saisisez votre lieu SVP !", 48, "Pocket eRelevé")
            Else
                ' For the line "Z1;2.35;48.85;" this gives {"Z1","2.35","48.85",""}, so altitude
                ' becomes a single space.
                nom = s.Split(market)
                Me.Hide()
                frmSaisie.Hide()
                frmListeEsp.Show()
                frmLocalisation.Enabled = True
                txtNom1.Text = ""
                zonetude = nom(0)
                longitude = nom(1)
                latitude = nom(2)
                ' A line with fewer than four fields throws here or on an earlier index, and the
                ' Catch keeps only the zone name and blanks the coordinates.
                If nom(3) = "" Then
                    altitude = " "
                Else
                    altitude = nom(3)
                End If
            End If
        Catch ex As Exception
            zonetude = nom(0)
            longitude = " "
            latitude = " "
            altitude = " "
            txtNom1.Text = ""
        End Try
        ' This runs after the Try even when the warning branch was taken, so frmSaisie then
        ' receives whatever values the previous call left.
        frmSaisie.malongitude = longitude
        frmSaisie.malatitude = latitude
        frmSaisie.monaltitude = altitude
        frmSaisie.madop = " "
        frmSaisie.maprecision = " "
        frmSaisie.mazonetude = zonetude
        frmSaisie.madescription = " "
    End Sub

    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        Me.Hide()
        FormMain.Show()
    End Sub

    Private Sub lstSite_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSite.SelectedIndexChanged
        If lstSite.SelectedIndex > -1 Then
            s = lstSite.SelectedItem.ToString
        End If
    End Sub

    Private Sub btn_Annuler_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Dim strSaisie As String = txtNom1.Text
        If (strSaisie.Length > 0) Then
            ' Mid is 1-based, so this keeps all but the last character; the text change reruns the
            ' prefix search.
            strSaisie = Mid(strSaisie, 1, Len(strSaisie) - 1)
            txtNom1.Text = strSaisie
            txtNom1.Refresh()

        End If
    End Sub

    Private Sub txtNom1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom1.TextChanged
        Dim i As Integer
        For i = 0 To lstSite.Items.Count - 1
            Dim li As String = CType(lstSite.Items(i), String)
            ' Skipping empty text and shorter items keeps the Substring calls below in range for
            ' the current item.
            If txtNom1.Text <> "" AndAlso li.Length >= txtNom1.Text.Length Then
                ' Each Case matches only when the whole typed text equals its own prefix of that
                ' length, so the case taken is the one for the typed length (1 to 7); longer input
                ' matches none and selects nothing. Later matching items overwrite earlier ones,
                ' so the last match in the list stays selected, and that selection updates s.
                Select Case txtNom1.Text
                    Case (txtNom1.Text.Substring(0, 1))
                        ' GetChar is 1-based, so this is the item's first character, compared
                        ' without uppercasing, unlike the longer cases.
                        Dim liN As Char = GetChar(li, 1)
                        If (liN = txtNom1.Text.Substring(0, 1)) Then
                            lstSite.SelectedItem = li
                        End If
                    Case (txtNom1.Text.Substring(0, 2))
                        If (li.ToUpper().Substring(0, 2) = (txtNom1.Text.Substring(0, 2))) Then
                            lstSite.SelectedItem = li
                        End If
                    Case (txtNom1.Text.Substring(0, 3))
                        If (li.ToUpper().Substring(0, 3) = (txtNom1.Text.Substring(0, 3))) Then
                            lstSite.SelectedItem = li
                        End If
                    Case (txtNom1.Text.Substring(0, 4))
                        If (li.ToUpper().Substring(0, 4) = (txtNom1.Text.Substring(0, 4))) Then
                            lstSite.SelectedItem = li
                        End If
                    Case (txtNom1.Text.Substring(0, 5))
                        If (li.ToUpper().Substring(0, 5) = (txtNom1.Text.Substring(0, 5))) Then
                            lstSite.SelectedItem = li
                        End If
                    Case (txtNom1.Text.Substring(0, 6))
                        If (li.ToUpper().Substring(0, 6) = (txtNom1.Text.Substring(0, 6))) Then
                            lstSite.SelectedItem = li
                        End If
                    Case (txtNom1.Text.Substring(0, 7))
                        If (li.ToUpper().Substring(0, 7) = (txtNom1.Text.Substring(0, 7))) Then
                            lstSite.SelectedItem = li
                        End If
                End Select
            End If
        Next
    End Sub

    Private Sub lstAlfaB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAlfaB.SelectedIndexChanged

        If txtNom1.Text = "" Then
            ' Each letter picked in the alphabet list is appended to the search text, which
            ' triggers the prefix search.
            txtNom1.Text = lstAlfaB.SelectedItem
        Else
            txtNom1.Text = txtNom1.Text & lstAlfaB.SelectedItem
        End If
    End Sub

    Private Sub btn_Moins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Moins.Click
        ' Stops scrolling at the first item, since TopIndex cannot go below 0.
        If lstAlfaB.TopIndex = 0 Then Exit Sub
        lstAlfaB.TopIndex = lstAlfaB.TopIndex - 1
    End Sub

    Private Sub btn_Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Plus.Click
        lstAlfaB.TopIndex = lstAlfaB.TopIndex + 1
    End Sub

    Private Sub btnBrowse_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtFilename.Text = OpenFileDialog.FileName
        End If
    End Sub

    Private Sub btnLoad_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        If Not txtFilename.Text = "" Then
            Try
                'Load a file into the listbox
                Me.lstSite.Items.Clear()
                Using myFileStreamReader As StreamReader = New StreamReader(txtFilename.Text)
                    Dim tmp As String
                    ' ReadLine returns Nothing at end of stream, which ends the loop; each line
                    ' becomes one selectable site.
                    Do
                        tmp = myFileStreamReader.ReadLine
                        If tmp IsNot Nothing Then
                            lstSite.Items.Add(tmp.ToString)
                        End If
                    Loop Until tmp Is Nothing
                    myFileStreamReader.Close()
                End Using

            Catch ex As Exception
                ' Failures are only written to the console, with no message shown to the user.
                Console.WriteLine("Le fichier ne peut être lu !")
                Console.WriteLine(ex.Message)
            End Try
        End If
    End Sub
End Class
End Namespace
