Namespace DeviceApplication1
Public Class frmEntryChoixTaxon

    Public Contsta As String
    Dim x As Integer, i As Integer, CH As Boolean

    Private intLastIndexOfSelectedItems As Integer
    Private intLenNom1 As Integer
    ''' <summary>
    ''' "Null" marks that no photo has been taken. It changes only when BtnPhoto is pressed.
    ''' </summary>
    Private _strNomFichierPhoto As String = "Null"
    Dim rm As New Resources.ResourceManager(GetType(frmEntryChoixTaxon))

    Private Sub btnSuivant1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuivant1.Click
        Dim selIndex As Int32
        Dim lvsc As ListView.SelectedIndexCollection
        Dim intIndex As Integer

        lvsc = lstViewEsp.SelectedIndices  ' get the selected index
        ' The form's Load event checks RdQuality1, so this message appears only if both choices
        ' have been cleared in code.
        If RdQuality1.Checked = True Or RdQuality2.Checked = True Then
            If lvsc.Count = 0 Then

                MsgBox(My.Resources.Images.Resources.alertSelectTaxon, MsgBoxStyle.Exclamation, "Pocket eRelevé")
                Exit Sub
            Else


                ' The entry step is set before the protocol screen is shown.
                frmEntryFin.dEntryStep = 4
                selIndex = lvsc(0)

                ' An empty or missing column 0 leaves the species id as Nothing. Only the name
                ' from column 1 is then passed on.
                Try
                    If lstViewEsp.Items(selIndex).SubItems(0).Text <> "" Then
                        frmEntryProtocol.monIdEspece = CInt(lstViewEsp.Items(selIndex).SubItems(0).Text)
                    Else
                        frmEntryProtocol.monIdEspece = Nothing
                    End If
                Catch ex As ArgumentOutOfRangeException
                    frmEntryProtocol.monIdEspece = Nothing
                End Try
                frmEntryProtocol.monEspece = lstViewEsp.Items(selIndex).SubItems(1).Text
                ' Clearing the text fires TextChanged, which reselects item 0. The species id and
                ' name must therefore be read before this line.
                txtNom1.Text = ""
                frmEntryProtocol.Show()

                Me.Hide()
            End If
        Else
            MsgBox("Veuillez préciser la qualité de l'observation")
        End If
    End Sub

    Private Sub lstAlfaB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAlfaB.SelectedIndexChanged
        If txtNom1.Text = "" Then
            txtNom1.Text = lstAlfaB.SelectedItem
        Else
            ' Each tapped letter is appended to the text, and the resulting TextChanged event runs
            ' the incremental search again.
            txtNom1.Text = txtNom1.Text & lstAlfaB.SelectedItem
        End If
    End Sub

    Private Sub txtNom1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNom1.GotFocus

        Fonctions.ClSIP.ShowSIP()
    End Sub
    Private Sub txtNom1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNom1.LostFocus
        Fonctions.ClSIP.HideSIP()
    End Sub
    Private Sub txtNom1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNom1.TextChanged

        Dim strNomComplet As String

        '*************************************************************************************************
        '--> Si le contenu du texte n'est pas vide
        '*************************************************************************************************
        If Not txtNom1.Text = "" Then
            '--> récupérer la longueur du texte saisie de la méthode INT
            '--> à chaque caractère saisie dans le textBox
            intLenNom1 = txtNom1.Text.Length

            '--> tester si on a un code ASCII > au taxon à chercher 
            '--> dans à liste, amener immédiatement la recherche au début de la liste
            If String.Compare(lstViewEsp.Items(intLastIndexOfSelectedItems).SubItems(1).Text, _
                    txtNom1.Text, True) > 0 Then

                ' The search resumes from the last match. If that entry's name sorts after
                ' the typed text (for example the last match was "Pic" and the text now
                ' starts with "B"), the match may lie earlier in the list, so the search restarts
                ' from the top.
                intLastIndexOfSelectedItems = 0

            End If
            '*************************************************************************************************
            '--> déclarer la boucle de recherche du taxon dans la liste 
            '*************************************************************************************************
            For i = intLastIndexOfSelectedItems To lstViewEsp.Items.Count - 1

                '--> Création d'une chaine de copie du nom dans la liste
                strNomComplet = lstViewEsp.Items(i).SubItems(1).Text

                '--> SI la longueur du nom copié est > ou = à la longueur du 
                '--> nom saisie et si le caractère (le nom) de la chaine copiée
                '--> EST égal au caractère texte est égal au nom saisie, on sélectionne le nom
                If strNomComplet.Length >= intLenNom1 Then
                    ' The prefix test ignores case, so typing "mer" selects an entry such as
                    ' "Merle noir".
                    If strNomComplet.ToUpper.Substring(0, intLenNom1) = txtNom1.Text.ToUpper Then
                        '--> sélectionner l'enregistrement de la liste
                        lstViewEsp.Items(i).Selected = True
                        '--> stocker la position de ce dernier enregistrement trouvé
                        intLastIndexOfSelectedItems = i
                        lstViewEsp.EnsureVisible(i)

                        ' The loop stops at the first match. Because it starts from the last
                        ' match, a longer prefix only moves the selection forward, which relies on
                        ' the list being ordered by the name in column 1.
                        Exit For
                    End If
                End If
            Next
            '----------------------------------------------
            '--> Sinon, la longuer du texte = 0 c.à.d est égal à vide
            '--> sélectionner le premier enregistrement c.à.d item(0),
            '--> quand l'utilisateur fait un backespace
            '----------------------------------------------
        Else '--> if txtNom1 = "" Then
            intLastIndexOfSelectedItems = 0
            lstViewEsp.Items(0).Selected = True
        End If
        '----------------------------------------------

    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        If txtNom1.Text.Length > 0 Then
            ' Shortening the prefix can match an earlier entry, for example going from "Mer" back
            ' to "Me". The search therefore restarts from index 0.
            intLastIndexOfSelectedItems = 0
            txtNom1.Text = Mid(txtNom1.Text, 1, Len(txtNom1.Text) - 1)
            txtNom1.Refresh()
        End If
    End Sub

    Private Sub btn_Annuler_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.DoubleClick
        If txtNom1.Text.Length > 0 Then
            ' A double click clears the whole prefix and also resets the search start.
            intLastIndexOfSelectedItems = 0
            txtNom1.Text = ""
            txtNom1.Refresh()
        End If
    End Sub

    Private Sub btn_Moins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lstAlfaB.TopIndex < 13 Then
            lstAlfaB.TopIndex = 0
        Else
            lstAlfaB.TopIndex = lstAlfaB.TopIndex - 13
        End If
    End Sub

    Private Sub btn_Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If lstAlfaB.TopIndex >= 13 Then
            lstAlfaB.TopIndex = 14
        Else
            lstAlfaB.TopIndex = lstAlfaB.TopIndex + 12
        End If
    End Sub

    Private Sub btn_Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Menu.Click
        Me.Hide()
        FormMain.Show()
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click

        ' Going back returns the entry flow to step 2.
        frmEntryFin.dEntryStep = 2
        ' "Null" marks an unset value. Only real values overwrite the waypoint fields on the
        ' previous screen.
        If frmEntryProtocol.mawptname <> "Null" Then
            frmEntryWptDescription.TXT_NomWpt.Text = frmEntryProtocol.mawptname
        End If
        If frmEntryProtocol.madescription <> "Null" Then
            frmEntryWptDescription.TXT_DescriptionZoneEtude.Text = frmEntryProtocol.madescription
        End If
        Me.Hide()
        '*****************************
        'Affichage de l'écran FRMENTRYWPTDESCRIPTION
        '*****************************

        frmEntryWptDescription.Show()

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            'Call function create a dataBase
            frmDataChoix.CreateObservationTable()
            'show the form display dataBase
            frmDataObsTable.Show()
        Catch ex As Exception
            MsgBox(My.Resources.Images.Resources.errorOnShowData & " : " & ex.Message, MsgBoxStyle.Critical, "Pocket eRelevé")
        End Try
    End Sub

    Private Sub BtnDataShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDataShow.Click

        'create a dataBase
        frmDataChoix.CreateObservationTable()
        frmDataObsTable.Show()

    End Sub

    Private Sub lstViewEsp_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstViewEsp.ItemActivate
        Dim selIndex As Int32
        Dim lvsc As ListView.SelectedIndexCollection

        Dim intIndex As Integer
        lvsc = lstViewEsp.SelectedIndices  ' get the selected index
        intIndex = 0

        selIndex = lvsc(0)
        ' Copying the activated name into the text box reruns the search, which reselects that
        ' entry. This relies on an item being selected when the event fires.
        txtNom1.Text = lstViewEsp.Items(selIndex).SubItems(1).Text
        txtNom1.Refresh()

    End Sub

    Private Sub BtnPhoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPhoto.Click
        _strNomFichierPhoto = ClsFunctions.PrendrePhoto()
    End Sub

    Public ReadOnly Property strNomPhoto() As String
        Get
            Return _strNomFichierPhoto
        End Get
    End Property

    Private Sub RdQuality1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdQuality1.CheckedChanged
        If RdQuality1.Checked = True Then
            ' The quality is pushed to the protocol screen as soon as a choice is checked, not
            ' when Next is pressed.
            frmEntryProtocol.Quality = "sure"
        End If

    End Sub

    Private Sub RdQuality2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdQuality2.CheckedChanged
        If RdQuality2.Checked = True Then
            frmEntryProtocol.Quality = "pas sure"
        End If
    End Sub

    Private Sub frmEntryChoixTaxon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' "sure" is the default quality each time the form loads.
        RdQuality1.Checked = True
        RdQuality2.Checked = False
    End Sub
End Class
End Namespace
