' Shared helpers for list controls, semicolon-separated text files, GPX track output, GPS
' precision display and the day-stamped save files of the entry workflow. The text format is one
' header line of field names joined by ";" and then one record per line, so LoadFile and
' CreateDataTable read back what SaveListView and SaveDataTable write. Save and LoadFile choose a
' branch by the exact runtime type name of the control or object they get. Most functions rethrow
' any error as a plain Exception carrying only its message, while SaveListView, Export and the
' SaveTrack/SaveObservation/SaveGeoImg/SaveProtocole subs report errors in a message box.
' Directory arguments are joined directly to file names, so they must already end with a path
' separator.
Imports System.IO
Imports System.Xml
Namespace DeviceApplication1
Module Fonctions

    'Déclaration
    Public ClSIP As ClassInputPannel

#Region "Listes"
    ''' <summary>
    ''' Replaces the items of ctlLstBxToLoad with those of ctlLstBxData in the same order, then
    ''' shows strMessage if it is not empty; returns True on success.
    ''' </summary>
    Public Function FctMAJListBox(ByVal strMessage As String, ByVal ctlLstBxData As ListBox, ByVal ctlLstBxToLoad As ListBox) As Boolean

        Try
            ' The target is cleared before reading the source, so passing the same ListBox as both
            ' arguments leaves it empty.
            ctlLstBxToLoad.Items.Clear()
            For i As Integer = 0 To ctlLstBxData.Items.Count - 1
                ctlLstBxToLoad.Items.Add((ctlLstBxData.Items(i)))
            Next

            If Not strMessage = "" Then
                MsgBox(strMessage, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End If

            Return True

        Catch vEx As Exception
            ' The new Exception keeps only the message, so callers cannot catch by the original
            ' exception type and lose its stack trace.
            Throw New Exception(vEx.Message)
        End Try
    End Function
    ''' <summary>
    ''' Sorts the items of a ListBox into case-insensitive ascending order in place. Items are
    ''' copied out as strings, the list is cleared, the array is ordered largest first and then
    ''' re-added from the end.
    ''' </summary>
    Public Function ArrangeList_old(ByVal Liste As ListBox) As Boolean
        Try

            ' For an empty list Count - 1 is -1, which gives zero-length arrays, so every loop
            ' below is skipped and the list stays empty.
            Dim oArrayData(Liste.Items.Count - 1) As String
            Dim oArrayTri(Liste.Items.Count - 1) As String

            Dim strTemp As String
            Dim intVal As Integer
            Dim indice As Integer


            For indice = 0 To Liste.Items.Count - 1
                oArrayData(indice) = Liste.Items.Item(indice)
                oArrayTri(indice) = ""
            Next

            Liste.Items.Clear()

            ' Each pass moves the largest remaining value into position indice. Example with b, A,
            ' c: pass 0 swaps b and c giving c, A, b; pass 1 swaps A and b giving c, b, A.
            For indice = LBound(oArrayData) To UBound(oArrayData)
                For intVal = LBound(oArrayData) To UBound(oArrayData)
                    If intVal >= indice Then
                        ' vbTextCompare ignores case, and StrComp returns -1 when the first string
                        ' sorts before the second, which triggers the swap.
                        If StrComp(oArrayData(indice).ToString, oArrayData(intVal).ToString, vbTextCompare) = -1 Then
                            strTemp = oArrayData(indice).ToString
                            oArrayData(indice) = oArrayData(intVal)
                            oArrayData(intVal) = strTemp
                        End If
                    End If
                Next
            Next

            ' Reading the descending array backwards adds the items in ascending order, so c, b, A
            ' becomes A, b, c.
            For indice = UBound(oArrayData) To LBound(oArrayData) Step -1
                Liste.Items.Add(oArrayData(indice))
            Next

            Return True

        Catch vEx As Exception
            Throw New Exception(vEx.Message)
        End Try
    End Function

    ''' <summary>
    ''' Sorts the ListView rows on column intColNumber, in the direction held by that column's
    ''' ColHeader.ascending flag.
    ''' </summary>
    Public Function ArrangeListView(ByVal lvListe As ListView, ByVal intColNumber As Integer) As Boolean

        Try
            'Déclaration des vars
            Dim ColHead As ColHeader
            Dim i As Integer
            Dim intCount As Integer

            'Init des var
            ColHead = DirectCast(lvListe.Columns(intColNumber), ColHeader)
            intCount = lvListe.Items.Count
            'Tri de la liste
            Dim arrayList As New ArrayList()
            For i = 0 To intCount - 1
                ' Each row is wrapped together with the column index so the comparer knows which
                ' subitem to compare.
                arrayList.Add(New SortWrapper(lvListe.Items(i), intColNumber))
            Next

            ' The column must be a ColHeader, which holds for columns made by
            ' CreateHeadersToListView; the DirectCast above fails on any other header type.
            arrayList.Sort(0, arrayList.Count, New SortWrapper.SortComparer(ColHead.ascending))
            ' The wrappers still hold the row objects, so clearing the list does not lose them and
            ' they are re-added in sorted order.
            lvListe.Items.Clear()

            For i = 0 To intCount - 1
                lvListe.Items.Add(DirectCast(arrayList(i), SortWrapper).sortItem)
            Next

            Return True

        Catch vEx As Exception
            Throw New Exception(vEx.Message)
        End Try
    End Function

#End Region

#Region "Fichiers"

#Region "Load"

    ''' <summary>
    ''' Loads a text file into a TextBox, ListBox, ListView or ComboBox and returns the loop count.
    ''' For a ListView the first line becomes the columns; for a ComboBox the first line is skipped.
    ''' </summary>
    Public Function LoadFile(ByVal strFichier As String, ByVal ctlDataSource As Control) As Integer

        Dim line As String = ""

        Try
            Dim i As Integer
            Using sr As New StreamReader(strFichier)
                ' The comparison is on the full type name, so a class derived from one of these
                ' controls matches no branch, and the file is read without filling anything.
                If ctlDataSource.GetType().ToString = "System.Windows.Forms.TextBox" Then
                    ctlDataSource.Text = ""
                ElseIf ctlDataSource.GetType().ToString = "System.Windows.Forms.ListBox" Then
                    DirectCast(ctlDataSource, ListBox).Items.Clear()
                ElseIf ctlDataSource.GetType().ToString = "System.Windows.Forms.ListView" Then
                    ' ListView.Clear removes the columns as well as the items, which is why the
                    ' header line must be read again into new columns.
                    DirectCast(ctlDataSource, ListView).Clear()
                ElseIf ctlDataSource.GetType().ToString = "System.Windows.Forms.ComboBox" Then
                    DirectCast(ctlDataSource, ComboBox).Items.Clear()
                End If

                i = 0
                Do
                    ' ReadLine returns Nothing at end of file, which is handled by the check below
                    ' and also ends the loop.
                    line = sr.ReadLine()
                    If line IsNot Nothing Then
                        If ctlDataSource.GetType.ToString = "System.Windows.Forms.TextBox" Then
                            ' Lines are appended to the text, separated by CRLF.
                            If i > 0 Then ctlDataSource.Text = ctlDataSource.Text & ControlChars.CrLf
                            ctlDataSource.Text = ctlDataSource.Text & line.ToString()
                        ElseIf ctlDataSource.GetType.ToString = "System.Windows.Forms.ListBox" Then
                            DirectCast(ctlDataSource, ListBox).Items.Add(line.ToString())
                        ElseIf ctlDataSource.GetType.ToString = "System.Windows.Forms.ListView" Then
                            If i = 0 Then
                                ' Only the line with index 0 builds headers; all later lines
                                ' become rows.
                                CreateHeadersToListView(line, CType(ctlDataSource, ListView))
                            Else
                                PutDataIntoListView(line, CType(ctlDataSource, ListView))
                            End If
                        ElseIf ctlDataSource.GetType.ToString = "System.Windows.Forms.ComboBox" Then
                            If i > 0 Then
                                Dim ligne() As String = Split(line, ";")
                                DirectCast(ctlDataSource, ComboBox).Items.Add(ligne(UBound(ligne)))
                            End If
                        End If
                    End If

                    i += 1
                Loop Until line Is Nothing

                sr.Close()
            End Using

            ' i is also incremented after the final Nothing read, so a 3-line file returns 4 and
            ' an empty file returns 1.
            Return i


        Catch vEx As Exception
            Throw New Exception(vEx.Message)
        End Try

    End Function

    ''' <summary>
    ''' Adds one ColHeader per ";" field of strData: the first field gets width 0 and centre
    ''' alignment, every other field gets width -2 and left alignment.
    ''' </summary>
    Public Function CreateHeadersToListView(ByVal strData As String, ByVal ctlDataSource As ListView) As Boolean

        Try
            Dim ligne() As String = Split(strData, ";")
            Dim j As Integer
            For j = 0 To UBound(ligne)
                If j = 0 Then
                    ctlDataSource.Columns.Add(New ColHeader(ligne(j), 0, HorizontalAlignment.Center, False))
                Else
                    ctlDataSource.Columns.Add(New ColHeader(ligne(j), -2, HorizontalAlignment.Left, True))
                End If
            Next

            Return True
        Catch vEx As Exception
            Throw New Exception(vEx.Message)
        End Try
    End Function

    Public Function PutDataIntoListView(ByVal strData As String, ByVal ctlDataSource As ListView) As Boolean

        Try
            ' Split keeps empty fields, so a;;c still produces three subitems and keeps them in
            ' line with the headers.
            Dim ligne() As String = Split(strData, ";")
            ctlDataSource.View = System.Windows.Forms.View.Details
            ' The first field becomes the item text and the rest become subitems, matching the
            ' order of the columns made from the header line.
            Dim item As New System.Windows.Forms.ListViewItem(ligne)
            ctlDataSource.Items.Add(item)

            Return True
        Catch vEx As Exception
            Throw New Exception(vEx.Message)
        End Try

    End Function

    ''' <summary>
    ''' Builds the same ListView columns as CreateHeadersToListView; it takes a ListView, not a
    ''' DataTable.
    ''' </summary>
    Public Function CreateHeadersToDataTable(ByVal strData As String, ByVal ctlDataSource As ListView) As Boolean

        Try
            Dim ligne() As String = Split(strData, ";")
            Dim j As Integer
            For j = 0 To UBound(ligne)
                If j = 0 Then
                    ctlDataSource.Columns.Add(New ColHeader(ligne(j), 0, HorizontalAlignment.Center, False))
                Else
                    ctlDataSource.Columns.Add(New ColHeader(ligne(j), -2, HorizontalAlignment.Left, True))
                End If
            Next

            Return True
        Catch vEx As Exception
            Throw New Exception(vEx.Message)
        End Try
    End Function

#End Region
#Region "DataTables"
    ''' <summary>
    ''' Fills dt from a semicolon-separated file: the first line gives the column names and each
    ''' later line one row, matched to columns by position. The table is emptied before the file is
    ''' opened, so a missing file leaves it empty.
    ''' </summary>
    Public Function CreateDataTable(ByVal strFichier As String, ByVal dt As DataTable)
        dt.Columns.Clear()
        dt.Rows.Clear()
        Dim line As String = ""
        Try
            Using sr As New IO.StreamReader(strFichier)
                Dim i As Integer = 0
                Do
                    line = sr.ReadLine()
                    If line IsNot Nothing Then
                        If i = 0 Then
                            Dim strTemp() As String = Split(line, ";")
                            For Each itm In strTemp
                                ' Column names come straight from the header fields, so a repeated
                                ' name makes DataTable.Columns.Add throw and the load stops.
                                dt.Columns.Add(itm)
                            Next
                        Else

                            Dim newRow As DataRow = dt.NewRow
                            Dim strTemp() As String = Split(line, ";")
                            Dim j As Integer = 0
                            For Each itm In strTemp
                                ' A line with more fields than columns throws on the extra index;
                                ' a line with fewer fields leaves the remaining columns as DBNull.
                                newRow(j) = itm
                                j += 1
                            Next
                            dt.Rows.Add(newRow)

                        End If
                    End If
                    i += 1
                Loop Until line Is Nothing

                sr.Close()
                ' The same table passed in is returned after being filled in place.
                Return dt
            End Using

        Catch vEx As Exception
            Throw New Exception(vEx.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes dt in the format CreateDataTable reads: the column names joined by ";" and then one
    ''' line per row.
    ''' </summary>
    Public Function SaveDataTable(ByVal strFichier As String, ByVal dt As DataTable) As Boolean
        Try
            Dim objWriter As New System.IO.StreamWriter(strFichier)


            Dim ligne As String = ""
            Dim i As Integer
            Dim j As Integer

            Try
                '=========================================================
                ' Empaquetage information colonne
                '=========================================================

                For i = 0 To dt.Columns.Count - 1
                    ligne = ligne & ";" & dt.Columns.Item(i).ToString
                Next i


                ' Each name was added with a leading ";", so dropping the first character turns
                ' ;a;b into a;b.
                ligne = Microsoft.VisualBasic.Right(ligne, ligne.Length - 1)
                objWriter.WriteLine(ligne)

                '=========================================================
                ' Empaquetage information ligne
                '=========================================================

                Dim LineDt As DataRow
                LineDt = dt.NewRow

                ' Select with no filter returns the table's current rows; values are written with
                ' ToString, so DBNull becomes an empty field.
                For Each LineDt In dt.Select
                    ligne = ""
                    With LineDt
                        For j = 0 To .ItemArray.Length - 1
                            ligne = ligne & ";" & .Item(j).ToString
                        Next j
                    End With

                    ligne = Microsoft.VisualBasic.Right(ligne, ligne.Length - 1)
                    objWriter.WriteLine(ligne)
                Next

                objWriter.Close()

            Catch ex As Exception
                ' Errors while writing only close the file and are not rethrown, so the function
                ' still returns True.
                objWriter.Close()
            End Try

            Return True

        Catch vEx As Exception
            Throw New Exception(vEx.Message)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Dispatches to the matching Save function by the exact runtime type name; any other type
    ''' writes nothing. No Return is reached, so the result is the Boolean default False.
    ''' </summary>
    Public Function Save(ByVal strFichier As String, ByVal objDataSource) As Boolean

        ' objDataSource is late-bound Object; a Nothing argument throws on GetType and is not
        ' caught here.
        If objDataSource.GetType().ToString = "System.String" Then
            SaveString(strFichier, CStr(objDataSource))
        ElseIf objDataSource.GetType.ToString = "System.Windows.Forms.TextBox" Then
            SaveString(strFichier, DirectCast(objDataSource, TextBox).Text)
        ElseIf objDataSource.GetType.ToString = "System.Windows.Forms.ListBox" Then
            SaveListBox(strFichier, CType(objDataSource, ListBox))
        ElseIf objDataSource.GetType.ToString = "System.Windows.Forms.ListView" Then
            SaveListView(strFichier, CType(objDataSource, ListView))
        ElseIf objDataSource.GetType.ToString = "System.Data.DataTable" Then
            SaveDataTable(strFichier, CType(objDataSource, DataTable))
        End If



    End Function

    ''' <summary>
    ''' Writes the string to the file exactly as given, creating or overwriting it, and rethrows any
    ''' error after closing the writer.
    ''' </summary>
    Public Function SaveString(ByVal strFichier As String, ByVal strDataSource As String) As Boolean
        Try

            Dim objWriter As New System.IO.StreamWriter(strFichier)

            Try

                objWriter.Write(strDataSource)
                objWriter.Close()

                Return True

            Catch ex As Exception
                objWriter.Close()
                Throw New Exception(ex.Message)
            End Try

        Catch vEx As Exception
            Throw New Exception(vEx.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes each ListBox item on its own line.
    ''' </summary>
    Public Function SaveListBox(ByVal strFichier As String, ByVal ctlDataSource As ListBox) As Boolean

        Dim i As Integer

        Try

            Dim objWriter As New System.IO.StreamWriter(strFichier)

            Try

                If ctlDataSource.Items.Count <> 0 Then
                    For i = 0 To ctlDataSource.Items.Count - 1
                        ' CRLF follows every item including the last, so reading back with
                        ' LoadFile gives the same number of items.
                        objWriter.Write(ctlDataSource.Items.Item(i) & ControlChars.CrLf)
                    Next
                End If

                objWriter.Close()

                Return True

            Catch vEx As Exception
                objWriter.Close()
                Throw New Exception(vEx.Message)
            End Try

        Catch vEx As Exception
            Throw New Exception(vEx.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes the ListView in the format LoadFile reads: the column header texts joined by ";" and
    ''' then one line per row.
    ''' </summary>
    Public Function SaveListView(ByVal strFichier As String, ByVal ctlDataSource As ListView) As Boolean

        Dim ColHead As ColHeader
        Dim objWriter As System.IO.StreamWriter
        Dim ListItem As System.Windows.Forms.ListViewItem
        Dim subItem As System.Windows.Forms.ListViewItem.ListViewSubItem
        Dim strData As String = ""
        Dim ligne As String = ""

        Try

            ' The file is opened, and therefore emptied, even when the list has no rows; in that
            ' case no header line is written.
            objWriter = New System.IO.StreamWriter(strFichier)
            ' Init du fichier
            If ctlDataSource.Items.Count <> 0 Then
                Try

                    '=========================================================
                    ' Empaquetage information colonne
                    '=========================================================
                    For Each ColHead In ctlDataSource.Columns
                        strData = strData & ";" & ColHead.Text
                    Next

                    ' Replace with start 1 and count 1 removes only the leading ";" added by the
                    ' loop, leaving the separators between fields.
                    strData = Replace(strData, ";", "", 1, 1)
                    objWriter.Write(strData & ControlChars.CrLf)

                    '=========================================================
                    ' Empaquetage information ligne
                    '=========================================================
                    For Each ListItem In ctlDataSource.Items
                        ligne = ""
                        ' SubItems starts with the item's own text, so each line holds the first
                        ' column followed by the others.
                        For Each subItem In ListItem.SubItems
                            ligne = ligne & ";" & subItem.Text
                        Next
                        ligne = Replace(ligne, ";", "", 1, 1)
                        objWriter.Write(ligne & ControlChars.CrLf)

                    Next

                Catch ex As Exception
                    If Not objWriter Is Nothing Then
                        objWriter.Close()
                    End If
                    Throw New Exception(ex.Message)
                End Try
            End If

            'On ferme le fichier
            objWriter.Close()

            'On retourne vrai
            Return True

        Catch ex As Exception

            ' Failures are reported here and the function returns False, rather than rethrowing
            ' like the other Save functions.
            MsgBox("Problème : " & strFichier & ex.Message, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation)
            Return False

        End Try
    End Function
#End Region

#Region "Export"

    ''' <summary>
    ''' Saves strData to strFileName if one is given; otherwise asks for a file name with strFilter
    ''' and saves there. Returns True when a name was chosen, False if the dialog was cancelled or
    ''' an error was shown.
    ''' </summary>
    Public Function Export(ByVal strFileName As String, ByVal strData As String, ByVal strFilter As String) As Boolean

        Dim mySaveFileDialog As New SaveFileDialog()
        Dim blnSaveOrNot As Boolean
        Try

            If strFileName <> "" Then
                Return SaveString(strFileName, strData)
            Else
                mySaveFileDialog.Filter = strFilter
                If (mySaveFileDialog.ShowDialog() = DialogResult.OK) Then
                    blnSaveOrNot = True
                    ' The call goes through the branch with a file name; its own result is not
                    ' used, so True is returned even if that save reports an error.
                    Export(mySaveFileDialog.FileName, strData, strFilter)
                End If
                mySaveFileDialog.Dispose()
                Return blnSaveOrNot
            End If


        Catch ex As Exception
            MsgBox("Export non réussi:" & ex.Message, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Wraps already-formed track point XML in gpx, trk and trkseg elements. The input is inserted
    ''' verbatim, so it must be valid XML content for a trkseg.
    ''' </summary>
    Public Function TrackStringToGPX(ByVal strTrack As String) As String


        Dim strHeader As String = ""
        Dim strTrackMiddle As String = ""
        Dim strTrackFooter As String = ""

        If strTrack <> "" Then

            strHeader = "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""no"" ?>" & vbCrLf

            ' The gpx element has no namespace, which lets SaveTrack read these files back with
            ' the plain path /gpx/trk/trkseg.
            strHeader += "<gpx> " & vbCrLf
            strHeader += "<trk>" & vbCrLf
            strHeader += "<trkseg>" & vbCrLf

            strTrackMiddle += strTrack

            strTrackFooter = vbCrLf & "</trkseg>" & vbCrLf
            strTrackFooter += "</trk>" & vbCrLf
            strTrackFooter += "</gpx>"

        End If

        ' For an empty track all three parts stay empty and the result is an empty string.
        Return strHeader & strTrackMiddle & strTrackFooter

    End Function

#End Region

#Region "Display"
    ''' <summary>
    ''' Sizes the precision bar to intCadreWidth - DOP x (intCadreWidth / 50) and colours it by DOP.
    ''' Example: a width of 200 and a DOP of 5 give 200 - 5 x 4 = 180. An empty DOP counts as 50,
    ''' which empties the bar; non-numeric text throws on CInt.
    ''' </summary>
    Public Function CalculatePrecision(ByVal txtDop As String, ByVal intCadreWidth As Integer, ByVal ctlPrecision As Label, Optional ByVal ctlTxtValPrecision As Label = Nothing) As Boolean

        If txtDop = "" Then txtDop = "50"
        If (intCadreWidth) - (CInt(txtDop) * (intCadreWidth / 50)) > 0 Then
            ctlPrecision.Width = CInt((intCadreWidth) - (CInt(txtDop) * (intCadreWidth / 50)))
        Else
            ' A DOP of 50 or more would give zero or less, so the width is held at 1.
            ctlPrecision.Width = 1
        End If
        ctlPrecision.BackColor = GetPrecisionColor(CInt(txtDop))

        If Not IsNothing(ctlTxtValPrecision) Then ctlTxtValPrecision.Text = GetPrecisionText(CInt(txtDop))

        Return True
    End Function
    ''' <summary>
    ''' Maps DOP to a colour: up to 1 Blue, up to 2 Green, up to 5 GreenYellow, up to 10 Yellow, up
    ''' to 20 Orange, above that Red; a DOP of 7 gives Yellow.
    ''' </summary>
    Public Function GetPrecisionColor(ByVal intdop As Integer) As Color

        If intdop <= 1 Then
            Return Color.Blue
        ElseIf intdop <= 2 Then
            Return Color.Green
        ElseIf intdop <= 5 Then
            Return Color.GreenYellow
        ElseIf intdop <= 10 Then
            Return Color.Yellow
        ElseIf intdop <= 20 Then
            Return Color.Orange
        Else
            Return Color.Red
        End If
    End Function

    ''' <summary>
    ''' Uses the same thresholds as GetPrecisionColor, so a DOP of 7 gives Moderate; change both
    ''' together to keep text and colour in step.
    ''' </summary>
    Public Function GetPrecisionText(ByVal intdop As Integer) As String
        If intdop <= 1 Then
            Return "Ideal"
        ElseIf intdop <= 2 Then
            Return "Excellent"
        ElseIf intdop <= 5 Then
            Return "Good"
        ElseIf intdop <= 10 Then
            Return "Moderate"
        ElseIf intdop <= 20 Then
            Return "Fair"
        Else
            Return "Poor"
        End If
    End Function
#End Region

    ''' <summary>
    ''' Sets the GPS light on the status control of each of the eight entry forms listed; a new form
    ''' with this control must be added here and in ChangeCtlLightTrackStatus.
    ''' </summary>
    Public Sub ChangeCtlLightGpsStatus(ByVal gpsStatus As CtlLightGPSTrack.GpsLightStatus)
        My.Forms.frmEntryChoixSite.CtlLightGPSTrack.GpsStatus = gpsStatus
        My.Forms.frmEntryChoixTaxon.CtlLightGPSTrack.GpsStatus = gpsStatus
        My.Forms.frmEntryChoixTypeObs.CtlLightGPSTrack.GpsStatus = gpsStatus
        My.Forms.frmEntryGPS.CtlLightGPSTrack.GpsStatus = gpsStatus
        My.Forms.frmEntryWptDescription.CtlLightGPSTrack.GpsStatus = gpsStatus
        My.Forms.frmEntryFin.CtlLightGPSTrack.GpsStatus = gpsStatus
        My.Forms.frmEntryProtocol.CtlLightGPSTrack.GpsStatus = gpsStatus
        My.Forms.frmEntryPhotoGeoref.CtlLightGPSTrack.GpsStatus = gpsStatus
    End Sub

    Public Sub ChangeCtlLightTrackStatus(ByVal trackStatus As CtlLightGPSTrack.TrackLightStatus)
        My.Forms.frmEntryChoixSite.CtlLightGPSTrack.TrackStatus = trackStatus
        My.Forms.frmEntryChoixTaxon.CtlLightGPSTrack.TrackStatus = trackStatus
        My.Forms.frmEntryChoixTypeObs.CtlLightGPSTrack.TrackStatus = trackStatus
        My.Forms.frmEntryGPS.CtlLightGPSTrack.TrackStatus = trackStatus
        My.Forms.frmEntryWptDescription.CtlLightGPSTrack.TrackStatus = trackStatus
        My.Forms.frmEntryFin.CtlLightGPSTrack.TrackStatus = trackStatus
        My.Forms.frmEntryProtocol.CtlLightGPSTrack.TrackStatus = trackStatus
        My.Forms.frmEntryPhotoGeoref.CtlLightGPSTrack.TrackStatus = trackStatus
    End Sub

    ''' <summary>
    ''' Returns Nothing for an empty string or when the conversion fails; otherwise converts the
    ''' result of ClsFunctions.ChangeDecimalSeparator to Integer.
    ''' </summary>
    Public Function GetCastStringToNullableInteger(ByVal sval As String) As Integer?
        Dim nullInt As Integer?
        Try
            If sval = "" Then
                Return nullInt
            End If

            Return CType(ClsFunctions.ChangeDecimalSeparator(sval, ".", SeparateurDecimal), Integer)
        Catch ex As Exception
            Return nullInt
        End Try
    End Function


    ''' <summary>
    ''' Saves the observer table to ListeObservateurs.txt and the two selected observers to
    ''' DefaultObservateurs.txt in strDirectoryName. SaveDataTable does not rethrow write errors, so
    ''' the first Try only sees errors from opening the file.
    ''' </summary>
    Public Sub SaveObservateur(ByVal strDirectoryName As String)
        Try
            SaveDataTable(strDirectoryName & "ListeObservateurs.txt", My.Forms.frmParamObservateur.dtObs)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

        Try
            ' Each line is id;name followed by CRLF, so id 3 with the name X gives 3;X on the
            ' first line.
            Dim strLineObs As String = My.Forms.frmParamObservateur.intIdObs1.ToString & ";" & My.Forms.frmParamObservateur.CmbObs1.Text & Chr(13) & Chr(10)
            strLineObs = strLineObs & My.Forms.frmParamObservateur.intIdObs2.ToString & ";" & My.Forms.frmParamObservateur.CmbObs2.Text & Chr(13) & Chr(10)

            Save(strDirectoryName & "DefaultObservateurs.txt", strLineObs)

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a GPX file from the points already in today's TrackGPS_yyMMdd.gpx in strDirectoryName
    ''' plus the points in frmUtilityTracks.lb_Track. onClose only decides whether the confirmation
    ''' message is shown.
    ''' </summary>
    Public Sub SaveTrack(ByVal strFilePathName As String, ByVal strDirectoryName As String, ByVal onClose As Boolean)
        ' The yyMMdd stamp is taken once at the start, so every file name in this call uses the
        ' same day.
        Dim strDataEnreg As String = Now.ToString("yyMMdd")
        Try
            Dim ligne As String = ""

            If System.IO.File.Exists(strDirectoryName & "TrackGPS_" & strDataEnreg & ".gpx") Then
                Try
                    Dim x As New XmlDocument
                    x.Load(strDirectoryName & "TrackGPS_" & strDataEnreg & ".gpx")
                    ' The points of every trkseg are collected, so a file with several segments is
                    ' merged into a single segment on save.
                    Dim listElements As XmlNodeList = x.SelectNodes("/gpx/trk/trkseg")
                    For Each objnode As XmlNode In listElements
                        ' Points already in today's file are kept. If the file cannot be read the
                        ' error is reported and nothing is written.
                        ligne = ligne & objnode.InnerXml
                    Next
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End If

            ' The current track text is appended after the saved points, keeping them in time
            ' order.
            If Not My.Forms.frmUtilityTracks.lb_Track.Text = "" Then
                ligne = ligne & CType(My.Forms.frmUtilityTracks.lb_Track, Control).Text
            End If
            If Not ligne = "" Then
                ' Reading uses strDirectoryName with today's name but writing uses
                ' strFilePathName, so saved points carry over only when both name the same file.
                Save(strFilePathName, TrackStringToGPX(ligne))
                If onClose Then
                    MsgBox("Track saved. File : " & strFilePathName, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, "Pocket eRelevé")
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try
    End Sub

    ''' <summary>
    ''' When at least one station exists, writes the observation list as XML to
    ''' RecupObservation-du_yyMMdd.nsml in strDirectoryName and confirms with a message.
    ''' </summary>
    Public Sub SaveObservation(ByVal strDirectoryName As String, ByRef oListObs As ClsListObservations)
        Dim strDataEnreg As String = Now.ToString("yyMMdd")

        If oListObs.lstStations.Count > 0 Then

            If System.IO.File.Exists(strDirectoryName & "RecupObservation-du_" & strDataEnreg & ".nsml") Then
                ' The old file is deleted before the XML is built, so if the export or write
                ' fails, today's earlier file is not kept.
                System.IO.File.Delete(strDirectoryName & "RecupObservation-du_" & strDataEnreg & ".nsml")
            End If

            Try
                SaveString(strDirectoryName & "RecupObservation-du_" & strDataEnreg & ".nsml", oListObs.ExportListObsTOXML)
                MsgBox("Observations saved. File : " & strDirectoryName & "RecupObservation-du_" & strDataEnreg & ".nsml", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, "Pocket eRelevé")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as SaveObservation for the picture list: when it holds an image, writes its XML
    ''' to Geo_Picture-du_yyMMdd.xml, replacing any file from the same day.
    ''' </summary>
    Public Sub SaveGeoImg(ByVal strDirectoryName As String, ByRef oListImg As ClsListImageProperties)
        Dim strDataEnreg As String = Now.ToString("yyMMdd")
        If oListImg.lstImg.Count > 0 Then
            If System.IO.File.Exists(strDirectoryName & "Geo_Picture-du_" & strDataEnreg & ".xml") Then
                System.IO.File.Delete(strDirectoryName & "Geo_Picture-du_" & strDataEnreg & ".xml")
            End If

            Try
                SaveString(strDirectoryName & "Geo_Picture-du_" & strDataEnreg & ".xml", oListImg.ExportListObsTOXML)
                MsgBox("Picture metatdata saved. File : " & strDirectoryName & "Geo_Picture-du_" & strDataEnreg & ".xml", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, "Pocket eRelevé")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the protocol XML to Protocole.XML in strDirectoryName, replacing any earlier file; no
    ''' date is in the name and no confirmation is shown.
    ''' </summary>
    Public Sub SaveProtocole(ByVal strDirectoryName As String, ByRef oProtocole As ClsProtocole)

        ' The check is against the text Null, so a protocol whose name is that string is not
        ' saved.
        If Not oProtocole.strProtName = "Null" Then

            If System.IO.File.Exists(strDirectoryName & "Protocole.XML") Then
                System.IO.File.Delete(strDirectoryName & "Protocole.XML")
            End If
            Try
                Dim strProtocoleXML As String = oProtocole.ExportProtocoleToXML
                SaveString(strDirectoryName & "Protocole.XML", strProtocoleXML)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try
        End If

    End Sub

End Module
End Namespace
