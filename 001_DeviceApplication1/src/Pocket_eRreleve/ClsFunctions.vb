' Shared helpers for the field-survey app: they read typed values out of an XML document by XPath,
' turn the in-memory picture list and a protocol's observations into DataTables, and convert an
' observation XML string (root RELEVES, one RELEVE per station) into KML, CSV or GPX text. Each of
' the three exporters loads the text into an XmlDocument, walks the RELEVE elements and their WHAT
' children, and builds its output by string concatenation or through an XmlWriter over a
' StringWriter. Any exporter failure is rethrown as a new Exception whose French message names the
' output. The camera routines create their folders through CreerDossier, pick the next free file
' name and open the Windows Mobile capture dialog owned by frmEntryChoixTaxon. saveChronometer
' appends a line to a text file in FormMain.NSDossier, writing a header first when the file is
' new.
Option Strict Off
Option Explicit On

Imports System.Xml  'permet la manipulation du document XML
Imports System.IO
Imports System.Text ' Required to access System.Text.Encoding

Imports System.Math
Imports System.Convert
Imports Microsoft.WindowsMobile

Namespace Pocket_eRreleve

Module ClsFunctions

    ''' <summary>
    ''' Returns the text of the first node matched by the XPath in node, converted to Double after
    ''' every "." is replaced by SeparateurDecimal. The result is Nothing when the text is empty,
    ''' because Exit Function returns the unassigned nullable. It is also Nothing when the path
    ''' matches nothing (Item(0) gives Nothing and InnerText throws) or when the conversion fails,
    ''' since the catch returns dblVal still unset. Example: text "12.5" with SeparateurDecimal ","
    ''' becomes "12,5" before the CType.
    ''' </summary>
    Function GetNodeTypeDouble(ByRef xmld As XmlDocument, ByVal node As String) As Double?
        Dim dblVal As Double?
        Dim val As String
        Try
            val = xmld.SelectNodes(node).Item(0).InnerText
            If val = "" Then Exit Function
            dblVal = CType(ChangeDecimalSeparator(val, ".", SeparateurDecimal), Double)
            Return dblVal
        Catch ex As Exception
            Return dblVal
        End Try
    End Function
    ''' <summary>
    ''' Follows the same path as GetNodeTypeDouble but converts to Integer. Empty text, a path that
    ''' matches nothing, or text that cannot be converted all give Nothing instead of an exception.
    ''' </summary>
    Function GetNodeTypeInteger(ByRef xmld As XmlDocument, ByVal node As String) As Integer?
        Dim dblVal As Integer?
        Dim val As String
        Try
            val = xmld.SelectNodes(node).Item(0).InnerText
            If val = "" Then Exit Function
            dblVal = CType(ChangeDecimalSeparator(val, ".", SeparateurDecimal), Integer)
            Return dblVal
        Catch ex As Exception
            Return dblVal
        End Try
    End Function
    ''' <summary>
    ''' Returns the first matching node's text. When the path matches nothing, the exception from
    ''' Item(0).InnerText is caught and "" is returned, so callers never receive Nothing.
    ''' </summary>
    Function GetNodeTypeString(ByRef xmld As XmlDocument, ByVal node As String) As String
        Dim strVal As String
        Try
            strVal = xmld.SelectNodes(node).Item(0).InnerText
            If strVal = "" Then
                Return ""
            Else
                Return strVal
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Replaces every occurrence of smotifIn with smotifOut. An empty input is returned before
    ''' Replace runs. Any error is rethrown with only its message, so the original exception type is
    ''' lost to callers.
    ''' </summary>
    Function ChangeDecimalSeparator(ByVal sval As String, ByVal smotifIn As String, ByVal smotifOut As String) As String
        Try
            If sval = "" Then Return sval
            ChangeDecimalSeparator = Replace(sval, smotifIn, smotifOut)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds one row per ClsImageProperties in the shared oCurrentListImg.lstImg, with columns in
    ''' the fixed order url, Date, Lon., Lat., Alt., Accuracy, Commentaires, Wpt. Rows are filled by
    ''' index, so the dr(0)..dr(7) assignments must stay aligned with the Columns.Add order. The
    ''' columns are added by name only and so have the default String type.
    ''' </summary>
    Public Function ExportListPictureToDataTable() As DataTable

        Dim dt As DataTable
        Dim dr As DataRow
        Try

            dt = New DataTable
            dt.Columns.Add("url")
            dt.Columns.Add("Date")
            dt.Columns.Add("Lon.")
            dt.Columns.Add("Lat.")
            dt.Columns.Add("Alt.")
            dt.Columns.Add("Accuracy")
            dt.Columns.Add("Commentaires")
            dt.Columns.Add("Wpt")
            ' An empty lstImg gives a table with its eight columns and no rows.
            For Each argItem As ClsImageProperties In oCurrentListImg.lstImg
                dr = dt.NewRow
                dr(0) = argItem.imgUrl
                dr(1) = argItem.Whendate
                dr(2) = argItem.WhereLon
                dr(3) = argItem.WhereLat
                dr(4) = argItem.WhereAlt
                dr(5) = argItem.WhereAccuracy
                dr(6) = argItem.WhereComments
                dr(7) = argItem.WhereName
                dt.Rows.Add(dr)
            Next
            Return dt
        Catch ex As Exception
            Throw New Exception("Impossible de générer la table des images: " & ex.Message)
        End Try



    End Function

    ''' <summary>
    ''' Flattens the stations stored under key selectedPr in oObservationsList into one row per
    ''' observation. StaIndex and ObsIndex are the station's position in lstStations and the
    ''' observation's position in its WhatLst, and Date comes from the station. A Taxon column
    ''' appears only when the protocol is multiSpecies, followed by one column per protocol field
    ''' and then nine station columns. The protocol definition is read from
    ''' frmEntryChoixProtocol.olistProtocoles under the same key; a key missing from
    ''' oObservationsList yields Nothing there and ends in the catch with the French message.
    ''' </summary>
    Public Function ExportListObsToDataTable(ByRef oObservationsList As Hashtable, ByVal selectedPr As String) As DataTable


        Try
            Dim dt As DataTable = New DataTable
            Dim bHasTaxonName As Boolean = CType(frmEntryChoixProtocol.olistProtocoles.Protocols(selectedPr), clsProtocol).multiSpecies
            Dim fName As String
            Dim i As Integer
            Dim k, l, j As Int16
            dt.TableName = selectedPr
            dt.Columns.Add("StaIndex")
            dt.Columns.Add("ObsIndex")
            dt.Columns.Add("Date")
            If bHasTaxonName Then dt.Columns.Add("Taxon")

            ' Column names are the fields' display labels with spaces and apostrophes turned into
            ' underscores. getFieldValueFromKey applies the same two replacements to each stored
            ' fieldName, and that string match is the only link between a column and its value.
            ' Example: label "Nb d'oeufs" becomes column "Nb_d_oeufs". Two labels that collapse to
            ' the same name, such as "a b" and "a'b", make Columns.Add throw, which ends in the
            ' catch.
            For Each rowField As ClsFieldsGenerique In CType(frmEntryChoixProtocol.olistProtocoles.Protocols(selectedPr), clsProtocol).fields.fieldsCollection
                ' Nothing entries in fieldsCollection are skipped and get no column.
                If Not (IsNothing(rowField)) Then
                    fName = rowField.FieldDisplayLabel
                    fName = fName.Replace(" ", "_")
                    fName = fName.Replace("'", "_")
                    dt.Columns.Add(fName)
                End If

            Next

            ' These nine station columns must stay last and in this order. The field loop computes
            ' its upper bound as Columns.Count - 10 - k from their count, and row(k) to row(k + 8)
            ' fill them by position, so adding a station column means changing both.
            dt.Columns.Add("Wpt")
            dt.Columns.Add("Lon.")
            dt.Columns.Add("Lat.")
            dt.Columns.Add("Alt.")
            dt.Columns.Add("Precision")
            dt.Columns.Add("Site")
            dt.Columns.Add("Obs")
            dt.Columns.Add("Proj")
            dt.Columns.Add("Nb Obs")

            ' Rows follow stations in lstStations order and, within each station, observations in
            ' WhatLst order. A station with an empty WhatLst adds no row.
            For i = 0 To CType(oObservationsList(selectedPr), ClsListObservations).lstStations.Count - 1
                Dim row As DataRow
                Dim oSta As ClsStation
                oSta = CType(oObservationsList(selectedPr), ClsListObservations).lstStations(i)
                For l = 0 To oSta.WhatLst.Count - 1
                    row = dt.NewRow
                    row(0) = i
                    row(1) = l
                    row(2) = oSta.Whendate

                    If bHasTaxonName Then
                        ' A Nothing taxon name is stored as "", so the Taxon cell is never left
                        ' unset.
                        If (Not IsNothing(CType(oSta.WhatLst.Item(l), ClsObservation).WhatTaxonName)) Then
                            row(3) = CType(oSta.WhatLst.Item(l), ClsObservation).WhatTaxonName
                        Else
                            row(3) = ""
                        End If
                        ' k starts at the first protocol-field column: 4 when a Taxon column
                        ' precedes it, 3 otherwise.
                        k = 4
                    Else
                        k = 3
                    End If


                    ' One pass per protocol field column (all columns but the 9 station ones),
                    ' each filled by name, so station values then land at k, the "Wpt" column,
                    ' even when an observation lacks a field or holds an extra one.
                    ' Example: multiSpecies with two fields gives StaIndex, ObsIndex, Date, Taxon,
                    ' F1, F2, Wpt..., so k runs 4 to 5 and ends at 6, under Wpt.
                    For j = 0 To dt.Columns.Count - 10 - k
                        Dim colName As String = dt.Columns(k).ColumnName
                        Dim colVal As String = getFieldValueFromKey(colName, oSta.WhatLst.Item(l).fieldsList)
                        row(k) = colVal
                        k = CType(k + 1, Int16)
                    Next

                    ' Every observation row repeats its station's values, written by offset from k
                    ' in the same order as the columns. WhoFW1Name fills "Obs" and WhoFWNb fills
                    ' "Nb Obs".
                    row(k) = oSta.WhereName
                    row(k + 1) = oSta.WhereLon
                    row(k + 2) = oSta.WhereLat
                    row(k + 3) = oSta.WhereAlt
                    row(k + 4) = oSta.WhereAccuracy
                    row(k + 5) = oSta.WhereSiteName
                    row(k + 6) = oSta.WhoFW1Name
                    row(k + 7) = oSta.ProjName
                    row(k + 8) = oSta.WhoFWNb


                    dt.Rows.Add(row)
                Next
            Next


            Return dt
        Catch ex As Exception
            Throw New Exception("Impossible de générer la table des observations: " & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Returns the fieldValue of the first entry whose fieldName, with spaces and apostrophes
    ''' replaced by underscores, equals colName. Nothing entries are skipped, and "" is returned
    ''' when no entry matches. Example: fieldName "Nb adultes" matches column "Nb_adultes". If two
    ''' entries normalise to the same name, the one earlier in the list wins.
    ''' </summary>
    Public Function getFieldValueFromKey(ByVal colName As String, ByVal FieldList As List(Of clsProtocolFieldValue)) As String

        Dim fName As String
        For Each rowField As clsProtocolFieldValue In FieldList
            If Not (IsNothing(rowField)) Then
                fName = rowField.fieldName
                fName = fName.Replace(" ", "_")
                fName = fName.Replace("'", "_")
                If fName = colName Then
                    Return rowField.fieldValue
                End If
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Builds a KML document with one Placemark per RELEVE. Each Placemark has a name from
    ''' WHERE/NAME, a description listing taxon names and both field workers, a TimeStamp from
    ''' WHEN/DATE and a Point from longitude, latitude and elevation. Every value is read through
    ''' Item(0).InnerText, so a RELEVE lacking any of these elements throws, and the error is
    ''' rethrown with the KML message.
    ''' </summary>
    Public Function ExportObsXMLToKML(ByVal sObsXML As String) As String
        Dim sw As New StringWriter()
        Dim xwSettings As New XmlWriterSettings()
        Dim nodeRELEVE As XmlNode
        Dim nodeTAXON As XmlNode
        Dim xmld As XmlDocument
        Dim sr As StringReader
        Dim xw As XmlWriter
        Dim njlRelevesfieldworker1 As XmlNodeList
        Dim njlTaxons As XmlNodeList
        Dim strWho As String
        Dim RELEVEDate As DateTime
        Try
            xmld = New XmlDocument
            sr = New StringReader(sObsXML)
            xmld.Load(sr)

            xwSettings.Indent = True
            xwSettings.NewLineOnAttributes = True
            xwSettings.Encoding = New UTF8Encoding(False)
            xw = XmlWriter.Create(sw, xwSettings)

            xw.WriteProcessingInstruction("xml", "version=""1.0"" encoding=""utf-8"" standalone=""no"" ")
            xw.WriteStartElement("kml", "http://www.opengis.net/kml/2.2")
            xw.WriteStartElement("Document")
            njlRelevesfieldworker1 = xmld.SelectNodes("/RELEVES/RELEVE")
            For Each nodeRELEVE In njlRelevesfieldworker1
                xw.WriteStartElement("Placemark")


                xw.WriteElementString("name", nodeRELEVE.SelectNodes("./WHERE/NAME").Item(0).InnerText)
                strWho = ""
                ' Taxon names from every WHAT are joined with a leading "; ", which Right then
                ' cuts off. Example: WHAT elements for A and B give "; A; B", then "A; B", then
                ' "Espece(s) : A; B" followed by a newline. With no WHAT, the species part is
                ' omitted and the description starts at "Observateurs".
                njlTaxons = nodeRELEVE.SelectNodes("./WHAT")
                For Each nodeTAXON In njlTaxons
                    strWho = strWho & "; " & nodeTAXON.SelectNodes("./TAXON/TAXON_NAME").Item(0).InnerText
                Next

                If (strWho <> "") Then
                    strWho = Right(strWho, strWho.Length - 2)
                    strWho = "Espece(s) : " & strWho & vbNewLine
                End If

                ' The two field worker names are separated by ";" with no space, and both
                ' WHO/FIELDWORKER1_NAME and WHO/FIELDWORKER2_NAME must exist.
                strWho = strWho & "Observateurs : " & nodeRELEVE.SelectNodes("./WHO/FIELDWORKER1_NAME").Item(0).InnerText & ";"
                strWho = strWho & nodeRELEVE.SelectNodes("./WHO/FIELDWORKER2_NAME").Item(0).InnerText & vbNewLine

                xw.WriteElementString("description", strWho)
                xw.WriteStartElement("TimeStamp")
                ' WHEN/DATE is converted with CType, so it must parse as a date under the device
                ' culture. The "s" format gives yyyy-MM-ddTHH:mm:ss, and "Z" is appended without
                ' converting the time.
                RELEVEDate = CType(nodeRELEVE.SelectNodes("./WHEN/DATE").Item(0).InnerText, DateTime)
                xw.WriteElementString("when", RELEVEDate.ToString("s") & "Z")
                xw.WriteEndElement()
                xw.WriteStartElement("Point")
                ' KML coordinates are ordered longitude, latitude, altitude; the stored texts are
                ' copied unchanged.
                xw.WriteElementString("coordinates", nodeRELEVE.SelectNodes("./WHERE/LONGITUDE").Item(0).InnerText & _
                                                    "," & nodeRELEVE.SelectNodes("./WHERE/LATITUDE").Item(0).InnerText & _
                                                    "," & nodeRELEVE.SelectNodes("./WHERE/ELEVATION").Item(0).InnerText)
                xw.WriteEndElement()
                xw.WriteEndElement()
            Next

            ' Closes Document. WriteEndDocument then closes the kml root, and Flush pushes
            ' buffered output into sw before its text is read.
            xw.WriteEndElement()
            xw.WriteEndDocument()
            xw.Flush()
            Return sw.ToString()

        Catch ex As Exception
            Throw New Exception("Impossible de générer le fichier KML: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Produces semicolon-separated text: a header line, then one line per WHAT under each RELEVE.
    ''' Each line repeats the station's date, waypoint, coordinates and station fields around the
    ''' taxon cells and the observation values. Whether the header has taxon columns depends on the
    ''' first WHAT/TAXON anywhere in the document, while each row checks its own RELEVE. The
    ''' quantitative header names come only from the document's first OBSERVATIONS element.
    ''' </summary>
    Public Function ExportObsXMLToCSV(ByVal sObsXML As String) As String
        Dim xmld As XmlDocument
        Dim sr As StringReader
        Dim njlRelevesfieldworker1 As XmlNodeList
        Dim njlTaxons As XmlNodeList
        Dim njlObservations As XmlNodeList
        Dim nodeRELEVE As XmlNode
        Dim nodeTAXON As XmlNode
        Dim nodeOBSERVATION As XmlNode
        Dim nodeQUANTITATIF As XmlNode
        Dim nodeTAXONCheck As XmlNode
        Dim strRet As String = ""
        Try
            xmld = New XmlDocument
            sr = New StringReader(sObsXML)
            xmld.Load(sr)


            'Creation première ligne descriptif des champs
            'date site organisme observateur , un champ par nom de champ)
            strRet = "DATE; WPT; LAT; LON; ELE; "
            'verifier si les taxons existent
            nodeTAXON = xmld.SelectSingleNode("/RELEVES/RELEVE/WHAT/TAXON")
            If nodeTAXON Is Nothing Then
            Else
                strRet = strRet & "ID_TAXON; TAXON; ID_QUALITY; PHOTO;"
            End If

            'liste des valeurs
            nodeQUANTITATIF = xmld.SelectSingleNode("/RELEVES/RELEVE/WHAT/OBSERVATIONS")
            ' When no OBSERVATIONS element exists, nodeQUANTITATIF is Nothing and ChildNodes
            ' throws, which ends in the catch with the CSV message.
            njlObservations = nodeQUANTITATIF.ChildNodes

            ' Each child of that first OBSERVATIONS adds its NAME text as a header, in document
            ' order. Values are later written by position, so the columns line up only when every
            ' WHAT lists its OBSERVATION children in that same order.
            For Each nodeOBSERVATION In njlObservations
                strRet = strRet & nodeOBSERVATION.SelectNodes("./NAME").Item(0).InnerText & ";"
            Next

            'STA
            strRet = strRet & "ACCURACY; DOP; COMMENTS; ID_SITE; SITE;ID_OBS1; OBS1; ID_OBS2; OBS2; NB FW" & vbNewLine
            'lignes de données

            njlRelevesfieldworker1 = xmld.SelectNodes("/RELEVES/RELEVE")
            For Each nodeRELEVE In njlRelevesfieldworker1
                njlTaxons = nodeRELEVE.SelectNodes("./WHAT")
                ' nodeTAXON holds the current WHAT element here, so the TAXON/... and
                ' OBSERVATIONS/... paths below are relative to that WHAT.
                For Each nodeTAXON In njlTaxons
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHEN/DATE").Item(0).InnerText & ";" 'DATE
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHERE/NAME").Item(0).InnerText & ";" 'WPT
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHERE/LATITUDE").Item(0).InnerText & ";" 'LAT
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHERE/LONGITUDE").Item(0).InnerText & ";" 'LON
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHERE/ELEVATION").Item(0).InnerText & ";" 'ELE
                    ' The check looks at the RELEVE's first WHAT/TAXON rather than the current
                    ' WHAT. As a result, within one RELEVE either every row gets the four taxon
                    ' cells or none does.
                    nodeTAXONCheck = nodeRELEVE.SelectSingleNode("./WHAT/TAXON")
                    If nodeTAXONCheck Is Nothing Then
                    Else
                        strRet = strRet & nodeTAXON.SelectNodes("./TAXON/TAXON_ID").Item(0).InnerText & ";" 'INDEX
                        strRet = strRet & nodeTAXON.SelectNodes("./TAXON/TAXON_NAME").Item(0).InnerText & ";" 'TAXON
                        strRet = strRet & nodeTAXON.SelectNodes("./TAXON/QUALITY").Item(0).InnerText & ";" 'QUALITE
                        strRet = strRet & nodeTAXON.SelectNodes("./TAXON/PHOTO").Item(0).InnerText & ";" ' PHOTO
                    End If
                    'détail donnée quantitative
                    njlObservations = nodeTAXON.SelectNodes("./OBSERVATIONS/OBSERVATION")
                    For Each nodeOBSERVATION In njlObservations
                        strRet = strRet & nodeOBSERVATION.SelectNodes("./VALUE").Item(0).InnerText & ";"
                    Next
                    'STA
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHERE/ACCURACY").Item(0).InnerText & ";" 'ACCURACY
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHERE/DOP").Item(0).InnerText & ";" 'DOP
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHERE/COMMENTS").Item(0).InnerText & ";" 'COMMENTS
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHERE/SITE_ID").Item(0).InnerText & ";" 'SITE_ID
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHERE/SITE_NAME").Item(0).InnerText & ";" 'SITE_NAME
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHO/FIELDWORKER1_ID").Item(0).InnerText & ";" 'FIELDWORKER_ID
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHO/FIELDWORKER1_NAME").Item(0).InnerText & ";" 'FIELDWORKER_NAME
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHO/FIELDWORKER2_ID").Item(0).InnerText & ";" 'FIELDWORKER_ID
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHO/FIELDWORKER2_NAME").Item(0).InnerText & ";" 'FIELDWORKER_NAME
                    ' The NB FW value comes from WHO's NB attribute. A missing attribute makes
                    ' GetNamedItem return Nothing and ends the export in the catch. Each row ends
                    ' with vbNewLine, just as the header does.
                    strRet = strRet & nodeRELEVE.SelectNodes("./WHO").Item(0).Attributes.GetNamedItem("NB").Value & vbNewLine 'NB FIELDWORKER

                Next

            Next
            Return strRet

        Catch ex As Exception
            Throw New Exception("Impossible de générer le fichier CSV: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Writes a gpx root with one wpt per RELEVE: lat and lon as attributes, then ele, name, and a
    ''' cmt holding the taxon names joined with "; ". The time element gets the WHEN/DATE text
    ''' copied unchanged, with no date conversion as in the KML export. A RELEVE missing any element
    ''' that is read ends in the catch with the GPS message.
    ''' </summary>
    Public Function ExportObsXMLToGPX(ByVal sObsXML As String) As String
        Dim sw As New StringWriter()
        Dim xwSettings As New XmlWriterSettings()
        Dim nodeRELEVE As XmlNode
        Dim nodeTAXON As XmlNode
        Dim xmld As XmlDocument
        Dim sr As StringReader
        Dim xw As XmlWriter
        Dim njlRelevesfieldworker1 As XmlNodeList
        Dim njlTaxons As XmlNodeList
        Dim strWho As String

        Try
            xmld = New XmlDocument
            sr = New StringReader(sObsXML)
            xmld.Load(sr)

            xwSettings.Indent = True
            xwSettings.NewLineOnAttributes = True
            xwSettings.Encoding = New UTF8Encoding(False)
            xw = XmlWriter.Create(sw, xwSettings)

            xw.WriteProcessingInstruction("xml", "version=""1.0"" encoding=""utf-8"" standalone=""no"" ")
            xw.WriteStartElement("gpx")

            njlRelevesfieldworker1 = xmld.SelectNodes("/RELEVES/RELEVE")
            For Each nodeRELEVE In njlRelevesfieldworker1
                xw.WriteStartElement("wpt")
                xw.WriteAttributeString("lat", nodeRELEVE.SelectNodes("./WHERE/LATITUDE").Item(0).InnerText)
                xw.WriteAttributeString("lon", nodeRELEVE.SelectNodes("./WHERE/LONGITUDE").Item(0).InnerText)
                xw.WriteElementString("ele", nodeRELEVE.SelectNodes("./WHERE/ELEVATION").Item(0).InnerText)
                xw.WriteElementString("time", nodeRELEVE.SelectNodes("./WHEN/DATE").Item(0).InnerText)
                xw.WriteElementString("name", nodeRELEVE.SelectNodes("./WHERE/NAME").Item(0).InnerText)
                strWho = ""
                njlTaxons = nodeRELEVE.SelectNodes("./WHAT")
                For Each nodeTAXON In njlTaxons
                    strWho = strWho & "; " & nodeTAXON.SelectNodes("./TAXON/TAXON_NAME").Item(0).InnerText
                Next

                ' Right drops the leading "; " left by the join loop. The cmt element is still
                ' written, empty, when the RELEVE has no WHAT.
                If (strWho <> "") Then strWho = Right(strWho, strWho.Length() - 2)
                xw.WriteElementString("cmt", strWho)
                xw.WriteEndElement()
            Next

            xw.WriteEndElement()
            xw.WriteEndDocument()
            xw.Flush()
            Return sw.ToString()

        Catch ex As Exception
            Throw New Exception("Impossible de générer le fichier GPS: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Converts text such as 45°30'15,5"N (degrees before °, minutes before ', whole seconds before
    ''' the comma, then the decimal seconds and two trailing characters) into a signed decimal
    ''' coordinate returned as text. The minutes and seconds strings are divided implicitly under
    ''' Option Strict Off, so "15,5" is read as 15.5 only under a comma-decimal culture. In that
    ''' case the example gives 30/60 + 15.5/3600 ≈ 0.5043. Part of that fraction's Str output is
    ''' appended to the degree text, the result is negated for S or W, and it is parsed after "." is
    ''' replaced with ",".
    ''' </summary>
    Public Function conversionAngle(ByVal lat As String) As String
        Dim Long1, Long2 As Integer

        Dim degre As Short = lat.IndexOf("°")
        Dim minutes As Short = lat.IndexOf("'")
        Dim seconde As Short = lat.IndexOf(",")
        Dim slenght As Short = lat.Length()
        Dim pointCardinal As String
        Dim StrDegres As String = lat.Substring(0, degre)
        Dim strMin As String = lat.Substring(degre + 1, minutes - degre - 1)
        ' The decimal-seconds part takes everything after the comma except the last two
        ' characters, which are taken to be the seconds mark and the hemisphere letter.
        Dim strSec As String = lat.Substring(minutes + 1, seconde - minutes - 1) & "," & lat.Substring(seconde + 1, slenght - seconde - 3)
        Dim strCoord As String
        Dim strCoord2, strCoord3 As String
        Dim DblMinutes, dblCoord As Double
        Dim StrDegresminutes As String

        ' The last character is read as the hemisphere: S, s, W or w negate the value, and any
        ' other character leaves it positive.
        pointCardinal = lat.Substring(slenght - 1, 1)
        DblMinutes = strMin / 60 + strSec / 3600
        StrDegresminutes = Str(DblMinutes)
        Long1 = 6
        Long2 = Len(StrDegresminutes)
        ' At most six characters are copied starting at index 2 of Str's output. The count shrinks
        ' when that output is shorter than eight characters so Substring stays in range; for
        ' example, length 5 gives Long1 3.
        If Long2 < (Long1 + 2) Then Long1 = Long2 - 2
        strCoord = StrDegresminutes.Substring(2, Long1)
        strCoord2 = StrDegres & strCoord

        If pointCardinal = "S" Or pointCardinal = "s" Or pointCardinal = "W" Or pointCardinal = "w" Then
            strCoord2 = "-" & strCoord2
        End If
        strCoord3 = Replace(strCoord2, ".", ",")
        dblCoord = strCoord3
        Return dblCoord

    End Function

    ''' <summary>
    ''' Opens the camera for one still photo saved in a per-day folder \My
    ''' Documents\Photos_e-releve\yyyy_MM_dd, with a proposed name of the form yyMMdd_photo_N.jpg.
    ''' On OK the full path is shown in a message box. Any exception, including a missing camera,
    ''' shows the device error message and returns "Null".
    ''' </summary>
    Public Function PrendrePhoto() As String

        Dim num As Int16
        Dim iJour, iMois As Int16
        Dim annee, an, mois, jour, sDossierMois, nomphoto As String
        Dim bTagExist As Boolean
        Dim mCameraCapture As Microsoft.WindowsMobile.Forms.CameraCaptureDialog
        Dim vResultCam As DialogResult
        Dim FN As String
        Dim ChPhotos As String = "\My Documents\Photos_e-releve"

        Try
            CreerDossier(ChPhotos)
            'chemin de nomage fichiers
            annee = Date.Now.Year.ToString
            ' The two-digit year is characters 2 and 3 of the four-digit year. Months and days
            ' below 10 get a leading zero so that names and folders sort by date.
            an = annee.Substring(2, 2)
            iMois = CType(Date.Now.Month, Int16)
            iJour = CType(Date.Now.Day, Int16)
            If iMois < 10 Then
                mois = "0" & iMois
            Else
                mois = iMois
            End If
            If iJour < 10 Then
                jour = "0" & iJour
            Else
                jour = iJour
            End If
            sDossierMois = annee & "_" & mois & "_" & jour
            ChPhotos = "\My Documents\Photos_e-releve\" & sDossierMois
            CreerDossier(ChPhotos)
            ' N starts at one more than the folder's file count and rises until no file with that
            ' name exists. Example: a folder with 3 files proposes _photo_4.jpg; if that file
            ' exists, the loop moves on to 5, then 6, and so on.
            num = System.IO.Directory.GetFiles(ChPhotos).Length

            'vérifier si le fichier existe
            bTagExist = True

            If System.IO.File.Exists(ChPhotos & "\" & an & mois & jour & "_photo_" & num + 1 & ".jpg") Then
                While bTagExist = True
                    num = num + 1
                    bTagExist = IO.File.Exists(ChPhotos & "\" & an & mois & jour & "_photo_" & (num + 1) & ".jpg")
                End While
            End If


            nomphoto = an & mois & jour & "_photo_" & num + 1 & ".jpg"

            mCameraCapture = New Microsoft.WindowsMobile.Forms.CameraCaptureDialog
            With mCameraCapture
                .InitialDirectory = ChPhotos
                .DefaultFileName = nomphoto
                .Mode = Microsoft.WindowsMobile.Forms.CameraCaptureMode.Still
                .Owner = frmEntryChoixTaxon
                .StillQuality = Microsoft.WindowsMobile.Forms.CameraCaptureStillQuality.High
                .Title = "Photo_e-releve"
            End With

            vResultCam = mCameraCapture.ShowDialog()

            If vResultCam = DialogResult.OK Then
                FN = mCameraCapture.FileName
                ' The returned name comes from the dialog's FileName rather than from the proposed
                ' default.
                nomphoto = Path.GetFileName(FN)
                MsgBox(My.Resources.Images.pictureMessageSaved & FN, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, "Pocket eReleve")

            Else
                nomphoto = "Null"
            End If
            mCameraCapture.Dispose()

            ' Returns the file name of the saved photo, or the text "Null" when the dialog is
            ' cancelled.
            Return nomphoto
        Catch
            MsgBox(My.Resources.Images.pictureErrorDevice, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "Pocket eReleve")
            Return "Null"
        End Try


    End Function
    ''' <summary>
    ''' Follows the same capture flow as PrendrePhoto, but into the single folder \My
    ''' Documents\Photos_Georef with names of the form photo_yyMMdd_N.jpg. On OK the saved path is
    ''' shown in frmEntryPhotoGeoref.LblAffichage and the proposed nomphoto is returned, not the
    ''' dialog's FileName. On cancel the dialog is disposed and "Null" is returned.
    ''' </summary>
    Public Function PrendrePhotoGeoref() As String

        Dim nomphoto As String
        Dim pictureDate As String = Now.ToString("yyMMdd")
        Dim num As Short
        Dim bTagExist As Boolean
        Dim mCameraCapture As Microsoft.WindowsMobile.Forms.CameraCaptureDialog
        Dim vResultCam As DialogResult
        Dim FN As String
        Dim ChPhotos As String = "\My Documents\Photos_Georef"

        'prendre nouvelle photo
        Try
            CreerDossier(ChPhotos)
            num = System.IO.Directory.GetFiles(ChPhotos).Length
            'vérifier si le fichier existe
            bTagExist = True

            ' N is CInt(num / 2) + 1, counted over every file in the folder regardless of date.
            ' CInt rounds halves to even, so 4 and 5 files both give N = 3. Because the loop
            ' raises num one at a time, the same N can be tested twice before it moves on.
            If System.IO.File.Exists(ChPhotos & "\photo_" & pictureDate & "_" & CInt(num / 2) + 1 & ".jpg") Then
                While bTagExist = True
                    num = num + 1
                    bTagExist = IO.File.Exists(ChPhotos & "\photo_" & pictureDate & "_" & CInt(num / 2) + 1 & ".jpg")
                End While
            End If

            nomphoto = "photo_" & pictureDate & "_" & CInt(num / 2) + 1 & ".jpg"

            mCameraCapture = New Microsoft.WindowsMobile.Forms.CameraCaptureDialog
            With mCameraCapture
                .InitialDirectory = ChPhotos
                .DefaultFileName = nomphoto
                .Mode = Microsoft.WindowsMobile.Forms.CameraCaptureMode.Still
                .Owner = frmEntryChoixTaxon
                .StillQuality = Microsoft.WindowsMobile.Forms.CameraCaptureStillQuality.High
                .Title = "Photo_e-releve"
            End With

            vResultCam = mCameraCapture.ShowDialog()

            If vResultCam = DialogResult.OK Then
                FN = mCameraCapture.FileName

                frmEntryPhotoGeoref.LblAffichage.Text = My.Resources.Images.pictureMessageSaved & FN
            Else
                mCameraCapture.Dispose()
                Return "Null"
            End If

            mCameraCapture.Dispose()

            Return nomphoto
        Catch
            MsgBox(My.Resources.Images.pictureErrorDevice, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Critical, "Pocket eReleve")
            Return "Null"
        End Try


    End Function


    ''' <summary>
    ''' Creates the folder, including any missing parents, when it does not exist. A failure only
    ''' shows a message box and returns, so callers go on and their later file access in that folder
    ''' can fail.
    ''' </summary>
    Sub CreerDossier(ByVal CheminDossier As String)

        If Not System.IO.Directory.Exists(CheminDossier) Then
            Try
                System.IO.Directory.CreateDirectory(CheminDossier)
            Catch ex As Exception
                MsgBox("Impossible de créer le doosier photos ! ", MsgBoxStyle.Critical)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Appends strChaine as one line to FormMain.NSDossier &amp; "chronometer.txt". The path is a
    ''' plain concatenation, so NSDossier must end with a separator. A new file first gets a header
    ''' line, in French when FormMain.strLangue is "fr" and in English otherwise. Returns "ok" or,
    ''' on any exception, "error", so callers test the text instead of catching.
    ''' </summary>
    Public Function saveChronometer(ByVal strChaine As String) As String
        Dim objReader As StreamReader = Nothing
        Dim objWriter As StreamWriter = Nothing
        Dim sFilemane As String

        sFilemane = FormMain.NSDossier & "chronometer.txt"
        Try
            If Not File.Exists(sFilemane) Then
                objWriter = New StreamWriter(sFilemane)
                If FormMain.strLangue = "fr" Then
                    objWriter.WriteLine("Date;heure debut;temps ecoulé;commentaire")
                Else
                    objWriter.WriteLine("Date;started time;elapsed time;comment")
                End If

                ' The header writer is closed before File.AppendText reopens the same file; left
                ' open, it would hold the file and make the append fail.
                objWriter.Close()
                objWriter = Nothing
            End If
            objWriter = File.AppendText(sFilemane)
            objWriter.WriteLine(strChaine)
            objWriter.Close()
            Return "ok"
        Catch ex As Exception
            Return "error"
        End Try

    End Function
End Module
End Namespace
