Imports System.IO

Namespace DeviceApplication1
Public Class frmZoneLieu
    Private s As String

    Public zonetude As String
    Public longitude As String
    Public latitude As String

    Private Sub btnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click
        Dim appconfigdata() As String = Nothing
        Dim separateurappconfig As Char = ";"c
        Try
            ' If no site was ever selected, s is Nothing and Split throws; the Catch then leaves
            ' all three fields unchanged and shows no message.
            appconfigdata = s.Split(separateurappconfig)

            If lstSite.Text = "" Then
                MsgBox("Saisisez votre lieu SVP !", Microsoft.VisualBasic.MsgBoxStyle.ApplicationModal Or _
    Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "Pocket eRelevé")

            Else

                Me.Hide()
                frmSaisie.Hide()
                frmListeEsp.Show()
                frmLocalisation.Enabled = True
                ' The forms switch before the fields are read, so a line with fewer than three
                ' fields still navigates. For example, "Nord;2.35" sets zonetude to "Nord", and
                ' the Catch sets longitude and latitude to "Null".
                zonetude = appconfigdata(0)
                longitude = appconfigdata(1)
                latitude = appconfigdata(2)
            End If

        Catch ex As Exception
            If appconfigdata IsNot Nothing Then
                zonetude = appconfigdata(0)
                longitude = "Null"
                latitude = "Null"
            End If
        End Try
    End Sub

    Private Sub btnBrowse_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        OpenFileDialog.ShowDialog()
        txtFilename.Text = OpenFileDialog.FileName
    End Sub

    Private Sub btnLoad_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        If Not txtFilename.Text = "" Then
            Try
                'Load a file into the listbox
                Me.lstSite.Items.Clear()
                ' Every line, blank ones included, becomes one list item.
                Using myFileStreamReader As StreamReader = New StreamReader(txtFilename.Text)
                    Dim tmp As String
                    Do
                        tmp = myFileStreamReader.ReadLine
                        If tmp IsNot Nothing Then
                            lstSite.Items.Add(tmp.ToString)
                        End If
                    Loop Until tmp Is Nothing
                    myFileStreamReader.Close()
                End Using

            Catch ex As Exception
                ' Read failures only reach the console, and the list stays cleared.
                Console.WriteLine("Le fichier ne peut être lu !")
                Console.WriteLine(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        Me.Hide()
        FormMain.Show()
    End Sub

    Private Sub lstSite_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSite.SelectedIndexChanged
        If lstSite.SelectedIndex > -1 Then
            ' s keeps its value when the list is cleared or reloaded.
            s = lstSite.SelectedItem.ToString
        End If
    End Sub
End Class
End Namespace
