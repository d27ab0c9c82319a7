' Form where the user picks the observation type, either a one-off point observation or monitoring
' of a known site. The Next button clears the station and study zone held on frmEntryProtocol,
' then sets the observation type and entry step on frmEntryFin. It opens the GPS form or the site
' list, which is filled from the protocol's monitoring file only when needed. Navigation always
' shows the target form and hides this one, and `previous` records this form's name.
Namespace Pocket_eRreleve
Public Class frmEntryChoixTypeObs
    ''' <summary>
    ''' Set to "Ponctuel" or "Suivi" by the Next button, according to the chosen radio button.
    ''' </summary>
    Public bTypeSite As String = ""
    Private locationsFile As String
    Dim rm As Resources.ResourceManager = New Resources.ResourceManager(GetType(frmEntryChoixTypeObs))

    Private Sub btnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click
        Try

            ' Clears the station and zone from an earlier entry so the new observation starts
            ' without them.
            frmEntryProtocol.maIndexStation = Nothing
            frmEntryProtocol.monIdZoneEtude = 0
            frmEntryProtocol.maZoneEtude = Nothing

            If Me.rb_ObserPonct.Checked = True Then
                frmEntryFin.typeObs = "prospection"
                bTypeSite = "Ponctuel"
                ' The entry step marks the path: 2.1 for a point observation, 2.2 for monitoring,
                ' and 0.0 after returning to the menu.
                frmEntryFin.dEntryStep = 2.1
                frmEntryGPS.Show()
                Me.Hide()
            End If

            If Me.rb_SuiviSite.Checked = True Then
                bTypeSite = "Suivi"

                frmEntryFin.typeObs = "monitoring"

                Try
                    locationsFile = CType(frmEntryChoixProtocol.olistProtocoles.Protocols(frmEntryChoixProtocol.selectedProtocolId), clsProtocol).monitoringFile
                    ' The site list is reloaded only when it is empty or was filled from another
                    ' protocol's file, so returning with the same protocol skips the file read.
                    If frmEntryChoixSite.lstViewSite.Items.Count = 0 Or locationsFile <> frmEntryChoixSite.listSiteFileName Then

                        Cursor.Current = Cursors.WaitCursor
                        Dim i As Integer = LoadFile(formmain.NSDossier & locationsFile, frmEntryChoixSite.lstViewSite)
                        frmEntryChoixSite.listSiteFileName = locationsFile

                        ArrangeListView(frmEntryChoixSite.lstViewSite, 1)

                        Cursor.Current = Cursors.Default
                        ' A count of 2 or less is treated as an empty file, and this form stays
                        ' visible.
                        If i <= 2 Then
                            MsgBox(My.Resources.Images.Resources.errorEmptyFile & ":" & formmain.NSDossier & locationsFile, MsgBoxStyle.Critical, "Pocket eRelevé")
                            Exit Sub
                        End If
                    End If
                    frmEntryChoixSite.Show()
                    frmEntryFin.dEntryStep = 2.2
                    Me.Hide()

                Catch ex As Exception
                    ' Restores the cursor, since the failure may occur while the wait cursor is
                    ' shown.
                    Cursor.Current = Cursors.Default
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
                    Exit Sub
                End Try

            End If

        Catch ex As Exception
            MsgBox(My.Resources.Images.Resources.errorOnSave + " : " + ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try
    End Sub
    Private Sub btnMenu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        frmEntryFin.dEntryStep = 0.0
        formmain.Show()
        Me.Hide()
    End Sub

    Private Sub frmChoixLocalisation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.rb_ObserPonct.Checked = True

    End Sub

    Private Sub btnDataShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataShow.Click
        ' The data table opens only if its grid was initialised for the selected protocol.
        Dim ok As Boolean = frmDataObsTable.initDataGrid(oProtocolsCurrentListObs, frmEntryChoixProtocol.selectedProtocolId)
        If ok Then
            previous = Me.Name
            frmDataObsTable.Show()
            Me.Hide()
        End If
    End Sub

    Private Sub CtlLightGPSTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmUtilityTracks.Show()
        Me.Hide()
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        frmEntryChoixProtocol.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Runs on both focus and activation, so `previous` names this form when it comes back into
    ''' view.
    ''' </summary>
    Private Sub frmEntryChoixTypeObs_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus, MyBase.Activated
        previous = Me.Name
    End Sub

End Class
End Namespace
