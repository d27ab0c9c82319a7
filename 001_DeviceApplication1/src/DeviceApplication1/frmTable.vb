' Edits a table of observations held in a DataTable bound to dgGrid2 and exports it as CSV, as an
' XML observation list or as KML placemarks. Each export first builds its whole text in a text box
' (TextBox1 for CSV, TextBox2 for XML and KML). A save routine then writes that box to disk. It
' asks for a path through a Save As dialog only while the relevant remembered path is still empty,
' so later exports skip the dialog. Rows are read by column position, 0 to 8.
Namespace DeviceApplication1
Public Class frmTable

    ''' <summary>
    ''' Path stored by the CSV Save As after a successful write. Once it is non-empty, CSV export
    ''' writes straight to it; the XML export tests it too.
    ''' </summary>
    Private pFichierEnCours As String
    ''' <summary>
    ''' Path stored by the KML and XML Save As dialogs. KML export writes straight to it once it is
    ''' set.
    ''' </summary>
    Private pFichierEnCours2 As String
    ''' <summary>
    ''' Exports read cells by position in the order the XML export labels them: DATE, ESPECE,
    ''' NOMBRE, LONGITUDE, LATITUDE, DOP, PRECISION, ZONE, OBSERVATEUR. Each row therefore needs at
    ''' least nine columns.
    ''' </summary>
    Friend mdatasource As New DataTable
    Dim x As Integer
    Dim DateNom As String
    Dim FichNom As String

    Public Property odatasource() As DataTable
        Get
            Return mdatasource
        End Get
        Set(ByVal Value As DataTable)
            ' Setting through the property also rebinds dgGrid2; assigning mdatasource directly
            ' would leave the grid showing the old table.
            mdatasource = Value
            dgGrid2.datasource = mdatasource
        End Set
    End Property

    Private Sub btnSupprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupprimer.Click
        ' sup la ligne selectionnée
        If dgGrid2.CurrentRowIndex = -1 Then
            MessageBox.Show("Pas de ligne à supprimer !", "Pocket eRelevé")
        Else
            ' CurrentRowIndex is -1 when the grid has no current row, which covers an empty table.
            ' Otherwise the row at that index is removed from the table, and the binding updates
            ' the grid.
            mdatasource.Rows.RemoveAt(dgGrid2.CurrentRowIndex)
        End If
    End Sub

    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        Me.Hide()
        ' Hides rather than closes, so this instance keeps its table and remembered paths until it
        ' is shown again.
        FormMain.Show()
    End Sub

    ''' <summary>
    ''' Reads the whole file into TextBox1. A failure to open or to read shows the exception text
    ''' and returns False, and the reader is also closed on the read-failure path.
    ''' </summary>
    Private Function ChargerFichier(ByVal wFilename As String) As Boolean
        Dim s As IO.StreamReader
        Try
            s = New System.IO.StreamReader(wFilename)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        Try
            TextBox1.Text = s.ReadToEnd
        Catch ex As Exception
            s.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        s.Close()
    End Function
    ''' <summary>
    ''' Same steps as ChargerFichier, but fills TextBox2.
    ''' </summary>
    Private Function ChargerFichier2(ByVal wFilename2 As String) As Boolean
        Dim s As IO.StreamReader
        Try
            s = New System.IO.StreamReader(wFilename2)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        Try
            TextBox2.Text = s.ReadToEnd
        Catch ex As Exception
            s.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        s.Close()
    End Function
    ''' <summary>
    ''' Same steps as ChargerFichier, filling TextBox1.
    ''' </summary>
    Private Function ChargerFichier3(ByVal wFilename As String) As Boolean
        Dim s As IO.StreamReader
        Try
            s = New System.IO.StreamReader(wFilename)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        Try
            TextBox1.Text = s.ReadToEnd
        Catch ex As Exception
            s.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        s.Close()
    End Function

    ''' <summary>
    ''' Writes TextBox1 to the path, replacing any existing file. Returns True only when both
    ''' opening and writing succeed; otherwise it shows the error and returns False.
    ''' </summary>
    Private Function Enregistrer(ByVal wFichier As String) As Boolean
        Dim s As IO.StreamWriter
        Try
            s = New IO.StreamWriter(wFichier)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
        Try
            s.Write(TextBox1.Text)
        Catch ex As Exception
            s.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
        s.Close()
        Return True
    End Function

    ''' <summary>
    ''' Same steps as Enregistrer for TextBox2, which holds the KML and XML text.
    ''' </summary>
    Private Function Enregistrer2(ByVal wFichier2 As String) As Boolean
        Dim s As IO.StreamWriter
        Try
            s = New IO.StreamWriter(wFichier2)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
        Try
            s.Write(TextBox2.Text)
        Catch ex As Exception
            s.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
        s.Close()
        Return True
    End Function
    ''' <summary>
    ''' Same steps as Enregistrer2, writing TextBox2.
    ''' </summary>
    Private Function Enregistrer3(ByVal wFichier2 As String) As Boolean
        Dim s As IO.StreamWriter
        Try
            s = New IO.StreamWriter(wFichier2)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
        Try
            s.Write(TextBox2.Text)
        Catch ex As Exception
            s.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
        s.Close()
        Return True
    End Function

    ''' <summary>
    ''' Offers the current CSV path as the default name. Only OK followed by a successful write
    ''' stores the new path and sets the result to True. Cancel or a failed write leaves the default
    ''' False and keeps the old path.
    ''' </summary>
    Private Function EnregistrerSous() As Boolean
        Dim wdialog As New SaveFileDialog
        wdialog.FileName = pFichierEnCours
        wdialog.Filter = "Fichiers CSV(csv)|*.csv|" & "Tous les fichiers|*.*"
        If wdialog.ShowDialog = DialogResult.OK Then
            If Enregistrer(wdialog.FileName) Then
                EnregistrerSous = True
                pFichierEnCours = wdialog.FileName
            End If
        End If
        ' Both branches fall through to here, so the dialog is disposed on every path.
        wdialog.Dispose()
    End Function
    ''' <summary>
    ''' KML counterpart of EnregistrerSous: it writes TextBox2 and remembers the chosen path in
    ''' pFichierEnCours2.
    ''' </summary>
    Private Function EnregistrerSous2() As Boolean
        Dim wdialog As New SaveFileDialog
        wdialog.FileName = pFichierEnCours2
        wdialog.Filter = "Fichiers KML(kml)|*.kml|" & "Tous les fichiers|*.*"
        If wdialog.ShowDialog = DialogResult.OK Then
            If Enregistrer2(wdialog.FileName) Then
                EnregistrerSous2 = True
                pFichierEnCours2 = wdialog.FileName
            End If
        End If
        wdialog.Dispose()
    End Function
    ''' <summary>
    ''' XML-filtered dialog. It writes TextBox2 through Enregistrer2 and stores the path in the same
    ''' pFichierEnCours2 that KML export reuses.
    ''' </summary>
    Private Function EnregistrerSous3() As Boolean
        Dim wdialog As New SaveFileDialog
        wdialog.FileName = pFichierEnCours2
        wdialog.Filter = "Fichiers XML(xml)|*.xml|" & "Tous les fichiers|*.*"
        If wdialog.ShowDialog = DialogResult.OK Then
            If Enregistrer2(wdialog.FileName) Then
                EnregistrerSous3 = True
                pFichierEnCours2 = wdialog.FileName
            End If
        End If
        wdialog.Dispose()
    End Function

    Private Sub btnSauverXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSauverXML.Click
        Const EndLine As String = Chr(13) & Chr(10)       ' EndLine to be kid end line XML
        Dim DataOBS As String = ""              ' Chaine commune avec OBs
        Dim Result As String                          ' Resultat (Pointe au cours du process)
        ' Cleared first, so an export stopped by the empty check leaves no stale text.
        Me.TextBox2.Text = ""
        ' verif si le tableau est vide
        If dgGrid2.CurrentRowIndex = -1 Then
            MessageBox.Show("Attention le tableau est vide !", "Pocket eRelevé")
            Exit Sub
        End If

        Result = "<?xml version=""1.0"" standalone=""yes""?>" & EndLine
        Result += "<OBSERVATIONS>" & EndLine

        ' Each row becomes one OBSERVATION block appended to DataOBS. With two rows, the result is
        ' the declaration, the opening OBSERVATIONS tag, two blocks and the closing tag.
        For iPosX As Integer = 0 To mdatasource.Rows.Count - 1
            '---BUILD DATA FOR THIS ROWS--------------------------------------
            DataOBS += "<OBSERVATION>" & EndLine
            DataOBS += "    <WHEN>" & EndLine
            DataOBS += "         <DATE>" & mdatasource.Rows.Item(iPosX)(0) & "</DATE>" & EndLine
            DataOBS += "    </WHEN>" & EndLine
            ' Text columns go through EchapperXml so that & < > in them are written as entities.
            ' The other columns are concatenated in their default string form.
            DataOBS += "    <ESPECE>" & EchapperXml(mdatasource.Rows.Item(iPosX)(1)) & "</ESPECE>" & EndLine
            DataOBS += "    <NOMBRE>" & mdatasource.Rows.Item(iPosX)(2) & "</NOMBRE>" & EndLine
            DataOBS += "    <WHERE>" & EndLine
            DataOBS += "        <LONGITUDE>" & mdatasource.Rows.Item(iPosX)(3) & "</LONGITUDE>" & EndLine
            DataOBS += "        <LATITUDE>" & mdatasource.Rows.Item(iPosX)(4) & "</LATITUDE>" & EndLine
            DataOBS += "        <DOP>" & mdatasource.Rows.Item(iPosX)(5) & "</DOP>" & EndLine
            DataOBS += "        <PRECISION>" & mdatasource.Rows.Item(iPosX)(6) & "</PRECISION>" & EndLine
            DataOBS += "        <ZONE>" & EchapperXml(mdatasource.Rows.Item(iPosX)(7)) & "</ZONE>" & EndLine
            DataOBS += "    </WHERE>" & EndLine
            DataOBS += "    <OBSERVATEUR>" & EchapperXml(mdatasource.Rows.Item(iPosX)(8)) & "</OBSERVATEUR>" & EndLine
            DataOBS += "</OBSERVATION>" & EndLine

        Next iPosX

        Result += DataOBS + "</OBSERVATIONS>" & EndLine

        Me.TextBox2.Text = Result
        ' The path test uses pFichierEnCours. When it is empty, the XML Save As dialog opens;
        ' otherwise Enregistrer3 writes TextBox2 to that path.
        If pFichierEnCours = "" Then
            EnregistrerSous3()
        Else
            Enregistrer3(pFichierEnCours)
        End If

    End Sub

    Private Sub btnSauverCSV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSauverCSV.Click
        Dim wresultat As String = String.Empty
        Dim i, j As Integer
        If dgGrid2.CurrentRowIndex = -1 Then
            MessageBox.Show("Attention le tableau est vide !", "Pocket eRelevé")
            Exit Sub
        End If
        ' Header line joins the column names with ';'. Each name is followed by ';' and the last
        ' one is then removed, so columns A and B give "A;B" followed by CRLF.
        For j = 0 To mdatasource.Columns.Count - 1
            wresultat = wresultat & mdatasource.Columns(j).ColumnName & ";"

        Next
        wresultat = wresultat.Remove(wresultat.Length - 1, 1)
        wresultat = wresultat & vbCrLf
        ' Data rows use the same pattern, so a row holding 12 and 3.5 becomes "12;3.5". Values are
        ' written in their string form without quoting.
        For i = 0 To mdatasource.Rows.Count - 1
            For j = 0 To mdatasource.Columns.Count - 1
                wresultat = wresultat & mdatasource.Rows(i)(j) & ";"
            Next
            wresultat = wresultat.Remove(wresultat.Length - 1, 1)
            wresultat = wresultat & vbCrLf
        Next
        TextBox1.Text = wresultat
        ' The dialog appears only while no CSV path is remembered; later clicks overwrite that
        ' file.
        If pFichierEnCours = "" Then
            EnregistrerSous()
        Else
            Enregistrer(pFichierEnCours)
        End If

    End Sub

    Private Sub btnSauverkml_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSauverkml.Click

        Dim wnom, wlatitude, wlongitude, whdop As String
        Dim wnumero, wobserv As String
        Dim wChaine As String
        Dim wresultat As String = String.Empty
        wChaine = ""
        Me.TextBox2.Text = ""

        ' verif si le tableau est vide
        If dgGrid2.CurrentRowIndex = -1 Then
            MessageBox.Show("Attention le tableau est vide !", "Pocket eRelevé")
            Exit Sub
        End If
        ' Header declares UTF-8 and the KML 2.1 namespace.
        wresultat = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf
        wresultat = wresultat & "<kml xmlns=""http://earth.google.com/kml/2.1"">" & vbCrLf
        Dim i As Integer
        For i = 0 To mdatasource.Rows.Count - 1
            ' Adds a blank line before each Placemark.
            wChaine = wChaine + vbCrLf
            ' Only columns 1, 2, 3, 4, 5 and 8 feed the placemark; columns 0, 6 and 7 do not
            ' appear in the KML.
            wnom = mdatasource.Rows(i)(1)
            wnumero = mdatasource.Rows(i)(2)
            wlongitude = mdatasource.Rows(i)(3)
            wlatitude = mdatasource.Rows(i)(4)
            whdop = mdatasource.Rows(i)(5)
            wobserv = mdatasource.Rows(i)(8)
            wChaine = wChaine & "  <Placemark>" & vbCrLf
            wChaine = wChaine & "    <name>" & EchapperXml(wnom) & "</name>" & vbCrLf
            wChaine = wChaine & "     <description>" & vbCrLf

            ' Count, HDOP (column 5) and observer go into the description as inline tags. Of
            ' these, only the observer is escaped, along with the name above.
            wChaine = wChaine & "     <nombre>nombre : " & wnumero & "</nombre> ; <HDOP>HDOP : " & whdop & "</HDOP> ; <observateur> observateur : " & EchapperXml(wobserv) & "</observateur>" & vbCrLf
            wChaine = wChaine & "     </description>" & vbCrLf

            wChaine = wChaine & "    <Point>" & vbCrLf
            ' KML lists longitude before latitude, so a row with longitude 2.35 and latitude 48.85
            ' gives "2.35,48.85".
            wChaine = wChaine & "      <coordinates>" & wlongitude & "," & wlatitude & vbCrLf
            wChaine = wChaine & "     </coordinates>" & vbCrLf
            wChaine = wChaine & "    </Point>" & vbCrLf
            wChaine = wChaine & "  </Placemark>" & vbCrLf

        Next i
        wresultat = wresultat & wChaine & "</kml>"
        TextBox2.Text = wresultat
        ' Uses the KML/XML path; when it is empty, the KML Save As dialog opens.
        If pFichierEnCours2 = "" Then
            EnregistrerSous2()
        Else
            Enregistrer2(pFichierEnCours2)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a KML file and passes its path to CodePPC.General.Tools.ShellExecute.
    ''' Cancel only disposes the dialog.
    ''' </summary>
    Private Sub btnAffichGM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAffichGM.Click
        Dim nom As String
        Dim wdialog As New OpenFileDialog
        wdialog.Filter = "Fichier KML(kml)|*.kml|" & "Tous les fichiers|*.*"
        If wdialog.ShowDialog = DialogResult.OK Then
            nom = wdialog.FileName
            Call CodePPC.General.Tools.ShellExecute(nom)
        End If
        wdialog.Dispose()
    End Sub


    ''' <summary>
    ''' Returns the value as text with the XML special characters replaced by entities; an empty
    ''' cell gives "". frmExport writes its files with it too.
    ''' </summary>
    Friend Function EchapperXml(ByVal valeur As Object) As String
        ' & is replaced first, since doing it later would turn the & of "&lt;" into "&amp;lt;".
        ' For example, "A&B<C>" becomes "A&amp;B&lt;C&gt;". Quotes are left unchanged, which is
        ' enough inside element text.
        Return Convert.ToString(valeur).Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
    End Function

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

    End Sub
End Class
End Namespace
