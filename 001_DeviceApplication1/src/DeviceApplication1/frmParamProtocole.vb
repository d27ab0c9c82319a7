' Lets the user choose an XML protocol file and fills CmbProt with the first attribute value of
' each child of the file's root element. When a protocol is picked, a new ClsProtocole is built
' from the stored file path and the chosen name, and frmEntryProtocol rebuilds its field controls.
' xmlPath is set by the load button and read by the selection handler, so a file must be loaded
' before a choice means anything. The remaining handlers switch screens by showing another form
' and hiding this one.
Imports System.Xml

Namespace DeviceApplication1
Public Class frmParamProtocole
    ''' <summary>
    ''' Path of the last file chosen in btnLoad_Click; Nothing until a file is picked.
    ''' </summary>
    Dim xmlPath As String

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Dim x
        Try
            OpenFileDialog1.InitialDirectory = FormMain.NSDossier
            OpenFileDialog1.Filter = "Fichiers XML|*.XML"
            ' Appel de la boite de dialog d'ouverture de fichier
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then x = OpenFileDialog1.FileName Else x = ""
            ' Si l’on a selectionné un fichier
            If x <> "" Then
                'Chargement de la liste des listes dispo
                Cursor.Current = Cursors.WaitCursor
                ' The path is stored before parsing, so a file that then fails to load still
                ' replaces the previous path.
                xmlPath = x
                Dim objDoc As New XmlDocument
                Try
                    objDoc.Load(xmlPath)
                    Dim elmRoot As XmlElement = objDoc.DocumentElement
                    Dim intCompteur As Int16 = 0

                    'charger le combobox avec les protocole du fichier XML
                    Dim oNodeList As XmlNodeList
                    Dim oNode As XmlNode
                    Dim strProtoles As String = ""

                    ' Each child's first attribute is appended with a trailing ";". For example,
                    ' two children whose first attributes are A and B give "A;B;" and a count of
                    ' 2. A child without attributes, such as a comment node, makes
                    ' Attributes.Item(0) throw, and the inner Catch handles it.
                    oNodeList = elmRoot.ChildNodes
                    For Each oNode In oNodeList
                        strProtoles = strProtoles & oNode.Attributes.Item(0).Value & ";"
                        intCompteur = intCompteur + 1
                    Next
                    ' The count is passed along so that only real names are added, not the empty
                    ' piece after the last ";".
                    chargerCombo(strProtoles, CmbProt, intCompteur)
                    Cursor.Current = Cursors.Default

                    CmbProt.Focus()
                    MsgBox(My.Resources.Images.alertListLoad, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Pocket eRelevé")
                Catch ex As Exception
                    MsgBox("erreur")
                    Cursor.Current = Cursors.Default
                    MsgBox(My.Resources.Images.errorOnLoadFile & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Pocket eRelevé")
                End Try
            Else
                MsgBox(My.Resources.Images.alertFileNotSelected, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Pocket eRelevé")
            End If
        Catch ex As Exception
            MsgBox("erreur")
            Cursor.Current = Cursors.Default
            MsgBox(My.Resources.Images.errorOnLoadFile & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the list and then adds pieces 0 to a-1 of the split string. With "A;B;" and a=2,
    ''' Split gives A, B and an empty piece, and only A and B are added. A name that contains ";"
    ''' would shift the pieces. The control must be a ComboBox, or DirectCast throws.
    ''' </summary>
    Private Sub chargerCombo(ByVal strProtocoles As String, ByVal ctlDataSource As Control, ByVal a As Int16)
        'Charger le contrôle passé en paramètre avec le(s) protocole(s) du fichier XML
        Dim rec As Short

        'Vider le combo avant l'ajout des enregistrements (Cela évite la dupplication des valeurs)
        DirectCast(ctlDataSource, ComboBox).Items.Clear()
        If strProtocoles <> "" Then
            For rec = 0 To a - 1
                DirectCast(ctlDataSource, ComboBox).Items.Add(Split(strProtocoles, ";")(rec))
            Next
        End If
    End Sub

    Private Sub BtnNouvProt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Hide()
    End Sub

    Private Sub ChargerProtocole(ByVal xmlFile As String, ByVal NomProtocole As String)
        'Charger le protocole sélectionné
        Dim objDoc As New XmlDocument
        Try
            objDoc.Load(xmlFile)
            Dim elmRoot As XmlElement = objDoc.DocumentElement

            Dim intCompteur As Int16 = 0
            Dim oNode As XmlNode
            Dim strProtocoles As String = ""

            ' Uses an absolute path, so the root must be PROTOCOLE and the name must be a valid
            ' XPath step. If no element matches, oNode is Nothing and reading ChildNodes throws
            ' into the Catch below.
            oNode = elmRoot.SelectSingleNode("/PROTOCOLE/" & NomProtocole)
            Dim oNodeList2 As XmlNodeList
            oNodeList2 = oNode.ChildNodes
            For Each oNode In oNodeList2
                strProtocoles = strProtocoles & oNode.InnerText & ";"
                intCompteur = intCompteur + 1
            Next

        Catch ex As Exception
            MsgBox("erreur")
            Cursor.Current = Cursors.Default
            MsgBox(My.Resources.Images.errorOnLoadFile & ex.Message, _
                   MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try

    End Sub

    Private Sub CmbProt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbProt.SelectedIndexChanged
        Dim strProtName As String
        strProtName = CmbProt.SelectedItem

        ' Replaces the shared protocol object before frmEntryProtocol rebuilds its fields, and the
        ' label shows the name held by the new object.
        oProtocole = New ClsProtocole(xmlPath, strProtName)
        frmEntryProtocol.initProtocolFieldControl()
        Me.LabelCurrentProtocol.Text = oProtocole.strProtName
    End Sub

    Private Sub btnAff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmEntryProtocol.Show()
        Me.Hide()
    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click
        FormMain.Show()
        Me.Hide()
    End Sub

    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        frmParamChoixList.Show()
        Me.Hide()
    End Sub

    Private Sub Label1_ParentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelProtSelected.ParentChanged

    End Sub

End Class
End Namespace
