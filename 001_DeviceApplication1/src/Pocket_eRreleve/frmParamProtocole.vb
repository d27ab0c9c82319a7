Imports System.Xml
Namespace Pocket_eRreleve
Public Class frmParamProtocole
    Dim xmlPath As String
    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Try
            ' Affecter les propriétés principales de l’objet openfiledialog 
            OpenFileDialog1.InitialDirectory = FormMain.NSDossier
            OpenFileDialog1.Filter = "Fichiers XML|*.XML"
            Dim fichier As Object = ""
            'Récupération du nom du fichier choisi 
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then fichier = OpenFileDialog1.FileName
            'Affichage du fichier choisi 
            If fichier <> "" Then
                ' If FILE OPEN
                Cursor.Current = Cursors.WaitCursor
                xmlPath = CStr(fichier)
                Dim xmlDoc As XmlDocument = New XmlDocument()
                ' With no resolver, Load does not fetch external DTDs or entities, so only the
                ' chosen file is read.
                xmlDoc.XmlResolver = Nothing
                Try
                    xmlDoc.Load(xmlPath) 'Charger le fichier XML dans un objet de type XMLDocument
                    Dim parentRoot As XmlElement = xmlDoc.DocumentElement 'Définir la racine du document choisi
                    ' Int16 counter: more than 32767 children overflows and ends in the Catch.
                    Dim intCount As Int16 = 0
                    Dim strList As String = ""
                    Dim node As XmlNode
                    Dim xmlNodeList As XmlNodeList = parentRoot.ChildNodes
                    ' Each child of the root gives its first attribute as one protocol name. A
                    ' comment or text node is skipped; a child element without attributes throws
                    ' here, and the whole load falls to the Catch.
                    For Each node In xmlNodeList
                        'Récupération des différents noeuds contenus par la racine   
                        If node.Attributes IsNot Nothing Then
                            strList = strList & node.Attributes.Item(0).Value & ";" 'Récupération des protocoles
                            intCount = intCount + 1 'incrément du compteur
                        End If
                    Next
                    ' Names are joined with ";", so a name that itself contains ";" is split into
                    ' extra items and the last names are dropped.
                    chargerCombo(strList, CmbProt, intCount) 'Chargement du combo
                    Cursor.Current = Cursors.Default 'Retour de curseur à la normal
                    CmbProt.Focus() 'Mise en focus du combo


                    MsgBox(My.Resources.Images.Resources.alertListLoad, MsgBoxStyle.Information, "Pocket eRelevé")

                Catch ex As Exception
                    MsgBox("erreur")
                    Cursor.Current = Cursors.Default 'Retour de curseur à la normal
                    MsgBox(My.Resources.Images.Resources.errorOnLoadFile & ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé") 'Gestion d’erreurs
                End Try
            Else 'Gestion d’erreur
                MsgBox(My.Resources.Images.Resources.alertFileNotSelected, MsgBoxStyle.Information, "Pocket eRelevé")
            End If
        Catch ex As Exception
            MsgBox("erreur")
            Cursor.Current = Cursors.Default 'Retour de curseur à la normal
            MsgBox(My.Resources.Images.Resources.errorOnLoadFile & ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé") 'Gestion d’erreurs
        End Try
    End Sub
    Private Sub chargerCombo(ByVal strProtocoles As String, ByVal ctlDataSource As Control, ByVal a As Int16)
        ' The list is cleared even when the list string is empty, so a root with no children
        ' leaves an empty combo.
        CType(ctlDataSource, ComboBox).Items.Clear() 'Purge du combo
        If strProtocoles <> "" Then 'Si une liste existe
            Dim i As Int16
            ' The joined list always ends with ";", so Split gives one piece more than the count.
            ' For example, "A;B;" with a = 2 gives "A", "B", "" and only A and B are added.
            For i = 0 To a - 1 'Construction de la collection du combo  
                CType(ctlDataSource, ComboBox).Items.Add(Split(strProtocoles, ";")(i))
            Next
        End If
    End Sub
    Private Sub BtnNouvProt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Hide()
    End Sub
    Private Sub ChargerProtocole(ByVal xmlFile As String, ByVal NomProtocole As String)
        Dim xmlDoc As XmlDocument = New XmlDocument()
        xmlDoc.XmlResolver = Nothing
        Try
            xmlDoc.Load(xmlFile)
            Dim parentRoot As XmlElement = xmlDoc.DocumentElement
            Dim intCount As Int16 = 0
            Dim strList As String = ""
            ' The root must be PROTOCOLE and NomProtocole must be a valid element name. If no
            ' element matches, node is Nothing and the next line throws into the Catch.
            Dim node As XmlNode = parentRoot.SelectSingleNode("/PROTOCOLE/" & NomProtocole)
            Dim xmlNodeList As XmlNodeList = node.ChildNodes
            For Each node In xmlNodeList
                strList = strList & node.InnerText & ";"
                intCount = intCount + 1
            Next

        Catch ex As Exception
            MsgBox("erreur")
            Cursor.Current = Cursors.Default 'Retour de curseur à la normal
            MsgBox(My.Resources.Images.Resources.errorOnLoadFile & ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé") 'Gestion d’erreurs
        End Try
    End Sub

    Private Sub btnAff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmEntryProtocol.Show()
        Me.Hide()
    End Sub



    ''' <summary>
    ''' The form is only hidden, so its loaded combo is kept for the next visit.
    ''' </summary>
    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        ' Cache le formulaire
        FormMain.Show()
        Me.Hide()
    End Sub

    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        ' Cache le formulaire
        frmParamChoixList.Show()
        Me.Hide()
    End Sub



End Class
End Namespace
