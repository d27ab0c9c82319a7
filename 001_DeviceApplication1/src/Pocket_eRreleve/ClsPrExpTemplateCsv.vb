' Turns a CSV template, given as XML, into a table of cells and a dictionary of value conversions,
' then writes the observations of a ClsListObservations as semicolon-separated text. The
' constructor fills _cellFormat from the fields element and _convValue from the conversion
' elements. Both export methods then walk every station and every observation within it, writing
' one line per observation. exportAsString picks each cell's content by the cell's kind through
' the private find and conv helpers, while defaultExportAsString uses a fixed column layout and
' only matches protocol fields by id. Stations without observations produce no data lines.
Imports System.Xml
Imports System.IO

Namespace Pocket_eRreleve
Public Class ClsPrExpTemplateCsv
    Inherits ClsPrExpTemplate

    ''' <summary>
    ''' Rows are cells in output order: column 0 is the cell kind read by exportAsString, column 1
    ''' the field id or literal, and column 2 the header label.
    ''' </summary>
    Private _cellFormat As String(,)
    ''' <summary>
    ''' Maps a field id, taken from the conversion element's first attribute, to a two-column table
    ''' of source value and replacement.
    ''' </summary>
    Private _convValue As Hashtable

    ''' <summary>
    ''' Any parse error is passed on to the caller, so no half-read template is kept.
    ''' </summary>
    Public Sub New(ByVal XMLData As String)
        Try
            Dim oNodes As XmlNodeList
            Dim oXmlNode As XmlNode
            Dim oXmlDoc As XmlDocument

            Dim stringReader As StringReader
            ' lecture fichier containing XML

            oXmlDoc = New XmlDocument()
            stringReader = New StringReader(XMLData)
            oXmlDoc.Load(stringReader)

            ' --------------------------------------------------------
            ' fields de la template
            ' --------------------------------------------------------
            oXmlNode = oXmlDoc.SelectSingleNode("/templateCsv/fields")
            ' Only the first fields element is used; if there is none, SelectSingleNode returns
            ' Nothing and reading InnerText throws.
            Dim strSplCel As String = oXmlNode.InnerText
            ' One row per cell, three columns each. "WHEN;DATE;Date|WHERE;LAT;Lat" gives
            ' ("WHEN","DATE","Date") and ("WHERE","LAT","Lat"). A cell with fewer than three parts
            ' throws.
            Dim arrCel As String() = strSplCel.Split(New [Char]() {"|"c})

            ' --------------------------------------------------------
            ' decoupe du format de la template
            ' --------------------------------------------------------
            Me._cellFormat = New String(arrCel.Length - 1, 2) {}
            Dim iCompt As Integer = 0
            ' The Step expression is evaluated once, while iCompt is still 0, so the loop advances
            ' by 1 through every cell.
            For iCompt = 0 To arrCel.Length - 1 Step iCompt + 1
                ' Parts past the third are ignored, so "WHEN;DATE;Date;x" still fills the same
                ' three columns.
                Me._cellFormat(iCompt, 0) = arrCel(iCompt).Split(New [Char]() {";"c})(0)
                Me._cellFormat(iCompt, 1) = arrCel(iCompt).Split(New [Char]() {";"c})(1)
                Me._cellFormat(iCompt, 2) = arrCel(iCompt).Split(New [Char]() {";"c})(2)
            Next

            ' --------------------------------------------------------
            ' dictionnaire des conversions
            ' --------------------------------------------------------
            oNodes = oXmlDoc.SelectNodes("/templateCsv/conversions/conversion")
            ' A template with no conversion elements leaves this table empty; only WHATOBSCONV
            ' cells read it.
            Me._convValue = New Hashtable()

            Dim key As Object
            Dim arrConv As String()
            Dim strConv As String(,)

            For Each oXmlNode In oNodes
                strSplCel = oXmlNode.InnerText
                arrConv = strSplCel.Split(New [Char]() {"|"c})
                ' Piece k fills row k, with the source value in column 0 and its replacement in
                ' column 1; "M;Male|F;Female" gives ("M","Male") and ("F","Female").
                strConv = New String(arrConv.Length, 1) {}
                ' The first attribute of the conversion element, whatever its name, is the field
                ' id that convWhatObsData looks the table up by.
                key = oXmlNode.Attributes(0).Value
                iCompt = 0
                For iCompt = 0 To arrConv.Length - 1 Step iCompt + 1
                    strConv(iCompt, 0) = arrConv(iCompt).Split(New [Char]() {";"c})(0)
                    strConv(iCompt, 1) = arrConv(iCompt).Split(New [Char]() {";"c})(1)
                Next
                ' A second table for the same field id throws here.
                Me._convValue.Add(key, strConv)
            Next


        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes a fixed layout: date, waypoint and position columns, then the taxon columns when
    ''' booIsMultiSp is True, one column per template cell, and finally accuracy, site and
    ''' fieldworker columns. Each observation line repeats its station's leading and trailing values
    ''' around its own cells.
    ''' </summary>
    Public Function defaultExportAsString(ByRef odataObs As ClsListObservations, ByVal booIsMultiSp As Boolean) As String

        Dim iCpt As Integer
        Dim strDataExport As String = ""

        'ligne d'entete
        strDataExport = "DATE;WPT;LAT;LON;ELE; "
        If booIsMultiSp Then
            strDataExport = strDataExport & "ID_TAXON;TAXON;ID_QUALITY;PHOTO;"
        End If
        ' The header shows column 1 of each cell, the field id that the data below is matched on.
        For iCpt = 0 To Me._cellFormat.GetLength(0) - 1
            strDataExport = strDataExport & Me._cellFormat(iCpt, 1).ToString & ";"
        Next
        strDataExport = strDataExport & "ACCURACY;DOP;ID_SITE;SITE;ID_OBS1;OBS1;ID_OBS2;OBS2;NB FW" & vbCrLf
        Dim strWhatData As String = ""
        Dim strWhereTime As String
        Dim strWhatTime As String

        For Each odataSta As ClsStation In odataObs.lstStations
            ' Built once per station and shared by all of its observation lines; strWhatTime
            ' carries each line's closing vbCrLf.
            strWhereTime = odataSta.Whendate & ";" & _
                        odataSta.WhereName & ";" & _
                        odataSta.WhereLat & ";" & _
                        odataSta.WhereLon & ";" & _
                        odataSta.WhereAlt & ";"
            strWhatTime = odataSta.WhereAccuracy & ";" & _
                        odataSta.WhereDop & ";" & _
                        odataSta.WhereSiteId & ";" & _
                        odataSta.WhereSiteName & ";" & _
                        odataSta.WhoFW1ID & ";" & _
                        odataSta.WhoFW1Name & ";" & _
                        odataSta.ProjID & ";" & _
                        odataSta.ProjName & ";" & _
                        odataSta.WhoFWNb & vbCrLf
            If odataSta.WhatLst.Count > 0 Then
                For Each oWhat As ClsObservation In odataSta.WhatLst
                    strWhatData = ""
                    If booIsMultiSp Then
                        strWhatData = oWhat.WhatTaxonId & ";" & _
                                      oWhat.WhatTaxonName & ";" & _
                                      oWhat.Quality & ";" & _
                                      oWhat.Photo & ";"
                    End If
                    ' Cell order follows the template, and each cell appends every field whose id
                    ' matches column 1. Two fields with id 5 in one observation land in the same
                    ' cell back to back, and no match leaves the cell empty.
                    For iCpt = 0 To Me.cellFormat.GetLength(0) - 1
                        For Each oProtoField As clsProtocolFieldValue In oWhat.fieldsList
                            If CStr(oProtoField.fieldId) = Me.cellFormat(iCpt, 1) Then
                                strWhatData = strWhatData & oProtoField.fieldValue
                            End If
                        Next
                        strWhatData = strWhatData & ";"
                    Next
                    strDataExport = strDataExport & strWhereTime & strWhatData & strWhatTime
                Next
            End If
        Next
        Return strDataExport
    End Function

    ''' <summary>
    ''' Writes the header from column 2 of each cell, then one line per observation, with each cell
    ''' filled according to the kind in column 0.
    ''' </summary>
    Public Overrides Function exportAsString(ByRef odataObs As ClsListObservations, ByVal booIsMultiSp As Boolean) As String
        Dim iCpt As Integer
        Dim strDataExport As String = ""
        Try
            ' --------------------------------------------------------
            ' en tete    
            ' --------------------------------------------------------
            For iCpt = 0 To Me._cellFormat.GetLength(0) - 1
                strDataExport = strDataExport & Me._cellFormat(iCpt, 2).ToString
                ' Separators go only between cells, with vbCrLf after the last, so the header has
                ' as many columns as each data line.
                If iCpt < Me._cellFormat.GetLength(0) - 1 Then
                    strDataExport = strDataExport & ";"
                Else
                    strDataExport = strDataExport & vbCrLf
                End If
            Next

            ' --------------------------------------------------------
            ' data 
            ' --------------------------------------------------------
            Dim iCountObs As Integer = 1

            For i As Integer = 0 To odataObs.lstStations.Count - 1
                Dim odataSta As ClsStation = odataObs.lstStations(i)

                For j As Integer = 0 To odataSta.WhatLst.Count - 1
                    Dim odataWhat As ClsObservation = odataSta.WhatLst(j)

                    ' With cells ("OBSCOUNT","","N"), ("WHERE","ID","Sta") and
                    ' ("VALUE","X","Src"), the header is "N;Sta;Src". If the first station has two
                    ' observations, the second station's first observation reads "3;2;X".
                    For iCpt = 0 To cellFormat.GetLength(0) - 1

                        ' A kind not listed here adds nothing, but the separator below is still
                        ' written, so later columns stay aligned.
                        Select Case cellFormat(iCpt, 0)

                            Case "OBSCOUNT"
                                strDataExport = strDataExport & iCountObs.ToString

                            Case "WHERE"
                                strDataExport = strDataExport & findWheredata(Me.cellFormat(iCpt, 1), i, odataSta)

                            Case "WHEN"
                                strDataExport = strDataExport & findWhenData(cellFormat(iCpt, 1), odataSta)

                            Case "WHO"
                                strDataExport = strDataExport & findWhodata(cellFormat(iCpt, 1), odataSta)

                            Case "WHATTAX"
                                strDataExport = strDataExport & findWhatTaxData(cellFormat(iCpt, 1), odataWhat)

                            Case "WHATOBS"
                                ' WHATOBS and WHATOBSCONV receive the observation's index j within
                                ' its station, so their ID numbering restarts at each station.
                                strDataExport = strDataExport & findWhatObsData(cellFormat(iCpt, 1), j, odataSta)

                            Case "WHATOBSCONV"
                                strDataExport = strDataExport & convWhatObsData(cellFormat(iCpt, 1), j, odataSta)

                            Case "VALUE"
                                strDataExport = strDataExport & cellFormat(iCpt, 1)

                        End Select

                        If iCpt < cellFormat.GetLength(0) - 1 Then
                            strDataExport = strDataExport & ";"
                        Else
                            strDataExport = strDataExport & vbCrLf
                        End If

                    Next

                    ' Counted per observation line. With stations of 2, 0 and 1 observations,
                    ' OBSCOUNT reads 1, 2, then 3.
                    iCountObs = iCountObs + 1

                Next

            Next

        Catch ex As Exception
            ' The caller gets a plain Exception carrying only the original message.
            Throw New Exception(ex.Message)
        End Try

        Return strDataExport

    End Function

    ''' <summary>
    ''' Maps a taxon field id to the observation's taxon properties; any other id, or a TAXON_ID
    ''' that is Nothing, gives an empty string.
    ''' </summary>
    Private Function findWhatTaxData(ByVal strFieldId As String, ByRef obsData As ClsObservation) As String
        Select Case strFieldId
            Case "TAXON_ID"
                If Not IsNothing(obsData.WhatTaxonId) Then
                    Return obsData.WhatTaxonId.ToString
                End If
            Case "TAXON"
                Return obsData.WhatTaxonName
            Case "ID_QUALITY"
                Return obsData.Quality
            Case "PHOTO"
                Return obsData.Photo
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Returns the value of the first protocol field whose id matches, unlike
    ''' defaultExportAsString, which joins every match; ID gives the 1-based observation index.
    ''' </summary>
    Private Function findWhatObsData(ByVal strFieldId As String, ByVal obsId As Integer, ByRef obsData As ClsStation) As String
        If strFieldId = "ID" Then
            Return (obsId + 1).ToString
        End If
        For Each oProtoField As clsProtocolFieldValue In obsData.WhatLst(obsId).fieldsList
            If oProtoField.fieldId = strFieldId Then
                Return oProtoField.fieldValue
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Looks the field's value up in the conversion table registered under the same id and writes
    ''' its replacement. A value with no matching row, or a field the observation lacks, gives an
    ''' empty string, and ID always gives an empty string.
    ''' </summary>
    Private Function convWhatObsData(ByVal strFieldId As String, ByVal obsId As Integer, ByRef obsData As ClsStation) As String
        If strFieldId = "ID" Then
            Return ""
        End If
        For Each oProtoField As clsProtocolFieldValue In obsData.WhatLst(obsId).fieldsList
            If oProtoField.fieldId = strFieldId Then
                ' Precondition: a conversion must exist for this id, because a missing key makes
                ' the Hashtable return Nothing and GetLength then throws.
                Dim strTabConv(,) As String = Me._convValue(strFieldId)
                For i As Integer = 0 To strTabConv.GetLength(0) - 1
                    If strTabConv(i, 0) = oProtoField.fieldValue Then
                        Return strTabConv(i, 1)
                    End If
                Next
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The patterns are custom .NET formats, so "/" and ":" become the current culture's date and
    ''' time separators; an unknown id gives an empty string.
    ''' </summary>
    Private Function findWhenData(ByVal strFieldId As String, ByRef staData As ClsStation) As String
        If Not IsNothing(staData.Whendate) Then
            Dim odWhen As DateTime = staData.Whendate
            Select Case strFieldId
                Case "DATETIME"
                    Return odWhen.ToString("dd/MM/yyyy HH:mm:ss")
                Case "DATE"
                    Return odWhen.ToString("dd/MM/yyyy")
                Case "TIME"
                    Return odWhen.ToString("HH:mm:ss")
            End Select
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Maps WHO ids to station properties; the ID_FW2 and FW2 cells come from ProjID and ProjName,
    ''' and unknown ids give an empty string.
    ''' </summary>
    Private Function findWhodata(ByVal strFieldId As String, ByRef staData As ClsStation) As String
        Select Case strFieldId
            Case "ID_FW1"
                If Not IsNothing(staData.WhoFW1ID) Then
                    Return staData.WhoFW1ID.ToString
                End If
            Case "FW1"
                Return staData.WhoFW1Name
            Case "ID_FW2"
                If Not IsNothing(staData.WhoFW1ID) Then
                    Return staData.ProjID.ToString
                End If
            Case "FW2"
                Return staData.ProjName
            Case "NB_FW"
                If Not IsNothing(staData.WhoFW1ID) Then
                    Return staData.WhoFWNb.ToString
                End If
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Maps WHERE ids to station position and site properties. ID is the 1-based station index
    ''' passed in, and a property that is Nothing, or an unknown id, gives an empty string.
    ''' </summary>
    Private Function findWheredata(ByVal strFieldId As String, ByVal staId As Integer, ByRef staData As ClsStation) As String

        Select Case strFieldId
            Case "ID"
                Return (staId + 1).ToString
            Case "WPT"
                If Not IsNothing(staData.WhereName) Then
                    Return staData.WhereName
                End If
            ' WPTSITE falls back to the site name when the station has no waypoint name.
            Case "WPTSITE"
                If Not IsNothing(staData.WhereName) Then
                    Return staData.WhereName
                Else
                    Return staData.WhereSiteName
                End If

            Case "LAT"
                If Not IsNothing(staData.WhereLat) Then
                    Return staData.WhereLat.ToString
                End If

            Case "LON"
                If Not IsNothing(staData.WhereLon) Then
                    Return staData.WhereLon.ToString
                End If

            Case "ELE"
                If Not IsNothing(staData.WhereAlt) Then
                    Return staData.WhereAlt.ToString
                End If

            Case "ACCURACY"
                If Not IsNothing(staData.WhereAccuracy) Then
                    Return staData.WhereAccuracy.ToString
                End If

            Case "DOP"
                If Not IsNothing(staData.WhereDop) Then
                    Return staData.WhereDop.ToString
                End If
            Case "ID_SITE"
                If Not IsNothing(staData.WhereSiteId) Then
                    Return staData.WhereSiteId.ToString
                End If
            Case "SITE"
                If Not IsNothing(staData.WhereSiteName) Then
                    Return staData.WhereSiteName
                End If

            Case "COMMENTS"
                If Not IsNothing(staData.WhereComments) Then
                    Return staData.WhereComments
                End If

        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Both export methods read the layout through this property, so assigning a new table changes
    ''' the columns of later exports.
    ''' </summary>
    Public Property cellFormat As String(,)
        Get
            Return Me._cellFormat
        End Get
        Set(ByVal value As String(,))
            Me._cellFormat = value
        End Set
    End Property
End Class
End Namespace
