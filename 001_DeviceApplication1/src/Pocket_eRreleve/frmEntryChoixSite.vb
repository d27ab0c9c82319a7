' Runs the site-choice step of an observation-entry sequence. The user narrows a site list by
' building a name prefix from a letter list, with a backspace button, and each change to the
' prefix selects the first row at or after the search start whose name begins with it. On Next,
' the one selected row's id, name, latitude, longitude, altitude and precision columns are copied
' into shared fields of frmEntryProtocol, dEntryStep becomes 3, and control passes to the taxon or
' protocol form. Other buttons go back to the menu or the previous step, show recorded
' observations, or open the new-site form when a GPS fix is present.
Imports System
Imports System.Data.SqlServerCe
Imports Pocket_eRreleve.Fonctions
Imports GPS = GeoFramework.Gps
Imports GPSNMEA = GeoFramework.Gps.Nmea
Imports GF = GeoFramework
Namespace Pocket_eRreleve
Public Class frmEntryChoixSite
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Row where findInListView starts searching. In this class only the backspace button assigns
    ''' it, and it assigns 0.
    ''' </summary>
    Private intLastIndexOfSelectedItems As Integer
    Private m_listSiteFileName As String
    Private rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEntryChoixSite))
    Public Property listSiteFileName() As String
        Get
            Return m_listSiteFileName
        End Get
        Set(ByVal value As String)
            m_listSiteFileName = value
        End Set
    End Property
    ''' <summary>
    ''' Copies the chosen row into frmEntryProtocol's shared fields. Columns 0 to 5 are read in
    ''' order: id, name (also used as waypoint name), latitude, longitude, altitude, precision.
    ''' </summary>
    Private Sub btnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click
        Dim collectionApageModifier As System.Windows.Forms.ListView.SelectedIndexCollection
        collectionApageModifier = Me.lstViewSite.SelectedIndices
        frmEntryProtocol.maIndexStation = Nothing
        frmEntryFin.dEntryStep = 3
        frmEntryProtocol.lastform = "frmEntryChoixSite"
        Dim indItem As Integer
        Try
            ' Only exactly one selected row moves on. No selection, or more than one, shows the
            ' alert and keeps this form open.
            If collectionApageModifier.Count = 1 Then
                ' The row index is taken before txtNom1 is cleared. Clearing it can raise
                ' TextChanged, which selects row 0, so later reads depend on this stored index and
                ' not on the current selection.
                indItem = collectionApageModifier.Item(0)

                frmEntryGPS.Enabled = True
                txtNom1.Text = ""
                ' We reset the txtNom1.Text value even if site chosen

                Try
                    ' Each column is read inside its own Try. A row with fewer subitems raises
                    ' ArgumentOutOfRangeException, and that field falls back to its default, just
                    ' as empty text does. A FormatException from Double.Parse goes to the outer
                    ' Catch instead, which shows its message and stops navigation, while fields
                    ' already assigned keep their values.
                    If Me.lstViewSite.Items(indItem).SubItems.Item(0).Text <> "" Then
                        frmEntryProtocol.monIdZoneEtude = CType(Me.lstViewSite.Items(indItem).SubItems.Item(0).Text, Integer)
                    Else
                        frmEntryProtocol.monIdZoneEtude = 0
                    End If
                Catch ex As System.ArgumentOutOfRangeException
                    frmEntryProtocol.monIdZoneEtude = 0
                End Try

                Try
                    If Me.lstViewSite.Items(indItem).SubItems.Item(1).Text <> "" Then
                        frmEntryProtocol.maZoneEtude = Me.lstViewSite.Items(indItem).SubItems.Item(1).Text

                        ' touche waypt name
                        frmEntryProtocol.mawptname = Me.lstViewSite.Items(indItem).SubItems.Item(1).Text
                    Else
                        frmEntryProtocol.maZoneEtude = ""
                        frmEntryProtocol.mawptname = "" ' touche waypt name

                    End If
                Catch ex As System.ArgumentOutOfRangeException
                    frmEntryProtocol.maZoneEtude = ""
                    frmEntryProtocol.mawptname = ""
                End Try

                Try
                    If Me.lstViewSite.Items(indItem).SubItems.Item(2).Text <> "" Then
                        ' Example: "45,832" becomes "45.832" and parses as 45.832.
                        frmEntryProtocol.malatitude = Double.Parse(Replace(Me.lstViewSite.Items(indItem).SubItems.Item(2).Text, ",", "."), System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        frmEntryProtocol.malatitude = Nothing
                    End If
                Catch ex As System.ArgumentOutOfRangeException
                    frmEntryProtocol.malatitude = Nothing
                End Try

                Try
                    If Me.lstViewSite.Items(indItem).SubItems.Item(3).Text <> "" Then
                        frmEntryProtocol.malongitude = Double.Parse(Replace(Me.lstViewSite.Items(indItem).SubItems.Item(3).Text, ",", "."), System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        frmEntryProtocol.malongitude = Nothing
                    End If
                Catch ex As System.ArgumentOutOfRangeException
                    frmEntryProtocol.malongitude = Nothing
                End Try


                Try
                    If Me.lstViewSite.Items(indItem).SubItems.Item(4).Text <> "" Then
                        ' The altitude text has its commas turned into dots and is parsed with the
                        ' invariant culture, so "12,5" and "12.5" both read as 12.5 whatever the
                        ' device culture.
                        frmEntryProtocol.monaltitude = Double.Parse(Replace(Me.lstViewSite.Items(indItem).SubItems.Item(4).Text, ",", "."), System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        frmEntryProtocol.monaltitude = Nothing
                    End If
                Catch ex As System.ArgumentOutOfRangeException
                    frmEntryProtocol.monaltitude = Nothing
                End Try

                Try
                    If Me.lstViewSite.Items(indItem).SubItems.Item(5).Text <> "" Then
                        frmEntryProtocol.maprecision = Double.Parse(Replace(Me.lstViewSite.Items(indItem).SubItems.Item(5).Text, ",", "."), System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        frmEntryProtocol.maprecision = 0
                    End If
                Catch ex As System.ArgumentOutOfRangeException
                    frmEntryProtocol.maprecision = 0
                End Try


                ' S'il n'y pas lieu de choisir le protocole
                If frmEntryChoixProtocol.multiSpecies = True Then
                    ' When multiSpecies is set, the taxon choice comes next. Otherwise the
                    ' protocol form opens directly.
                    frmEntryChoixTaxon.Show()
                Else
                    ' On met a jour les variables protocoles
                    frmEntryProtocol.lastform = Me.Name.ToString
                    frmEntryProtocol.Show()
                End If
                Me.Hide()
            Else
                MsgBox(My.Resources.Images.Resources.alertSelectSite, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        Me.Hide()
        FormMain.Show()
        ' Leaving for the menu resets the entry step to 0, the same value btnRetour sets, while
        ' Next sets it to 3.
        frmEntryFin.dEntryStep = 0
    End Sub

    Private Sub btn_Annuler_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' An empty filter has nothing to remove, so the guard avoids Mid$ being called with a
        ' length of -1.
        If Me.txtNom1.Text.Length > 0 Then
            intLastIndexOfSelectedItems = 0
            ' Drops the last character, so "LAC" becomes "LA". The search start is reset to 0
            ' first so the shorter prefix is searched from the top.
            Me.txtNom1.Text = Mid$(Me.txtNom1.Text, 1, Len(Me.txtNom1.Text) - 1)
            Me.txtNom1.Refresh()
        End If
    End Sub
    
    Private Sub txtNom1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom1.GotFocus
        ' The soft input panel is shown only while the name filter has focus, and LostFocus hides
        ' it again.
        ClSIP.ShowSIP()
    End Sub

    Private Sub txtNom1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom1.LostFocus
        ClSIP.HideSIP()
    End Sub

    Private Sub txtNom1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom1.TextChanged
        If Me.txtNom1.Text <> "" Then
            ' Every edit, whether a letter pick or a backspace, reruns the prefix search.
            findInListView(intLastIndexOfSelectedItems, Me.txtNom1.Text)
        Else
            ' An empty filter goes back to row 0 when the list has at least one row.
            If lstViewSite.Items.Count > 0 Then
                lstViewSite.Items(0).Selected = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Searches forward from firstIndex for the first row whose name column starts with txtToFind,
    ''' ignoring case. It selects that row, scrolls it into view and returns its index. Example:
    ''' with names "Lac" and "Abbaye", "ab" selects and returns 1. When nothing matches, nothing is
    ''' selected and 0 is returned, the same value as a match on row 0.
    ''' </summary>
    Public Function findInListView(ByVal firstIndex As Integer, ByVal txtToFind As String) As Integer
        Dim txtLen As Integer
        txtLen = txtToFind.Length
        Dim i As Integer
        Dim indexOfFound As Integer
        For i = firstIndex To (lstViewSite.Items.Count - 1)
            Dim toTest As String
            toTest = lstViewSite.Items(i).SubItems(1).Text
            ' Names shorter than the prefix are skipped, which keeps Substring within range.
            If toTest.Length >= txtToFind.Length Then
                If toTest.ToUpper().Substring(0, txtLen) = txtToFind.ToUpper() Then
                    lstViewSite.Items(i).Selected = True
                    indexOfFound = i
                    lstViewSite.EnsureVisible(i)
                    Exit For
                End If
            End If
        Next
        Return indexOfFound
    End Function

    ''' <summary>
    ''' Each letter picked is appended to the filter, which raises TextChanged and runs the search
    ''' again.
    ''' </summary>
    Private Sub lstAlfaB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAlfaB.SelectedIndexChanged
        If (Me.txtNom1.Text = "") Then
            Me.txtNom1.Text = Me.lstAlfaB.SelectedItem
        Else
            Me.txtNom1.Text = Me.txtNom1.Text & Me.lstAlfaB.SelectedItem
        End If
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        frmEntryFin.dEntryStep = 0
        ' Back goes to the observation-type choice when sites are of mixed type, and to the
        ' protocol choice otherwise.
        If frmEntryChoixProtocol.mixedSiteType Then
            frmEntryChoixTypeObs.Show()
        Else
            frmEntryChoixProtocol.Show()
        End If
        Me.Hide()
    End Sub

    Private Sub BtnDataShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDataShow.Click
        ' Opens the data table only when initDataGrid reports something to show for the current
        ' protocol. Otherwise the click does nothing.
        Dim isSomethingToShow As Boolean = frmDataObsTable.initDataGrid(oProtocolsCurrentListObs, frmEntryChoixProtocol.selectedProtocolId)
        If isSomethingToShow Then
            Fonctions.previous = Me.Name
            frmDataObsTable.Show()
            Me.Hide()
        End If
    End Sub

    Private Sub frmEntryChoixSite_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Activated
        ' Each time this form gets focus or is activated, it records itself in Fonctions.previous,
        ' the same value BtnDataShow sets before leaving.
        Fonctions.previous = Me.Name
    End Sub

    Private Sub Btn_AddSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_AddSite.Click

        ' Extern Site
        If (m_isFormGPSOpen And m_isGpsInterpreteurOpen And Not IsNothing(oCurrentGpsPosition.longitude) And _
          Not IsNothing(oCurrentGpsPosition.latitude) And Not IsNothing(oCurrentGpsPosition.altitude) And _
          Not IsNothing(oCurrentGpsPosition.dopH)) Then

            ' Opens the new-site form only when both GPS flags are true and longitude, latitude,
            ' altitude and dopH are all non-Nothing. The conditions use And, not AndAlso, so every
            ' one of them is evaluated.
            frmParamNewSite.Show()
            Me.Hide()
        Else
            MsgBox(My.Resources.Images.Resources.alertNoGPS, MsgBoxStyle.Information, "Pocket eRelevé")
        End If
    End Sub


End Class
End Namespace
