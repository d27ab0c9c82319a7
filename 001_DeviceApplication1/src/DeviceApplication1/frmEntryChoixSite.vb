' Lets the user pick one study site from a list view, then copies that row's columns (id, name,
' latitude, longitude, altitude, precision) into shared fields on frmEntryProtocol and moves on to
' frmEntryWptDescription. A type-ahead search finds rows by name prefix: text comes from the
' letter list box or the keyboard, and each change to txtNom1 selects the first row, from
' intLastIndexOfSelectedItems onward, whose name starts with that text. The other buttons hide
' this form and show another, and set frmEntryFin.dEntryStep to 2 when going forward or 0 when
' going back.
Option Strict Off
Namespace DeviceApplication1
Public Class frmEntryChoixSite
    ''' <summary>
    ''' Row where the type-ahead scan starts. It moves to each match, so typing more letters
    ''' continues from the current match instead of rescanning earlier rows. Backspace and Next
    ''' reset it to 0.
    ''' </summary>
    Dim intLastIndexOfSelectedItems As Integer
    Dim intLenNom1 As Integer
    Dim rm As New Resources.ResourceManager(GetType(frmEntryChoixSite))
    ''' <summary>
    ''' The protocol index and entry step are set before the selection is checked, so even a click
    ''' that is rejected for not having exactly one row resets maIndexStation and sets dEntryStep to
    ''' 2.
    ''' </summary>
    Private Sub btnSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant.Click
        Dim lvsic As System.Windows.Forms.ListView.SelectedIndexCollection
        Dim intSiteSelect As Integer
        lvsic = Me.lstViewSite.SelectedIndices
        frmEntryProtocol.maIndexStation = 0
        frmEntryFin.dEntryStep = 2
        Try

            If lvsic.Count <> 1 Then 'If not exactly one item selected
                MsgBox(My.Resources.Images.Resources.alertSelectSite, MsgBoxStyle.Exclamation, "Pocket eRelevé")
                Exit Try
            Else 'If only one item is selected

                ' The single entry in SelectedIndices is the row's position in lstViewSite.Items.
                intSiteSelect = lvsic.Item(0)
                CtlLightGPSTrack.Enabled = True


                ' Clears the search state so the next visit starts scanning from the first row
                ' with an empty filter.
                intLastIndexOfSelectedItems = 0
                txtNom1.Text = ""
                Try
                    ' Each column is read in its own Try, so a row with fewer sub-items falls back
                    ' to 0, "" or Nothing instead of failing. Only ArgumentOutOfRangeException is
                    ' caught here: a non-numeric id goes to the outer handler, which shows its
                    ' message and keeps this form open.
                    If Me.lstViewSite.Items(intSiteSelect).SubItems(0).Text <> "" Then
                        frmEntryProtocol.monIdZoneEtude = CInt(Me.lstViewSite.Items(intSiteSelect).SubItems(0).Text)
                    Else
                        frmEntryProtocol.monIdZoneEtude = 0
                    End If
                Catch eInt As System.ArgumentOutOfRangeException
                    frmEntryProtocol.monIdZoneEtude = 0
                End Try
                Try
                    If Me.lstViewSite.Items(intSiteSelect).SubItems(1).Text <> "" Then
                        frmEntryProtocol.maZoneEtude = Me.lstViewSite.Items(intSiteSelect).SubItems(1).Text
                    Else
                        frmEntryProtocol.maZoneEtude = ""
                    End If
                Catch estr As System.ArgumentOutOfRangeException
                    frmEntryProtocol.maZoneEtude = ""
                End Try
                Try
                    If Me.lstViewSite.Items(intSiteSelect).SubItems(2).Text <> "" Then
                        ' Parsed with the invariant culture; a comma is swapped for a dot so
                        ' coordinates written with either separator parse on any device.
                        frmEntryProtocol.malatitude = Double.Parse(Replace(Me.lstViewSite.Items(intSiteSelect).SubItems(2).Text, ",", "."), System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        frmEntryProtocol.malatitude = Nothing 'conversion inutile ?
                    End If
                Catch estr As System.ArgumentOutOfRangeException
                    frmEntryProtocol.malatitude = Nothing 'conversion inutile ?
                End Try
                Try
                    If Me.lstViewSite.Items(intSiteSelect).SubItems(3).Text <> "" Then
                        frmEntryProtocol.malongitude = Double.Parse(Replace(Me.lstViewSite.Items(intSiteSelect).SubItems(3).Text, ",", "."), System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        frmEntryProtocol.malongitude = Nothing
                    End If
                Catch estr As System.ArgumentOutOfRangeException
                    frmEntryProtocol.malongitude = Nothing
                End Try
                Try
                    If Me.lstViewSite.Items(intSiteSelect).SubItems(4).Text <> "" Then
                        frmEntryProtocol.monaltitude = Double.Parse(Replace(Me.lstViewSite.Items(intSiteSelect).SubItems(4).Text, ",", "."), System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        frmEntryProtocol.monaltitude = Nothing
                    End If
                Catch estr As System.ArgumentOutOfRangeException
                    frmEntryProtocol.monaltitude = Nothing
                End Try
                Try
                    If Me.lstViewSite.Items(intSiteSelect).SubItems(5).Text <> "" Then
                        ' A missing or empty precision column gives 0.
                        frmEntryProtocol.maprecision = Double.Parse(Replace(Me.lstViewSite.Items(intSiteSelect).SubItems(5).Text, ",", "."), System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        frmEntryProtocol.maprecision = CDbl(0) 'conversion ?
                    End If
                Catch estr As System.ArgumentOutOfRangeException
                    frmEntryProtocol.maprecision = CDbl(0)
                End Try

                ' The form is hidden, not closed, so the back buttons on other forms can show it
                ' again.
                Me.Hide()
                frmEntryWptDescription.Show()

            End If
        Catch ex As Exception
            ' Parse failures end up here, for example text in a coordinate column. The message is
            ' shown and no navigation happens.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        Me.Hide()

        FormMain.Show()
    End Sub


    ''' <summary>
    ''' Works as backspace: "ABC" becomes "AB". The scan start goes back to 0 because a shorter
    ''' prefix may match rows above the current match. Changing Text raises TextChanged, which
    ''' reruns the search.
    ''' </summary>
    Private Sub btn_Annuler_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        If Me.txtNom1.Text.Length > 0 Then
            intLastIndexOfSelectedItems = 0
            Me.txtNom1.Text = Mid(Me.txtNom1.Text, 1, Len(Me.txtNom1.Text) - 1)
            Me.txtNom1.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' The soft input panel is shown only while the name box has focus.
    ''' </summary>
    Private Sub txtNom1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNom1.GotFocus
        Fonctions.ClSIP.ShowSIP()
    End Sub
    Private Sub txtNom1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNom1.LostFocus
        Fonctions.ClSIP.HideSIP()
    End Sub
    ''' <summary>
    ''' Example with rows ALPHA, BETA, BRAVO: typing "B" selects BETA (index 1), and the start
    ''' becomes 1. Typing "BR" scans from 1, BETA fails, and BRAVO is selected. If nothing matches,
    ''' the previous selection stays.
    ''' </summary>
    Private Sub txtNom1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNom1.TextChanged
        Dim intLenZD As Integer
        Dim maZoneEtudeTmp As String
        Dim intFirstIndex As Integer


        If Me.txtNom1.Text <> "" Then

            intLenNom1 = Me.txtNom1.Text.Length()
            For intFirstIndex = intLastIndexOfSelectedItems To Me.lstViewSite.Items.Count - 1
                maZoneEtudeTmp = (Me.lstViewSite.Items(intFirstIndex).SubItems(1).Text())
                intLenZD = maZoneEtudeTmp.Length

                ' Names shorter than the typed text are skipped, which also keeps Substring from
                ' throwing.
                If intLenZD >= intLenNom1 Then
                    ' Both the site name and the typed text are uppercased, so the match ignores
                    ' case.
                    If maZoneEtudeTmp.ToUpper.Substring(0, intLenNom1) = Me.txtNom1.Text().ToUpper Then
                        Me.lstViewSite.Items(intFirstIndex).Selected = True
                        intLastIndexOfSelectedItems = intFirstIndex
                        ' For a match at index 4 or later that is not the last row, the view is
                        ' asked to show the row four places above it. A match at index 10 calls
                        ' EnsureVisible(6).
                        If intFirstIndex >= 4 And intFirstIndex < Me.lstViewSite.Items.Count - 1 Then
                            Me.lstViewSite.EnsureVisible(intFirstIndex - 4)
                        Else
                            Me.lstViewSite.EnsureVisible(intFirstIndex)
                        End If

                        Exit For
                    End If
                End If


            Next

        Else ' rechercher nothing ca revient a ne rien rechercher - select 1st item
            ' An empty search selects the first row but leaves the scan start unchanged.
            If Me.lstViewSite.Items.Count > 0 Then
                Me.lstViewSite.Items(0).Selected = True
            End If

        End If

    End Sub
    ''' <summary>
    ''' Adds the chosen letter to the search text, which triggers the search through TextChanged.
    ''' </summary>
    Private Sub lstAlfaB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAlfaB.SelectedIndexChanged
        If Me.txtNom1.Text = "" Then
            Me.txtNom1.Text = lstAlfaB.SelectedItem
        Else
            Me.txtNom1.Text = Me.txtNom1.Text & lstAlfaB.SelectedItem
        End If

    End Sub

    Private Sub btn_Moins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Moins.Click
        ' Scrolls the letter list up five rows. The check keeps TopIndex from going below 0.
        If Me.lstAlfaB.TopIndex >= 5 Then
            Me.lstAlfaB.TopIndex = Me.lstAlfaB.TopIndex - 5

        End If
    End Sub

    Private Sub btn_Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Plus.Click
        ' Scrolls down five rows while TopIndex is under 21, so 20 becomes 25.
        If Me.lstAlfaB.TopIndex < 21 Then
            Me.lstAlfaB.TopIndex = Me.lstAlfaB.TopIndex + 5
        End If

    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        ' Going back resets the entry step to 0 before returning to the observation-type form.
        frmEntryFin.dEntryStep = 0
        Me.Hide()
        frmEntryChoixTypeObs.Show()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub BtnDataShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDataShow.Click
        ' The observation table is built before the form that displays it is shown.
        frmDataChoix.CreateObservationTable()
        frmDataObsTable.Show()
    End Sub
End Class
End Namespace
