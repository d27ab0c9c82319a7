' A form where the user picks an observation type with radio buttons and is sent to the matching
' next form. Clicking next first clears the shared station index and study zone on
' frmEntryProtocol. It then opens GPS entry for a one-off observation, the site chooser for a
' followed site (only when that list has sites), or the photo form, and hides itself. The menu
' button sets the entry step to zero and returns to the main form.
Imports System
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports GeoFramework.Gps
Imports GeoFramework.Gps.NmeaParsers
Imports System.Math

Namespace DeviceApplication1
Public Class frmEntryChoixTypeObs
    ''' <summary>
    ''' Holds "Ponctuel" or "Suivi"; the photo choice leaves whatever value was set before.
    ''' </summary>
    Public bTypeSite As String
    Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEntryChoixTypeObs))

    Private Sub btnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click

        Try

            ' Reset before branching so a new entry never reuses an earlier station or zone.
            frmEntryProtocol.maIndexStation = 0
            frmEntryProtocol.monIdZoneEtude = 0
            frmEntryProtocol.maZoneEtude = Nothing

            If rb_ObserPonct.Checked = True Then
                bTypeSite = "Ponctuel"
                frmEntryFin.dEntryStep = 1.1
                frmEntryGPS.Show()
                Me.Hide()
            End If

            If rb_SuiviSite.Checked = True Then
                bTypeSite = "Suivi"
                Try
                    ' With an empty site list the user gets a warning and this form stays visible.
                    If frmEntryChoixSite.lstViewSite.Items.Count > 0 Then
                        frmEntryChoixSite.Show()
                        Me.Hide()
                    Else
                        MsgBox(My.Resources.Images.Resources.alertParamSite, 48, "Pocket eRelevé")
                        Exit Sub
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message, 48, "Pocket eRelevé")
                    Exit Sub
                End Try
            End If

            If rb_photo.Checked = True Then

                frmEntryPhotoGeoref.Show()
                Me.Hide()

            End If
        Catch ex As Exception
            MsgBox(My.Resources.Images.Resources.errorOnSave + " : " + ex.Message, 48, "Pocket eRelevé")
        End Try
    End Sub

    Private Sub btnMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        frmEntryFin.dEntryStep = 0
        FormMain.Show()
        Me.Hide()
    End Sub


    Private Sub frmChoixLocalisation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rb_ObserPonct.Checked = True
    End Sub

    ''' <summary>
    ''' Unlike the other buttons, this one opens the table without hiding this form.
    ''' </summary>
    Private Sub btnDataShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataShow.Click

        ' Display Saved Data
        frmDataChoix.CreateObservationTable()
        frmDataObsTable.Show()

    End Sub
End Class
End Namespace
