Imports System.Text

Namespace Pocket_eRreleve
''' <summary>
''' Observer and project choice screen. Each table keeps the id in column 0 and the name in column
''' 1, and a combo selection is matched back to its id by that name.
''' </summary>
Public Class frmParamObservateur

    ''' <summary>
    ''' DataTable contenant le nom et l'id des observateurs (spéc. à la BDD)
    ''' </summary>
    ''' <remarks></remarks>
    Public dtObs As New DataTable
    Public dtProj As New DataTable


    ''' <summary>
    ''' Nullable integer lors de la sélection de l'observateur
    ''' </summary>
    Public intIdObs1 As Nullable(Of Integer)
    ''' <summary>
    ''' Nothing when the project combo text matches no row of dtProj, including the trailing blank
    ''' entry.
    ''' </summary>
    Public intIdProj As Nullable(Of Integer)

    ''' <summary>
    ''' Chargement de la forme, ajoute une chaîne de charactère vide à la fin de chaque combobox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmParamObservateur_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The blank entry is appended only when a combo already holds more than one item.
        ' Selecting it leaves no matching row, so the id becomes Nothing.
        If Not CmbObs1.Items.Count <= 1 Then
            Dim str(1) As String
            str(0) = ""
            str(1) = ""
            ' UBound(str) is 1, so this adds str(1), the empty string.
            CmbObs1.Items.Add(str(UBound(str)))
            CmbProj.Items.Add(str(UBound(str)))
        End If
    End Sub

    ''' <summary>
    ''' Retour sur la page d'accueil
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        'On masque le clavier
        Fonctions.ClSIP.HideSIP()
        'On cache la page de config
        Me.Hide()
        'On affiche la page d'accueil
        FormMain.Show()
    End Sub

    ''' <summary>
    ''' Affiche le clavier lors de l'utilisation de la textbox "ajout observateur"
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtIdObs_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        'Changement de la visibilité du clavier
        Fonctions.ClSIP.ShowSIP()
    End Sub

    ''' <summary>
    ''' Affichage du clavier lors du clic sur le bouton "clavier"
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Clavier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clavier.Click
        'On donne le focus à la textbox
        txtAjoutObs.Focus()
        'On change l'affichage du clavier
        Fonctions.ClSIP.ChangeState()
    End Sub

    ''' <summary>
    ''' Charge une liste d'observateurs d'un fichier txt
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Try
            OpenFileDialog1.Filter = "Fichiers texte|*.txt"                   'Filtre l'extension des fichiers
            OpenFileDialog1.FileName = ""                                     'Vide si la boite est annulée
            OpenFileDialog1.ShowDialog()                                      'Affiche la boite de dialogue
            Dim strFilePath = OpenFileDialog1.FileName                        'Donne la chemin du fichier choisi

            'Test pour savoir si un fichier a été ouvert
            If strFilePath <> "" Then
                Cursor.Current = Cursors.WaitCursor                           'Curseur d'attente actif
                'utilise les fonctions pour charger le fichier
                Fonctions.CreateDataTable(strFilePath, dtObs)
                Fonctions.LoadFile(strFilePath, CmbObs1)
                'Ajout d'une donnée vide à la derniere place de la combobox
                Dim str(1) As String
                str(0) = ""
                str(1) = ""
                CmbObs1.Items.Add(str(UBound(str)))
                ' The cursor is reset before the message box so it does not stay busy while the
                ' box is open. The Catch resets it too.
                Cursor.Current = Cursors.Default                              'Curseur actif
                ' 64 shows the information icon. 48 in the Catch shows the exclamation icon.
                MsgBox(My.Resources.Images.Resources.alertListLoad, 64, "Pocket eRelevé")
            Else
                MsgBox(My.Resources.Images.Resources.alertFileNotSelected, 64, "Pocket eRelevé")
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default                                  'Curseur actif
            MsgBox(My.Resources.Images.Resources.errorOnLoadFile & ex.Message, 48, "Pocket eRelevé")
        End Try
    End Sub

    ''' <summary>
    ''' Ajout d'un observateur dans la combox et dans le fichier txt
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnAddOneObs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddOneObs.Click
        'Test pour voir si qqchose est entré
        If txtAjoutObs.Text = "" Then
            MsgBox(My.Resources.Images.Resources.alertName, 48, "Pocket eRelevé")
        Else
            Try
                'creation des colonnes si elles n'existent pas
                If dtObs.Rows.Count = 0 Then
                    ' These are columns 0 and 1, so Item(1) below is the name.
                    dtObs.Columns.Add("id")
                    dtObs.Columns.Add("Nom")
                End If

                'vérification que l'obervateur n'existe pas déjà
                Dim blnObsExist As Boolean = False
                ' The match is on the exact name. A duplicate leaves through Exit Sub before
                ' anything is added, which also skips hiding the keyboard further down.
                For i As Integer = 0 To dtObs.Rows.Count - 1
                    If txtAjoutObs.Text = dtObs.Rows(i).Item(1).ToString Then
                        MsgBox(My.Resources.Images.Resources.alertObsExist, 48, "Pocket eRelevé")
                        blnObsExist = True
                        Exit Sub
                    End If
                Next

                If blnObsExist = False Then
                    'Ajout à la datatable
                    Dim obsRow As DataRow = dtObs.NewRow()
                    ' Observers added by hand have an empty id, unlike rows loaded from a file.
                    obsRow(0) = ""
                    obsRow(1) = txtAjoutObs.Text
                    dtObs.Rows.Add(obsRow)
                    'Récupère le nom de l'observateur dans la textbox et l'ajoute dans la combobox des observateurs
                    CmbObs1.Items.Add(txtAjoutObs.Text)
                    'vide la textbox
                    txtAjoutObs.Text = ""
                    MsgBox(My.Resources.Images.Resources.alertObsAdd)
                End If

                Fonctions.ClSIP.HideSIP()
            Catch ex As Exception
                ' 16 shows the critical-error icon.
                MsgBox(My.Resources.Images.Resources.errorObsAdd & ex.Message, 16, "Pocket eReleve")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Change la valeur de la variable "intIdObs1" en focntion de la sélection
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CmbObs1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbObs1.SelectedIndexChanged
        Try
            'Récupération de l'id
            For Each row As DataRow In dtObs.Select
                If row(1).ToString = CmbObs1.Text Then
                    intIdObs1 = Fonctions.GetCastStringToNullableInteger(row(0).ToString)
                    Exit Sub
                End If
            Next
            'Laisser cette ligne car si la comboxt est vide il faut le retour de la var en null
            intIdObs1 = Nothing
        Catch ex As Exception
            MsgBox(My.Resources.Images.Resources.errorSelect & ex.Message, 48, "Pocket eReleve")
        End Try
    End Sub

    ''' <summary>
    ''' Project counterpart of CmbObs1_SelectedIndexChanged, matched against dtProj.
    ''' </summary>
    Private Sub CmbProj_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbProj.SelectedIndexChanged
        Try
            'Récupération de l'id
            For Each row As DataRow In dtProj.Select
                If row(1).ToString = CmbProj.Text Then
                    intIdProj = Fonctions.GetCastStringToNullableInteger(row(0).ToString)
                    Exit Sub
                End If
            Next
            'Laisser cette ligne car si la comboxt est vide il faut le retour de la var en null
            intIdProj = Nothing
        Catch ex As Exception
            MsgBox(My.Resources.Images.Resources.errorSelect & ex.Message, 48, "Pocket eReleve")
        End Try
    End Sub

    ''' <summary>
    ''' Charge un fichier qui contient l'observateur par défaut
    ''' </summary>
    ''' <param name="strFilePath">chemin d'accès du ficier par défaut</param>
    ''' <remarks></remarks>
    Public Sub LoadDefaultObs(strFilePath As String)
        Try

            Dim lineCounter As Integer = 0

            Using objReader As New System.IO.StreamReader(strFilePath, Encoding.UTF8)
                Dim line As String
                Dim splittedLine() As String

                Do
                    line = objReader.ReadLine()
                    ' Only the first line, in the form id;name, is used. The rest of the file is
                    ' read through and ignored.
                    If (Not line Is Nothing) AndAlso lineCounter = 0 Then
                        'splitte la ligne avec le séparateur
                        splittedLine = Split(line, ";")

                        ' The id from the file is set before the combo is searched. If the name is
                        ' found and the index changes, SelectedIndexChanged looks the id up again
                        ' in dtObs and replaces this value. If the name is not in the combo, the
                        ' id from the file stays.
                        intIdObs1 = Fonctions.GetCastStringToNullableInteger(splittedLine(0).ToString)
                        'parcours la combobox pour allez chercher la bonne valeur
                        For i As Integer = 0 To CmbObs1.Items.Count - 1
                            ' A line without ';' makes splittedLine(1) throw, and the Catch below
                            ' reports it.
                            If CmbObs1.Items.Item(i).ToString = splittedLine(1) Then
                                CmbObs1.SelectedIndex = i
                                Exit For
                            End If
                        Next
                    End If
                    lineCounter = lineCounter + 1
                Loop While Not line Is Nothing

            End Using

        Catch ex As Exception
            MsgBox(My.Resources.Images.Resources.errorObsAdd & " : " & ex.Message, 48, "Pocket eReleve")
        End Try
    End Sub

    ''' <summary>
    ''' Same first-line id;name format as LoadDefaultObs.
    ''' </summary>
    Public Sub LoadDefaultProj(strFilePath As String)
        Try

            Dim lineCounter As Integer = 0

            Using objReader As New System.IO.StreamReader(strFilePath, Encoding.UTF8)
                Dim line As String
                Dim splittedLine() As String

                Do
                    line = objReader.ReadLine()
                    If (Not line Is Nothing) AndAlso lineCounter = 0 Then
                        'splitte la ligne avec le séparateur
                        splittedLine = Split(line, ";")

                        ' The same order applies as for the observer: the file id can be replaced
                        ' by the lookup in dtProj when SelectedIndex changes.
                        intIdProj = Fonctions.GetCastStringToNullableInteger(splittedLine(0).ToString)
                        'parcours la combobox pour allez chercher la bonne valeur
                        For i As Integer = 0 To CmbProj.Items.Count - 1
                            If CmbProj.Items.Item(i).ToString = splittedLine(1) Then
                                CmbProj.SelectedIndex = i
                                Exit For
                            End If
                        Next
                    End If
                    lineCounter = lineCounter + 1
                Loop While Not line Is Nothing

            End Using

        Catch ex As Exception
            MsgBox(My.Resources.Images.Resources.errorObsAdd & " : " & ex.Message, 48, "Pocket eReleve")
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as btnLoad_Click, but fills dtProj and CmbProj, using the same file dialog.
    ''' </summary>
    Private Sub btnLoadProjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadProjects.Click
        Try
            OpenFileDialog1.Filter = "Fichiers texte|*.txt"                   'Filtre l'extension des fichiers
            OpenFileDialog1.FileName = ""                                     'Vide si la boite est annulée
            OpenFileDialog1.ShowDialog()                                      'Affiche la boite de dialogue
            Dim strFilePath = OpenFileDialog1.FileName                        'Donne la chemin du fichier choisi

            'Test pour savoir si un fichier a été ouvert
            If strFilePath <> "" Then
                Cursor.Current = Cursors.WaitCursor                           'Curseur d'attente actif
                'utilise les fonctions pour charger le fichier
                Fonctions.CreateDataTable(strFilePath, dtProj)
                Fonctions.LoadFile(strFilePath, CmbProj)
                'Ajout d'une donnée vide à la derniere place de la combobox
                Dim str(1) As String
                str(0) = ""
                str(1) = ""
                CmbProj.Items.Add(str(UBound(str)))
                Cursor.Current = Cursors.Default                              'Curseur actif
                MsgBox(My.Resources.Images.Resources.alertListLoad, 64, "Pocket eRelevé")
            Else
                MsgBox(My.Resources.Images.Resources.alertFileNotSelected, 64, "Pocket eRelevé")
            End If
        Catch ex As Exception
            Cursor.Current = Cursors.Default                                  'Curseur actif
            MsgBox(My.Resources.Images.Resources.errorOnLoadFile & ex.Message, 48, "Pocket eRelevé")
        End Try
    End Sub

    ''' <summary>
    ''' This back arrow leads to the settings menu. btnRetourMenu leads to the main form.
    ''' </summary>
    Private Sub btnRetour_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox3.Click
        'On masque le clavier
        Fonctions.ClSIP.HideSIP()
        'On cache le formulaire actuel
        Me.Hide()
        'On affiche le formulaire des paramètres
        frmParamChoix.Show()
    End Sub
End Class
End Namespace
