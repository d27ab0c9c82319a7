' Builds XML, GPX, KML and CSV export files from the observation table held in
' frmTable.mdatasource and writes them to disk. Each export handler first uses the grid's current
' row to decide whether there is anything to export. It then builds the whole file as one string
' in row order and passes it to Save with an empty file name, so the user picks the destination in
' a dialog. The XML, GPX and KML handlers also rewrite the coordinate columns in the shared table
' before reading them. The back and menu buttons hide this form and show the table form or the
' main form.
Imports CodePPC.General
Namespace DeviceApplication1
Public Class frmExport

    Dim x As Integer
    Dim DateNom As String
    Dim FichNom As String

    ''' <summary>
    ''' Writes strData as one text file and returns whether the user confirmed the save dialog. With
    ''' a non-empty name it writes straight to that path. With an empty name it shows a
    ''' SaveFileDialog and calls itself once with the chosen name, which then takes the direct-write
    ''' branch.
    ''' </summary>
    Private Function Save(ByVal strFileName As String, ByVal strData As String, _
                           ByVal strFilter As String) As Boolean
        'Enregistrement
        Dim blnReturnValue As Boolean
        Dim currentStream As System.IO.StreamWriter
        Dim blnDialogResult As Boolean

        Dim dialog As New SaveFileDialog

        Try

            ' Only the recursive call arrives here with a name, because every handler passes "".
            ' StreamWriter(path) replaces an existing file and writes UTF-8.
            If strFileName <> "" Then
                currentStream = New System.IO.StreamWriter(strFileName)
                currentStream.Write(strData)
                currentStream.Close()
            Else
                dialog.Filter = strFilter
                If dialog.ShowDialog() = DialogResult.OK Then
                    blnDialogResult = True
                    ' Errors from the write are caught and shown inside this inner call, so the
                    ' outer call still returns True once OK was pressed.
                    Save(dialog.FileName, strData, strFilter)
                End If
                ' The dialog is disposed on both outcomes, but only on this branch. The
                ' direct-write branch never creates a dialog that needs it.
                dialog.Dispose()
                Return blnDialogResult
            End If

        Catch ex As Exception
            MsgBox("Export non réussi:" + ex.Message, MsgBoxStyle.Exclamation)
            ' currentStream stays Nothing if the StreamWriter constructor itself failed, which is
            ' why it is checked before Close.
            If Not currentStream Is Nothing Then currentStream.Close()

        End Try

    End Function

    Private Sub btnSauverXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSauverXML.Click
        Dim s_contenu As String
        s_contenu = ""
        frmTable.TextBox2.Text = ""
        ' A CurrentRowIndex of -1 means the grid has no current row, and that is treated as an
        ' empty table. The export is abandoned before any file or dialog appears.
        If frmTable.dgGrid2.CurrentRowIndex = -1 Then
            MessageBox.Show("Attention le tableau est vide !", "Pocket eRelevé")
            Exit Sub
        End If
        Dim s_fichier As String
        ' The XML declaration gives no encoding, so readers fall back to UTF-8, which matches how
        ' StreamWriter writes.
        s_fichier = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " standalone=" & Chr(34) & "yes" & Chr(34) & "?>" & vbNewLine
        s_fichier = s_fichier & "<OBSERVATIONS>" & vbNewLine

        For i% = 0 To frmTable.mdatasource.Rows.Count - 1
            ' Decimal commas in columns 4 to 8 (longitude, latitude, altitude, DOP, precision) are
            ' replaced in the table itself, not in a copy. For example, "2,3517" becomes "2.3517".
            ' The change stays visible in the grid and carries into later exports, including CSV.
            frmTable.mdatasource.Rows(i)(4) = Replace(frmTable.mdatasource.Rows(i)(4), ",", ".")
            frmTable.mdatasource.Rows(i)(5) = Replace(frmTable.mdatasource.Rows(i)(5), ",", ".")
            frmTable.mdatasource.Rows(i)(6) = Replace(frmTable.mdatasource.Rows(i)(6), ",", ".")
            frmTable.mdatasource.Rows(i)(7) = Replace(frmTable.mdatasource.Rows(i)(7), ",", ".")
            frmTable.mdatasource.Rows(i)(8) = Replace(frmTable.mdatasource.Rows(i)(8), ",", ".")
            s_contenu = s_contenu & "<OBSERVATION>" & vbNewLine
            s_contenu = s_contenu & "    " & "<WHEN>" & vbNewLine
            s_contenu = s_contenu & "         " & "<DATE>" & frmTable.mdatasource.Rows(i)(0) & "</DATE>" & vbNewLine
            s_contenu = s_contenu & "    " & "</WHEN>" & vbNewLine
            ' Only the free-text columns (1 species, 9 zone, 10 description, 11 observer) go
            ' through EchapperXml. Date, count and abundance index are written as they are.
            s_contenu = s_contenu & "    " & "<ESPECE>" & frmTable.EchapperXml(frmTable.mdatasource.Rows(i)(1)) & "</ESPECE>" & vbNewLine
            s_contenu = s_contenu & "    " & "<NOMBRE>" & frmTable.mdatasource.Rows(i)(2) & "</NOMBRE>" & vbNewLine
            s_contenu = s_contenu & "    " & "<INDICE_ABONDANCE>" & frmTable.mdatasource.Rows(i)(3) & "</INDICE_ABONDANCE>" & vbNewLine
            s_contenu = s_contenu & "    " & "<WHERE>" & vbNewLine
            s_contenu = s_contenu & "        " & "<LONGITUDE>" & frmTable.mdatasource.Rows(i)(4) & "</LONGITUDE>" & vbNewLine
            s_contenu = s_contenu & "        " & "<LATITUDE>" & frmTable.mdatasource.Rows(i)(5) & "</LATITUDE>" & vbNewLine
            s_contenu = s_contenu & "        " & "<ALTITUDE>" & frmTable.mdatasource.Rows(i)(6) & "</ALTITUDE>" & vbNewLine
            s_contenu = s_contenu & "        " & "<DOP>" & frmTable.mdatasource.Rows(i)(7) & "</DOP>" & vbNewLine
            s_contenu = s_contenu & "        " & "<PRECISION>" & frmTable.mdatasource.Rows(i)(8) & "</PRECISION>" & vbNewLine
            s_contenu = s_contenu & "        " & "<ZONE>" & frmTable.EchapperXml(frmTable.mdatasource.Rows(i)(9)) & "</ZONE>" & vbNewLine
            s_contenu = s_contenu & "        " & "<DESCRIPTION>" & frmTable.EchapperXml(frmTable.mdatasource.Rows(i)(10)) & "</DESCRIPTION>" & vbNewLine
            s_contenu = s_contenu & "    " & "</WHERE>" & vbNewLine
            s_contenu = s_contenu & "    " & "<OBSERVATEUR>" & frmTable.EchapperXml(frmTable.mdatasource.Rows(i)(11)) & "</OBSERVATEUR>" & vbNewLine
            s_contenu = s_contenu & "</OBSERVATION>" & vbNewLine
        Next

        s_fichier = s_fichier & s_contenu & "</OBSERVATIONS>" & vbNewLine
        Save("", s_fichier, "Fichiers XML(xml)|*.xml|Tous les fichiers|*.*")
    End Sub

    Private Sub btnSauverGPX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSauverGPX.Click

        Dim s_contenu As String
        s_contenu = ""
        frmTable.TextBox2.Text = ""

        If frmTable.dgGrid2.CurrentRowIndex = -1 Then
            MessageBox.Show("Attention le tableau est vide !", "Pocket eRelevé")
            Exit Sub
        End If

        Dim s_fichier As String
        'Création du fichier GPX

        s_fichier = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & " standalone=" & Chr(34) & "no" & Chr(34) & " ?>" & vbNewLine
        ' The root element opens without closing its start tag. The namespace and schemaLocation
        ' attributes follow on the next lines, and the ">" on the schemaLocation line ends it.
        s_fichier = s_fichier & "<gpx xmlns=" & Chr(34) & "http://www.topografix.com/GPX/1/1" & Chr(34) & " creator=" & Chr(34) & "selroDor" & Chr(34) & " version=" & Chr(34) & "1.1" & Chr(34) & " " & vbNewLine
        s_fichier = s_fichier & "xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " " & vbNewLine
        s_fichier = s_fichier & "xsi:schemaLocation=" & Chr(34) & "http://www.topografix.com/GPX/1/1 http://www.topografix.com/GPX/1/1/gpx.xsd" & Chr(34) & " > " & vbNewLine
        s_fichier = s_fichier & "<trk>" & vbNewLine
        s_fichier = s_fichier & "<trkseg>" & vbNewLine

        ' All observations go into a single track segment in table order, so GPX readers join them
        ' as one path rather than separate waypoints.
        For i% = 0 To frmTable.mdatasource.Rows.Count - 1
            frmTable.mdatasource.Rows(i)(4) = Replace(frmTable.mdatasource.Rows(i)(4), ",", ".")
            frmTable.mdatasource.Rows(i)(5) = Replace(frmTable.mdatasource.Rows(i)(5), ",", ".")
            frmTable.mdatasource.Rows(i)(6) = Replace(frmTable.mdatasource.Rows(i)(6), ",", ".")
            frmTable.mdatasource.Rows(i)(7) = Replace(frmTable.mdatasource.Rows(i)(7), ",", ".")
            frmTable.mdatasource.Rows(i)(8) = Replace(frmTable.mdatasource.Rows(i)(8), ",", ".")
            ' GPX takes latitude from column 5 and longitude from column 4 as attributes, which is
            ' the reverse of the table's column order.
            s_contenu = s_contenu & "<trkpt lat=" & Chr(34) & frmTable.mdatasource.Rows(i)(5) & Chr(34) & "  lon=" & Chr(34) & frmTable.mdatasource.Rows(i)(4) & Chr(34) & " > " & vbNewLine
            s_contenu = s_contenu & "<ele>" & frmTable.mdatasource.Rows(i)(6) & "</ele>" & vbNewLine
            ' The species name becomes the point name, so points with the same species get
            ' identical names.
            s_contenu = s_contenu & "  <name>" & frmTable.EchapperXml(frmTable.mdatasource.Rows(i)(1)) & "</name>" & vbNewLine
            s_contenu = s_contenu & "</trkpt>" & vbNewLine
        Next

        s_fichier = s_fichier & s_contenu & "</trkseg>" & vbNewLine & "</trk>" & vbNewLine & "</gpx>"

        Save("", s_fichier, "Fichiers GPX(gpx)|*.gpx|Tous les fichiers|*.*")


    End Sub

    Private Sub btnSauverkml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSauverkml.Click


        Dim s_fichier As String
        Dim s_contenu As String
        Dim s_especes As String
        Dim indice_abond As String
        Dim observateur As String
        Dim nombre As String
        Dim hdop As String
        Dim lon As String
        Dim lat As String
        Dim alt As String
        Dim pnt_coordinates As String
        s_fichier = String.Empty
        s_contenu = String.Empty
        frmTable.TextBox2.Text = ""

        If frmTable.dgGrid2.CurrentRowIndex = -1 Then
            MessageBox.Show("Attention le tableau est vide !", "Pocket eRelevé")
            Exit Sub
        End If

        s_fichier = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?>" & vbNewLine
        s_fichier = s_fichier & "<kml xmlns=" & Chr(34) & "http://earth.google.com/kml/2.1" & Chr(34) & ">" & vbNewLine
        s_fichier = s_fichier & "<Document>"
        ' Each row becomes one Placemark named after its species, with count, abundance index,
        ' HDOP and observer written into its description.
        For i% = 0 To frmTable.mdatasource.Rows.Count - 1

            ' A blank line goes before each Placemark, and the closing Document tag also gets a
            ' blank line in front.
            s_contenu = s_contenu & ControlChars.NewLine
            frmTable.mdatasource.Rows(i)(4) = Replace(frmTable.mdatasource.Rows(i)(4), ",", ".")
            frmTable.mdatasource.Rows(i)(5) = Replace(frmTable.mdatasource.Rows(i)(5), ",", ".")
            frmTable.mdatasource.Rows(i)(6) = Replace(frmTable.mdatasource.Rows(i)(6), ",", ".")
            frmTable.mdatasource.Rows(i)(7) = Replace(frmTable.mdatasource.Rows(i)(7), ",", ".")
            frmTable.mdatasource.Rows(i)(8) = Replace(frmTable.mdatasource.Rows(i)(8), ",", ".")

            s_especes = frmTable.EchapperXml(frmTable.mdatasource.Rows(i)(1)) 'especes
            nombre = frmTable.mdatasource.Rows(i)(2) ' nombre 
            indice_abond = frmTable.mdatasource.Rows(i)(3) ' abondance 
            lon = frmTable.mdatasource.Rows(i)(4)  ' longitude
            lat = frmTable.mdatasource.Rows(i)(5) ' latitude
            alt = frmTable.mdatasource.Rows(i)(6) ' altitude
            hdop = frmTable.mdatasource.Rows(i)(7)
            pnt_coordinates = frmTable.mdatasource.Rows(i)(10)
            observateur = frmTable.EchapperXml(frmTable.mdatasource.Rows(i)(11)) ' observateur

            s_contenu = s_contenu & "  " & "<Placemark>" & vbNewLine
            s_contenu = s_contenu & "    " & "<name>" & s_especes & "</name>" & vbNewLine
            s_contenu = s_contenu & "     " & "<description>" & vbNewLine
            s_contenu = s_contenu & "     " & "<nombre>nombre : " & nombre & "</nombre> ;<indice_abondance>indice abondance : " & indice_abond & "</indice_abondance>  " _
                                  & "<HDOP>HDOP : " & hdop & "</HDOP> ; <observateur> observateur : " & observateur & "</observateur>" & vbNewLine
            s_contenu = s_contenu & "     " & "</description>" & vbNewLine
            s_contenu = s_contenu & "    " & "<Point>" & vbNewLine
            ' KML coordinates are ordered longitude, latitude, altitude and separated by commas.
            ' This is why the decimal commas were turned into dots earlier: "2,35" inside this
            ' tuple would split one value into two.
            s_contenu = s_contenu & "      " & "<coordinates>" & lon & "," & lat & "," & alt & "</coordinates>" & vbNewLine
            s_contenu = s_contenu & "    " & "</Point>" & vbNewLine
            s_contenu = s_contenu & "  " & "</Placemark>" & vbNewLine

        Next


        s_fichier = s_fichier & s_contenu & vbNewLine & "</Document>" & vbNewLine & "</kml>"


        Save("", s_fichier, "Fichiers KML(kml)|*.kml|Tous les fichiers|*.*")



    End Sub

    ''' <summary>
    ''' Writes every column of the table, in table order, separated by semicolons. The first line
    ''' holds the column names. Unlike the other exports, this handler does not clear TextBox2 or
    ''' convert decimal commas.
    ''' </summary>
    Private Sub btnSauverCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSauverCSV.Click
        Dim contenu As String = String.Empty
        Dim j, i As Integer

        If frmTable.dgGrid2.CurrentRowIndex = -1 Then
            MessageBox.Show("Attention le tableau est vide !", "Pocket eRelevé")
            Exit Sub
        End If

        'écriture des en-têtes 
        For j = 0 To frmTable.mdatasource.Columns.Count - 1

            ' The header line keeps the semicolon after its last column name.
            contenu += frmTable.mdatasource.Columns.Item(j).ColumnName & ";"

        Next

        contenu += ControlChars.NewLine

        'écriture des données 
        For i = 0 To frmTable.mdatasource.Rows.Count - 1

            For j = 0 To frmTable.mdatasource.Columns.Count - 1

                contenu &= frmTable.mdatasource.Rows(i)(j) & ";"

            Next

            ' Each data row drops its final semicolon. For example, "a;b;c;" becomes "a;b;c".
            contenu = contenu.Remove(contenu.Length - 1, 1)
            contenu &= ControlChars.NewLine

        Next

        Save("", contenu, "Fichiers CSV(csv)|*.csv|Tous les fichiers|*.*")


    End Sub

    ''' <summary>
    ''' Lets the user pick a KML file and opens it with whatever application the device shell
    ''' associates with that file, through Tools.ShellExecute. Cancelling the dialog opens nothing.
    ''' </summary>
    Private Sub btnAffichGM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strFichier As String
        Dim dlgOuvrir As New OpenFileDialog
        dlgOuvrir.Filter = "Fichier KML(kml)|*.kml|Tous les fichiers|*.*"
        If (dlgOuvrir.ShowDialog = DialogResult.OK) Then
            strFichier = dlgOuvrir.FileName
            Tools.ShellExecute(strFichier)
        End If

        dlgOuvrir.Dispose()

    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        ' Hiding the form instead of closing it keeps its instance alive, so it can be shown
        ' again.
        Me.Hide()
        frmTable.Show()

    End Sub

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click

        Me.Hide()
        ' The table form stays hidden, not closed, when the user goes straight back to the main
        ' menu.
        FormMain.Show()

    End Sub
End Class
End Namespace
