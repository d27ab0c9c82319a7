' Shared helpers for the entry forms. They fill and sort list controls, and move ';'-separated
' text files into and out of TextBox, ListBox, ComboBox, ListView and DataTable. They also wrap
' track XML in GPX, turn a DOP value into a bar width, color and label, and write and reload the
' day's backup files. For ListView and DataTable the first line of a file names the columns, so
' each Create/Load routine reads back what the matching Save routine writes. Backup file names
' carry a yyMMdd stamp taken from Now: SaveDataInBackupFiles writes a SummaryObs index that pairs
' each protocol key with its RecupObs file, and loadDataFromBackupFiles reads that index through
' LoadObsData to rebuild the Hashtable of observation lists. The previous property holds a form
' name that RetourSaisie uses to show that form again.
Imports System.Collections.Generic
Imports System.Text
Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Media
Namespace Pocket_eRreleve
Module Fonctions

#Region "ATTRIBUTS module"
    ' Pour variabliser le clavier 
    Public ClSIP As ClassInputPannel
#End Region
#Region "PROPRITES Attributs"
    ''' <summary>
    ''' Name of the form to go back to. RetourSaisie compares it against a fixed list of form names,
    ''' so the value must be spelled exactly like one of its Case labels.
    ''' </summary>
    Dim m_previous As String
    Public Property previous() As String
    Get
        Return m_previous
    End Get
    Set(ByVal value As String)
        m_previous = value
    End Set
    End Property
#End Region

#Region "Fonctions permettant d'utiliser les objets Windows Forms"

    ''' <summary>
    ''' MAJ de la listbox identifiée par ctlLstBxToLoad par celle identifiée par ctlLstBxData
    ''' </summary>
    ''' <param name="strMessage">Message à afficher</param>
    ''' <param name="ctlLstBxData">Listbox modèle</param>
    ''' <param name="ctlLstBxToLoad">Listbox à modifier</param>
    ''' <returns></returns>
    ''' <remarks></remarks>

    Public Function FctMAJListBox(ByVal strMessage As String, ByVal ctlLstBxData As ListBox, ByVal ctlLstBxToLoad As ListBox) As Boolean
        ' Replaces the target's items with the source's items in index order, then shows
        ' strMessage only when it is not empty, so an empty string means a silent update. Because
        ' Clear runs first, passing the same ListBox as both source and target leaves it empty.
        ' Any failure reaches the caller as a plain Exception that carries only the original
        ' message.
        Try
            ctlLstBxToLoad.Items.Clear()
            For i = 0 To ctlLstBxData.Items.Count - 1
                ctlLstBxToLoad.Items.Add(ctlLstBxData.Items.Item(i))
            Next

            If strMessage <> "" Then
                MsgBox(strMessage, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pocket eRelevé")
            End If
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Sorts a ListBox alphabetically, ignoring case (CompareMethod.Text). It copies the items into
    ''' a string array, clears the box and adds them back. Items are converted to String on the
    ''' copy, so the box ends up holding strings only.
    ''' </summary>
    Public Function ArrangeList_old(ByVal Liste As ListBox) As Boolean

        Try
            Dim arr(0 To Liste.Items.Count - 1) As String
            Dim ord(0 To Liste.Items.Count - 1) As String
            Dim temp As String
            Dim i As Integer
            Dim j As Integer
            For i = 0 To Liste.Items.Count - 1
                arr(i) = Liste.Items(i)
                ord(i) = ""
            Next
            Liste.Items.Clear()
            'Tri à bulle 
            For i = LBound(arr) To UBound(arr)
                ' For each i, any later element that compares greater is swapped into position i,
                ' so after pass i, arr(i) holds the largest of arr(i..end) and the array ends in
                ' descending order. Example: {"b","C","a"} becomes {"C","b","a"}, because "b" vs
                ' "C" swaps and nothing else does.
                For j = LBound(arr) To UBound(arr)
                    If j >= i Then
                        If StrComp(arr(i).ToString, arr(j).ToString, CompareMethod.Text) = -1 Then
                            temp = arr(i).ToString
                            arr(i) = arr(j)
                            arr(j) = temp
                        End If
                    End If
                Next
            Next

            ' Adding from the last index back to the first turns the descending array into
            ' ascending order in the box, giving "a","b","C" for the example above.
            For i = UBound(arr) To LBound(arr) Step -1
                Liste.Items.Add(arr(i))
            Next
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Reorders a ListView's rows by the column at intColNumber, with the direction taken from that
    ''' column's ColHeader.ascending flag. Each row is wrapped, together with the column index, in a
    ''' SortWrapper. The wrappers are sorted with a SortWrapper.SortComparer, then the rows are
    ''' cleared and added back in sorted order. The column must be a ColHeader, such as those
    ''' CreateHeadersToListView adds; any other header type fails the assignment to ch.
    ''' </summary>
    Public Function ArrangeListView(ByVal lvListe As ListView, ByVal intColNumber As Integer) As Boolean

        Try
            Dim i As Integer
            Dim ch As ColHeader = lvListe.Columns(intColNumber)
            Dim itemCount As Integer = lvListe.Items.Count
            Dim sList As New ArrayList
            For i = 0 To itemCount - 1
                sList.Add(New SortWrapper(lvListe.Items(i), intColNumber))
            Next
            Dim comp As New SortWrapper.SortComparer(ch.ascending)
            sList.Sort(0, sList.Count, comp)
            lvListe.Items.Clear()
            For i = 0 To itemCount - 1
                lvListe.Items.Add(CType(sList(i), SortWrapper).sortItem)
            Next
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
#End Region

#Region "FONCTIONS IMPORT/EXPORT/GPX"

    ''' <summary>
    ''' Chargement du contenu d'un fichier vers la datasource, que cette dernière soit un TextBox, un ListBox ou une ComboBox (ajout à la listbox/combobox)
    ''' </summary>
    ''' <param name="strFichier">Path et nom de fichier</param>
    ''' <param name="ctlDataSource">Objet à remplir : un textbox, un listbox ou une combobox</param>
    ''' <returns>Integer nombre de lignes chargées ou renvoie -1 en cas d'erreur de chargement ou de fichier inexistant</returns>
    ''' <remarks></remarks>
    Public Function LoadFile(ByVal strFichier As String, _
                              ByVal ctlDataSource As Control) As Integer
        ' Reads strFichier as UTF-8, line by line, into a control chosen by its exact runtime type
        ' name. A control derived from TextBox, ListBox, ListView or ComboBox therefore matches
        ' none of the branches, is not cleared and receives nothing. A missing or unreadable file
        ' raises a plain Exception carrying the original message.
        Dim strContenu As String = ""
        Dim iIndexLine As Integer
        Try

            Using sReader As New StreamReader(strFichier, System.Text.Encoding.UTF8)
                If ctlDataSource.GetType.ToString = "System.Windows.Forms.TextBox" Then
                    ctlDataSource.text = ""
                ElseIf ctlDataSource.GetType.ToString = "System.Windows.Forms.ListBox" Then
                    CType(ctlDataSource, ListBox).Items.Clear()
                ElseIf ctlDataSource.GetType.ToString = "System.Windows.Forms.ListView" Then
                    ' ListView.Clear removes the columns as well as the items, which is needed
                    ' because the first line read below rebuilds the headers.
                    CType(ctlDataSource, ListView).Clear()
                ElseIf ctlDataSource.GetType.ToString = "System.Windows.Forms.ComboBox" Then
                    CType(ctlDataSource, ComboBox).Items.Clear()
                End If
                iIndexLine = 0
                Do
                    strContenu = sReader.ReadLine()
                    If Not strContenu Is Nothing Then
                        If ctlDataSource.GetType.ToString = "System.Windows.Forms.TextBox" Then
                            ' Each line is appended to the text, so a TextBox ends up holding
                            ' the whole file.
                            If iIndexLine > 0 Then ctlDataSource.Text = ctlDataSource.Text & vbCrLf
                            ctlDataSource.Text = ctlDataSource.Text & strContenu.ToString
                        ElseIf ctlDataSource.GetType.ToString = "System.Windows.Forms.ListBox" Then
                            CType(ctlDataSource, ListBox).Items.Add(strContenu.ToString)
                        ElseIf ctlDataSource.GetType.ToString = "System.Windows.Forms.ListView" Then
                            ' The first line names the columns, and each later line becomes one
                            ' ListViewItem.
                            If iIndexLine = 0 Then
                                CreateHeadersToListView(strContenu, ctlDataSource)
                            Else
                                PutDataIntoListView(strContenu, ctlDataSource)
                            End If
                        ElseIf ctlDataSource.GetType.ToString = "System.Windows.Forms.ComboBox" Then
                            ' The ComboBox skips the header line and takes only the last ';' field
                            ' of each row: "12;Dupont" adds "Dupont", and a line without ';' is
                            ' added whole.
                            If iIndexLine > 0 Then
                                Dim astr() As String = Split(strContenu, ";")
                                CType(ctlDataSource, ComboBox).Items.Add(astr(UBound(astr)))
                            End If
                        End If
                    End If
                    ' The counter also grows on the final read that returns Nothing, so the value
                    ' returned is the number of lines plus one: a 3-line file returns 4 and an
                    ' empty file returns 1.
                    iIndexLine = iIndexLine + 1
                Loop Until strContenu Is Nothing
                sReader.Close()
            End Using
            Return iIndexLine
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Création des entête pour un listview first coll width 0 and center, the other autosize and left
    ''' </summary>
    ''' <param name="strData"></param>
    ''' <param name="ctlDataSource"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateHeadersToListView(ByVal strData As String, _
                                            ByVal ctlDataSource As ListView) As Boolean
        ' Columns are appended, not replaced: LoadFile clears the ListView before calling this,
        ' and a second call would add a second set. Split always returns at least one field, so
        ' even an empty line yields the zero-width first column.
        Try
            Dim astrColumns() As String = Split(strData, ";")
            For ii As Integer = 0 To UBound(astrColumns)
                If ii = 0 Then
                    ctlDataSource.Columns.Add(New ColHeader(astrColumns(ii), 0, HorizontalAlignment.Center, False))
                Else
                    ctlDataSource.Columns.Add(New ColHeader(astrColumns(ii), -2, HorizontalAlignment.Left, True))
                End If
            Next
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Remplis un listview cote autre que le header 
    ''' </summary>
    ''' <param name="strData"></param>
    ''' <param name="ctlDataSource"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PutDataIntoListView(ByVal strData As String, ByVal ctlDataSource As ListView) As Boolean

        Try
            Dim astrColumns() As String = Split(strData, ";")
            Dim objListViewItem As ListViewItem
            ' Details view is needed for columns and subitems to show at all; it is set again for
            ' every row added.
            ctlDataSource.View = View.Details
            ' Ajout d'1 scenario avec ze données dans le tableau dont le séparateur est forcément ; 
            objListViewItem = New ListViewItem(astrColumns)
            ' A ListViewItem built from the field array takes the first field as its text and the
            ' rest as subitems, so fields line up with the header columns by position. Fields
            ' beyond the header count have no column to appear in.
            ctlDataSource.Items.Add(objListViewItem)

            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try


    End Function


    ''' <summary>
    ''' creer les header de colunes pour une datatable
    ''' </summary>
    ''' <param name="strData"></param>
    ''' <param name="ctlDataSource"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateHeadersToDataTable(ByVal strData As String, ByVal ctlDataSource As ListView) As Boolean
        ' This fills a ListView, not a DataTable. Its body matches CreateHeadersToListView line
        ' for line: a width-0 centered first column, then width -2 left-aligned ones.
        Try
            Dim astrColumns() As String = Split(strData, ";")
            For ii As Integer = 0 To UBound(astrColumns)
                If ii = 0 Then
                    ctlDataSource.Columns.Add(New ColHeader(astrColumns(ii), 0, HorizontalAlignment.Center, False))
                Else
                    ctlDataSource.Columns.Add(New ColHeader(astrColumns(ii), -2, HorizontalAlignment.Left, True))
                End If
            Next
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Loads a ';'-separated UTF-8 file into dt and returns that same table, typed as Object since
    ''' no return type is declared. Existing columns and rows are removed first. The first line
    ''' supplies the column names, and each later line becomes one row filled by position. A row
    ''' with more fields than columns fails on the index past the last column and aborts the load; a
    ''' row with fewer fields leaves its trailing columns DBNull. A repeated header name also fails,
    ''' since a DataTable refuses duplicate column names.
    ''' </summary>
    Public Function CreateDataTable(ByVal strFichier As String, ByVal dt As DataTable)
        dt.Columns.Clear()
        dt.Rows.Clear()
        Dim strContenu As String = ""
        Try
            Using sReader As New StreamReader(strFichier, System.Text.Encoding.UTF8)
                Dim iIndexLine As Integer = 0
                Do
                    strContenu = sReader.ReadLine()

                    If Not strContenu Is Nothing Then
                        If iIndexLine = 0 Then
                            Dim astrColumns = Split(strContenu, ";")
                            For Each strCol As String In astrColumns
                                dt.Columns.Add(strCol)
                            Next
                        Else
                            Dim dtR As DataRow
                            dtR = dt.NewRow
                            Dim astrRow = Split(strContenu, ";")
                            Dim Position As Integer = 0
                            For Each strCol In astrRow
                                dtR.Item(Position) = strCol
                                Position = Position + 1
                            Next
                            dt.Rows.Add(dtR)
                        End If
                    End If
                    iIndexLine = iIndexLine + 1
                Loop Until strContenu Is Nothing
                sReader.Close()
            End Using
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Writes dt in the layout CreateDataTable reads: a header line of column names joined with
    ''' ';', then one line per row of each value's ToString. For example, columns Id, Nom and a row
    ''' 3, Dupont give "Id;Nom" and "3;Dupont". Values must not hold ';' or line breaks, since
    ''' nothing quotes them and the reader splits on every ';'. The StreamWriter overwrites the file
    ''' using its default UTF-8 encoding.
    ''' </summary>
    Public Function SaveDataTable(ByVal strFichier As String, ByVal dt As DataTable) As Boolean
        Try
            Dim sw As New StreamWriter(strFichier)
            Try
                Dim strRow As String = ""
                For c As Integer = 0 To dt.Columns.Count - 1
                    strRow = strRow & ";" & dt.Columns(c).ToString
                Next
                ' Each field was prefixed with ';', so dropping the first character removes the
                ' leading separator.
                strRow = Right(strRow, strRow.Length - 1)
                sw.WriteLine(strRow)
                'Loop through each row
                Dim dr As DataRow = dt.NewRow
                ' Select with no filter returns the table's current rows.
                For Each dr In dt.Select

                    strRow = ""
                    For j As Integer = 0 To dr.ItemArray.Length - 1
                        strRow = strRow & ";" & dr.Item(j).ToString
                    Next
                    strRow = Right(strRow, strRow.Length - 1)
                    sw.WriteLine(strRow)
                Next
                sw.Close()
            Catch ex As Exception
                ' A failure while writing only closes the writer and is not rethrown, so True is
                ' still returned; only a failure creating the file reaches the caller.
                sw.Close()
            End Try
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Dispatches on the exact runtime type name. A String, or a TextBox's text, goes to SaveString
    ''' as UTF-8; a ListBox, ListView or DataTable goes to its own writer. Any other type, including
    ''' a subclass of those controls, writes nothing. With no Return statement the function yields
    ''' False in every case, so callers learn of failures only through exceptions or the writers'
    ''' own messages.
    ''' </summary>
    Public Function Save(ByVal strFichier As String, ByVal objDataSource As Object) As Boolean
        If objDataSource.GetType.ToString = "System.String" Then
            SaveString(strFichier, objDataSource)
        ElseIf objDataSource.GetType.ToString = "System.Windows.Forms.TextBox" Then
            SaveString(strFichier, CType(objDataSource, TextBox).Text)
        ElseIf objDataSource.GetType.ToString = "System.Windows.Forms.ListBox" Then
            SaveListBox(strFichier, objDataSource)
        ElseIf objDataSource.GetType.ToString = "System.Windows.Forms.ListView" Then
            SaveListView(strFichier, objDataSource)
        ElseIf objDataSource.GetType.ToString = "System.Data.DataTable" Then
            SaveDataTable(strFichier, objDataSource)
        End If
    End Function

    ''' <summary>
    ''' Overwrites strFichier (append is False) with the text as UTF-8. The writer is closed before
    ''' the error is rethrown, so the file is released on failure too. A failure opening the file
    ''' skips the inner block and goes straight to the outer catch.
    ''' </summary>
    Public Function SaveString(ByVal strFichier As String, ByVal strDataSource As String) As Boolean
        Try
            Dim sWriter As New StreamWriter(strFichier, False, System.Text.Encoding.UTF8)
            Try
                sWriter.Write(strDataSource)
                sWriter.Close()
                Return True
            Catch ex As Exception
                sWriter.Close()
                Throw New Exception(ex.Message)
            End Try

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes each item followed by CRLF, the one-item-per-line form LoadFile reads back into a
    ''' ListBox. An empty box still creates or truncates the file, leaving it empty.
    ''' </summary>
    Public Function SaveListBox(ByVal strFichier As String, _
                             ByVal ctlDataSource As ListBox) As Boolean
        Try
            Dim sWriter As New StreamWriter(strFichier)
            Try
                If ctlDataSource.Items.Count <> 0 Then
                    For k As Integer = 0 To ctlDataSource.Items.Count - 1
                        sWriter.Write(ctlDataSource.Items(k) & vbCrLf)
                    Next
                End If
                sWriter.Close()
                Return True
            Catch ex As Exception
                sWriter.Close()
                Throw New Exception(ex.Message)
            End Try
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes a ListView in the layout LoadFile reads back: a header line of column texts, then one
    ''' line per item, all joined with ';'. SubItems includes the item's own text as its first
    ''' entry, so the first column round-trips with the others. Unlike the other writers, errors
    ''' here end in a message box and a False result instead of an exception.
    ''' </summary>
    Public Function SaveListView(ByVal strFichier As String, ByVal ctlDataSource As ListView) As Boolean
        Dim objColHeader As ColHeader
        Dim objListViewItem As ListViewItem
        Dim objListViewSubItem As ListViewItem.ListViewSubItem
        Dim strCol As String = ""
        Dim strItems As String = ""

        Try
            Dim sWriter As New IO.StreamWriter(strFichier)
            ' With no items nothing is written, not even the header, so the file is left empty and
            ' a later LoadFile builds no columns.
            If ctlDataSource.Items.Count <> 0 Then
                Try
                    For Each objColHeader In ctlDataSource.Columns
                        strCol = strCol & ";" & objColHeader.Text
                    Next
                    ' Replace starting at 1 with count 1 removes only the first ';', which is the
                    ' leading one added in the loop: ";Id;Nom" becomes "Id;Nom".
                    strCol = Replace(strCol, ";", "", 1, 1)
                    sWriter.Write(strCol & vbCrLf)
                    For Each objListViewItem In ctlDataSource.Items
                        strItems = "" ' Reinitialisation de la variable comme ca pas besoin de remplacer le point virgule de début
                        For Each objListViewSubItem In objListViewItem.SubItems
                            strItems = strItems & ";" & objListViewSubItem.Text
                        Next
                        strItems = Replace(strItems, ";", "", 1, 1)
                        sWriter.Write(strItems & vbCrLf)
                    Next
                Catch ex As Exception
                    If Not sWriter Is Nothing Then sWriter.Close()
                    Throw New Exception(ex.Message)
                End Try
            End If
            sWriter.Close()
            Return True
        Catch ex As Exception
            MsgBox("Problème : " & strFichier & ex.Message, vbExclamation)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fonction permettant de réaliser une déclaration vers le répertoire documents and setting 
    ''' </summary>
    ''' <param name="strFileName">Path et nom de fichier </param>
    ''' <param name="strData" >Data to be exported</param>
    ''' <param name="strFilter">Filter to choose the file format</param>
    ''' <returns>Bool True sucessfull export False else</returns>
    ''' <remarks></remarks>
    Public Function Export(ByVal strFileName As String, ByVal strData As String, ByVal strFilter As String) As Boolean
        ' With an empty name, a SaveFileDialog filtered by strFilter picks the file. OK calls this
        ' function again with the chosen name; cancel shows a resource message and returns False.
        ' Exceptions are shown in a message box, after which the function returns its default
        ' False.
        Dim bolRetour As Boolean
        Dim IsExported As Boolean

        Dim sfdLog As New SaveFileDialog
        Try
            ' When a name is given, the file is written directly and True is returned.
            If strFileName <> "" Then
                SaveString(strFileName, strData)
                Return True
            Else
                sfdLog.Filter = strFilter
                Dim dr As System.Windows.Forms.DialogResult
                dr = sfdLog.ShowDialog
                If dr = Windows.Forms.DialogResult.OK Then
                    IsExported = True
                    ' The value returned below is IsExported, set just above, not the result of
                    ' this recursive call.
                    bolRetour = Export(sfdLog.FileName, strData, strFilter) ' recursive call
                Else
                    MsgBox(My.Resources.Images.Resources.alertExportCanceled, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    Return False
                End If

            End If

            sfdLog.Dispose()
            Return IsExported

        Catch ex As Exception
            MsgBox("Export non réussi:" & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        Finally
            sfdLog.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' GPX Format (Beginning : strGPXFormatBegining, String = XML Format and String = GPX Format 
    ''' </summary>
    ''' <param name="strTrack"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function TrackStringToGPX(ByVal strTrack As String) As String
        ' Wraps track XML in an XML declaration and gpx, trk and trkseg elements, each tag on its
        ' own line. An empty input yields an empty string with no wrapper at all. The gpx element
        ' is written without a namespace.
        Dim strRetour As String
        Dim strContent As String
        Dim strGPXFormatBegining As String
        Dim strGPXFormatEnd As String
        strRetour = ""
        strContent = ""
        strGPXFormatBegining = ""
        strGPXFormatEnd = ""
        If strTrack <> "" Then
            strGPXFormatBegining = "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""no"" ?>" + vbCrLf
            strGPXFormatBegining = strGPXFormatBegining + "<gpx> " + vbCrLf
            strGPXFormatBegining = strGPXFormatBegining + "<trk>" + vbCrLf
            strGPXFormatBegining = strGPXFormatBegining + "<trkseg>" + vbCrLf
            strContent = strContent + strTrack
            strGPXFormatEnd = vbCrLf + "</trkseg>" + vbCrLf + "</trk>" + vbCrLf + "</gpx>"
        End If
        strRetour = strGPXFormatBegining + strContent + strGPXFormatEnd
        Return strRetour
    End Function



#End Region

#Region "SYMBOLOGIE"

    ''' <summary>
    ''' Sets a bar width that shrinks as DOP grows, scaled so a DOP of 50 or more empties the frame:
    ''' width = intCadreWidth - dop * intCadreWidth / 50. With a 100-pixel frame, DOP 10 gives 100 -
    ''' 10 * 2 = 80, while DOP 50 gives 0 and DOP 60 gives -20, both clamped to 1. An empty DOP is
    ''' treated as 50 and so shows the minimal red bar with "Poor". A non-numeric DOP makes CInt
    ''' throw.
    ''' </summary>
    Public Function CalculatePrecision(ByVal txtDop As String, ByVal intCadreWidth As Integer, ByVal ctlPrecision As Label, Optional ByVal ctlTxtValPrecision As Label = Nothing) As Boolean
        If txtDop = "" Then txtDop = "50"
        ' intCadreWidth / 50 is a floating-point division, so frames that are not a multiple of 50
        ' still scale, and CInt rounds the final width.
        If (intCadreWidth - CInt(txtDop) * (intCadreWidth / 50)) > 0 Then
            ctlPrecision.Width = CInt(intCadreWidth - CInt(txtDop) * (intCadreWidth / 50))
        Else
            ctlPrecision.Width = 1
        End If
        ctlPrecision.BackColor = GetPrecisionColor(CInt(txtDop))
        If Not IsNothing(ctlTxtValPrecision) Then
            ctlTxtValPrecision.Text = GetPrecisionText(CInt(txtDop))
        End If
        Return True
    End Function
    ''' <summary>
    ''' Maps DOP to a color by upper bounds checked in order: up to 1 blue, 2 green, 3 to 5
    ''' green-yellow, 6 to 10 yellow, 11 to 20 orange, above 20 red. Zero and negative values fall
    ''' in the first band. GetPrecisionText uses the same breakpoints, so a change must be made in
    ''' both.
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
    ''' Labels the same DOP bands as GetPrecisionColor: 7 gives "Moderate" alongside yellow, and 15
    ''' gives "Fair" alongside orange.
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

    ' Procédure permettant de changer la symbologie du GPS
    Public Sub ChangeCtlLightGpsStatus(ByVal gpsStatus As CtlLightGPSTrack.GpsLightStatus)
        ' Pushes one GPS status to the indicator on each of eight entry forms so they all show the
        ' same light. A new form carrying a CtlLightGPSTrack must be added here and in
        ' ChangeCtlLightTrackStatus, which lists the same eight forms.
        frmEntryChoixSite.CtlLightGPSTrack.GpsStatus = gpsStatus
        frmEntryChoixTypeObs.CtlLightGPSTrack.GpsStatus = gpsStatus
        frmEntryGPS.CtlLightGPSTrack.GpsStatus = gpsStatus
        frmEntryWptDescription.CtlLightGPSTrack.GpsStatus = gpsStatus
        frmEntryFin.CtlLightGPSTrack.GpsStatus = gpsStatus
        frmEntryChoixProtocol.CtlLightGPSTrack.GpsStatus = gpsStatus
        frmEntryProtocol.CtlLightGPSTrack.GpsStatus = gpsStatus
        frmEntryPhotoGeoref.CtlLightGPSTrack.GpsStatus = gpsStatus
    End Sub

    ' procédure permettant de changer la symbologie du Track
    Public Sub ChangeCtlLightTrackStatus(ByVal trackStatus As CtlLightGPSTrack.TrackLightStatus)
        ' Same eight forms as the GPS routine, setting the track light instead.
        frmEntryChoixSite.CtlLightGPSTrack.TrackStatus = trackStatus
        frmEntryChoixTypeObs.CtlLightGPSTrack.TrackStatus = trackStatus
        frmEntryGPS.CtlLightGPSTrack.TrackStatus = trackStatus
        frmEntryWptDescription.CtlLightGPSTrack.TrackStatus = trackStatus
        frmEntryFin.CtlLightGPSTrack.TrackStatus = trackStatus
        frmEntryChoixProtocol.CtlLightGPSTrack.TrackStatus = trackStatus
        frmEntryProtocol.CtlLightGPSTrack.TrackStatus = trackStatus
        frmEntryPhotoGeoref.CtlLightGPSTrack.TrackStatus = trackStatus
    End Sub
#End Region


#Region "Fonctions NSF utilitaires"
    ''' <summary>
    ''' Turns text into a nullable Integer. An empty string, or any text that fails to convert,
    ''' gives a Nullable with no value rather than an exception. The text first passes through
    ''' ClsFunctions.ChangeDecimalSeparator with "." and SeparateurDecimal before CInt, and CInt
    ''' rounds a fractional result rather than truncating it.
    ''' </summary>
    Public Function GetCastStringToNullableInteger(ByVal sval As String) As Nullable(Of Integer)
        Dim ival As Nullable(Of Integer)
        Try
            If sval = "" Then Return ival
            ival = CInt(ClsFunctions.ChangeDecimalSeparator(sval, ".", SeparateurDecimal))
            Return ival
        Catch ex As Exception
            'le catch doit renvoyer un nothing si le message et nothing
            Return ival
        End Try
    End Function
#End Region

#Region "Gestion des Backups"
    ' BACK-UP
    ' Fichier Suivi = fichier qui contient toutes les informations temporaires
    ' Construction :
    ' [Tag de la page dans laquelle se trouve l'utilisateur];[nom de fichier path car pas de serialisation]
    Public Sub SaveObservateur(ByVal strDirectoryName As String)
        ' Saves the observer list and the default observer into strDirectoryName, which is joined
        ' by plain concatenation and so must end with a path separator. The list goes through
        ' SaveDataTable. The default is one line "id;name", built from intIdObs1 and CmbObs1's
        ' text and written as UTF-8 through Save's String branch. A failure in the first step is
        ' rethrown before the second step runs.
        Try
            SaveDataTable(strDirectoryName & "ListeObservateurs.txt", frmParamObservateur.dtObs) 'sauvegarde de la liste des observateurs
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Try
            Dim strObs As String = frmParamObservateur.intIdObs1.ToString & ";" & frmParamObservateur.CmbObs1.Text & vbCrLf
            Save(strDirectoryName & "DefaultObservateurs.txt", strObs)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    Public Sub SaveProject(ByVal strDirectoryName As String)
        ' Same two-step pattern as SaveObservateur, for projects: ListeProjets.txt from dtProj,
        ' then DefaultProjects.txt holding intIdProj and the project name separated by ';'.
        Try
            SaveDataTable(strDirectoryName & "ListeProjets.txt", frmParamObservateur.dtProj) 'sauvegarde de la liste des projets
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Try
            Dim strProjects As String = frmParamObservateur.intIdProj.ToString & ";" & frmParamObservateur.CmbProj.Text & vbCrLf
            Save(strDirectoryName & "DefaultProjects.txt", strProjects)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    Public Sub SaveTrack(ByVal strFilePathName As String, ByVal strDirectoryName As String, ByVal onClose As Boolean)
        ' Builds the day's GPX and writes it to strFilePathName. It joins the inner XML of every
        ' trkseg already in TrackGPS_<yyMMdd>.gpx under strDirectoryName with the text of
        ' frmUtilityTracks.lb_Track. Several old segments are merged into the single segment of
        ' the output. Nothing is written when both sources are empty, and errors, including an
        ' unreadable GPX file, end in a message box rather than reaching the caller.
        Dim strDate As String = Now.ToString("yyMMdd")
        Try
           Dim strTrackContent As String = ""
            If IO.File.Exists(strDirectoryName & "TrackGPS_" & strDate & ".gpx") Then
                Try
                    Dim xDoc As New Xml.XmlDocument
                    xDoc.Load(strDirectoryName & "TrackGPS_" & strDate & ".gpx")
                    ' The XPath has no namespace prefix, so it matches only files whose gpx
                    ' element has no namespace, such as those TrackStringToGPX writes.
                    Dim xNodesTrackSeg As Xml.XmlNodeList = xDoc.SelectNodes("/gpx/trk/trkseg")
                    For Each xRecord As Xml.XmlNode In xNodesTrackSeg
                        strTrackContent = strTrackContent & xRecord.InnerXml
                    Next
                Catch ex As Exception
                    Throw New Exception(ex.Message)
                End Try
            End If

            If frmUtilityTracks.lb_Track.Text <> "" Then
                strTrackContent = strTrackContent & frmUtilityTracks.lb_Track.Text
            End If

            If strTrackContent <> "" Then
                Save(strFilePathName, TrackStringToGPX(strTrackContent))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, "Pocket eRelevé")
        End Try
    End Sub
    Public Sub SaveObservation(ByVal strDirectoryName As String, ByVal prKeys As ICollection)
        ' Writes the day's SummaryObs_<yyMMdd>.txt index: one LF-ended line per protocol key,
        ' "key;RecupObs_key_<yyMMdd>.nsml". Key 12 gives "12;RecupObs_12_" followed by the stamp
        ' and ".nsml". LoadObsData splits each line on ';' into key and file name, and ReadLine
        ' accepts the bare LF. With no keys nothing happens and any existing summary for the day
        ' is kept. A write error is shown rather than thrown.
        Dim strDate As String = Now.ToString("yyMMdd")
        If prKeys.Count > 0 Then
            If IO.File.Exists(strDirectoryName & "SummaryObs_" & strDate & ".txt") Then
                IO.File.Delete(strDirectoryName & "SummaryObs_" & strDate & ".txt")
            End If
            Try
                Dim strContent As String = ""
                For Each strKey As String In prKeys
                    strContent = strContent & strKey & ";" & "RecupObs_" & strKey & "_" & strDate & ".nsml" & vbLf
                Next
                SaveString(strDirectoryName & "SummaryObs_" & strDate & ".txt", strContent)
            Catch ex As Exception
                MsgBox(ex.Message, vbExclamation + vbOKOnly, "Pocket eRelevé")
            End Try
        End If
    End Sub
    Public Sub SaveObservation(ByVal strDirectoryName As String, ByRef oListObs As ClsListObservations, ByVal indice As String)
        ' Writes one protocol's observations to RecupObs_<indice>_<yyMMdd>.nsml as the XML from
        ' ExportListObsTOXML, passing that protocol's multiSpecies flag. A Nothing list, or one
        ' with no stations, writes nothing and keeps any older file. The old file is deleted
        ' before the protocol lookup, so when Protocols.Item(indice) yields Nothing, that key's
        ' file for the day ends up removed and not rewritten.
        Dim strDate As String = Now.ToString("yyMMdd")
        If Not IsNothing(oListObs) AndAlso oListObs.lstStations.Count > 0 Then
            ' The protocols are read only by the entry chooser; a day restored and saved without
            ' opening it needs them too.
            If IsNothing(frmEntryChoixProtocol.olistProtocoles) Then
                frmEntryChoixProtocol.olistProtocoles = New clsProtocolesList(FormMain.NSDossier & "XML_ProtocolDef.xml")
            End If
            If IO.File.Exists(strDirectoryName & "RecupObs_" & indice & "_" & strDate & ".nsml") Then
                IO.File.Delete(strDirectoryName & "RecupObs_" & indice & "_" & strDate & ".nsml")
            End If
            Try
                If Not IsNothing(frmEntryChoixProtocol.olistProtocoles.Protocols.Item(indice)) Then
                    Dim multiSpecies As Boolean = CType(frmEntryChoixProtocol.olistProtocoles.Protocols.Item(indice), clsProtocol).multiSpecies
                    SaveString(strDirectoryName & "RecupObs_" & indice & "_" & strDate & ".nsml", oListObs.ExportListObsTOXML(multiSpecies))
                End If
            Catch ex As Exception
                MsgBox(ex.Message, vbExclamation + vbOKOnly, "Pocket eRelevé")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Writes the image property list to Geo_Picture-du_&lt;yyMMdd&gt;.xml in strDirectoryName,
    ''' replacing any file from the same day, then confirms with a message showing the path. An
    ''' empty list writes nothing. A write error shows its message and exits before the
    ''' confirmation.
    ''' </summary>
    Public Sub SaveGeoImg(ByVal strDirectoryName As String, ByRef oListImg As ClsListImageProperties)
        'save on NS format
        Dim strDate As String = Now.ToString("yyMMdd")
        If oListImg.lstImg.Count > 0 Then
            If IO.File.Exists(strDirectoryName & "Geo_Picture-du_" & strDate & ".xml") Then
                IO.File.Delete(strDirectoryName & "Geo_Picture-du_" & strDate & ".xml")
            End If
            Try
                SaveString(strDirectoryName & "Geo_Picture-du_" & strDate & ".xml", oListImg.ExportListObsTOXML)
            Catch ex As Exception
                MsgBox(ex.Message, vbExclamation + vbOKOnly, "Pocket eRelevé")
                Exit Sub
            End Try
            MsgBox("Picture metatdata saved. File : " & strDirectoryName & "Geo_Picture-du_" & strDate & ".xml", vbInformation + vbOKOnly, "Pocket eRelevé")
        End If
    End Sub

    ' Load observations from backups
    Public Sub LoadObsData(ByVal SummaryFileName As String)
        ' Rebuilds oProtocolsCurrentListObs from a summary written by SaveObservation. Each line's
        ' first field is the protocol key and its second the .nsml file name, both under
        ' FormMain.NSDossier. Each existing file is loaded into a new ClsListObservations, which
        ' is also left in oListObs, and added under its key; missing files are skipped silently.
        ' The table is created only when absent, so loading into a table that already holds a key
        ' makes Add fail; the inner catch reports that line and the other lines continue.
        Try
            If IsNothing(oProtocolsCurrentListObs) Then
                oProtocolsCurrentListObs = New Hashtable
            End If
            Dim strContent As String
            Using sReader As New StreamReader(FormMain.NSDossier & "/" & SummaryFileName, System.Text.Encoding.UTF8)
                Do
                    strContent = sReader.ReadLine()
                    If Not strContent Is Nothing Then
                        ' A line without ';' has no second field, so line(1) throws and the whole
                        ' load stops with a plain Exception.
                        Dim line As String() = Split(strContent, ";")
                        If Not IsNothing(line(1)) Then
                            Dim fn As String = FormMain.NSDossier & "/" & line(1)
                            If IO.File.Exists(fn) Then
                                ' Load backups
                                Try
                                    oListObs = New ClsListObservations(FormMain.NSDossier & "/" & line(1))
                                    oProtocolsCurrentListObs.Add(line(0), oListObs)
                                Catch ex As Exception
                                    MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pocket eRelevé")
                                End Try
                            End If
                        End If
                    End If
                Loop Until strContent Is Nothing
                sReader.Close()
            End Using
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the form whose name is held in previous; a name outside this list, or no name, shows
    ''' nothing. This routine calls only Show and does not hide the current form.
    ''' </summary>
    Public Sub RetourSaisie()
        Select Case m_previous
            Case "frmEntryChoixProtocol" : frmEntryChoixProtocol.Show()
            Case "frmEntryGPS" : frmEntryGPS.Show()
            Case "frmEntryChoixTypeObs" : frmEntryChoixTypeObs.Show()
            Case "frmEntryChoixSite" : frmEntryChoixSite.Show()
            Case "frmEntryChoixTaxon" : frmEntryChoixTaxon.Show()
            Case "frmEntryFin" : frmEntryFin.Show()
            Case "frmDataChoix" : frmDataChoix.Show()
            Case "frmEntryProtocol" : frmEntryProtocol.Show()
            Case "frmEntryPhotoGeoref" : frmEntryPhotoGeoref.Show()
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' This function is used to determin which language is set on the pocket device
    ''' </summary>
    ''' <returns>
    ''' This function is returning the two-letter abbreviation of the language
    ''' </returns>
    ''' <remarks></remarks>
    Public Function OsLanguage() As String
        Dim strExtractedLng As String
        ' Takes the first two characters of the current culture name, so "fr-FR" gives "fr". A
        ' name shorter than two characters makes Substring throw.
        Dim strCurrentCulture As String = System.Globalization.CultureInfo.CurrentCulture.Name
        strExtractedLng = strCurrentCulture.Substring(0, 2)
        Return strExtractedLng
    End Function

    ''' <summary>
    ''' Procedure used to load the temporary information saved in case of emergency exit of the application
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub loadDataFromBackupFiles()
        ' LOAD
#Region "Load - if any - into current program the previous information with the NS format "
        ' Load lists files (NS format files)
        If IO.File.Exists(FormMain.NSDossier & "SummaryObs_" & FormMain.DateNow & ".txt") Then
            ' The summary is found only when FormMain.DateNow gives the same text as the yyMMdd
            ' stamp the save routines take from Now. Load errors are shown in a message box rather
            ' than thrown, so any lists added before the failure stay in the table.
            Try
                LoadObsData("SummaryObs_" & FormMain.DateNow & ".txt")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pocket eRelevé")
            End Try
        End If
#End Region
    End Sub

    ''' <summary>
    ''' Procedure used to save information in order to get temporary information in case of emergency exit of the application
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveDataInBackupFiles()
        ' Writes the summary index first, then one .nsml file per entry of
        ' oProtocolsCurrentListObs, so the files named in the summary match the keys just saved.
        ' TryCast turns any value that is not a ClsListObservations into Nothing, which the
        ' overload skips. Nothing is written when the table does not exist, and errors are shown
        ' in a message box.
        Try
            If Not IsNothing(oProtocolsCurrentListObs) Then
                SaveObservation(FormMain.NSDossier, oProtocolsCurrentListObs.Keys)
                For Each myDict As DictionaryEntry In oProtocolsCurrentListObs
                    SaveObservation(FormMain.NSDossier, TryCast(myDict.Value, ClsListObservations), myDict.Key)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Pocket eRelevé")
        End Try
    End Sub

End Module
End Namespace
