' Serializes geolocated image records and field observations to and from XML strings and files.
' ClsImageProperties holds one image's date, place and link, and writes them as a GEO_IMAGE
' element into an XmlWriter it is handed. The two list classes create that writer, write the
' GEO_IMAGES or RELEVES root, and pass the same writer through each item's export method in list
' order. They then flush and return the text. Reading goes the other way: a list constructor loads
' a file, cuts out each child element's inner XML, rewraps it as a standalone document and gives
' that string to the item's string constructor. ClsObservation writes and reads the WHAT block,
' made of a TAXON part plus either a list of field values or two fixed fields.
Imports System.Xml
Imports System.IO

Namespace DeviceApplication1
''' <summary>
''' Holds one image's WHEN, WHERE and IMG_URL values; every field stays Nothing, or without value,
''' until a constructor, InitWhen, InitWhere or a property sets it.
''' </summary>
Public Class ClsImageProperties

    Private m_Whendate As Nullable(Of Date)
    Private m_WhereName As String
    Private m_WhereLon As Nullable(Of Double)
    Private m_WhereLat As Nullable(Of Double)
    Private m_WhereAlt As Nullable(Of Double)
    Private m_WhereAccuracy As Nullable(Of Double)
    Private m_WhereComments As String
    Private m_Url As String

    ''' <summary>
    ''' Appends one GEO_IMAGE element at the writer's current position and hands the same writer
    ''' back, so callers reassign it and keep writing siblings or closing tags. It writes no
    ''' document start or root; the caller owns opening the surrounding element, closing it and
    ''' flushing. Any exception is rethrown as a plain Exception with only the message, so the
    ''' original type and stack trace are lost.
    ''' </summary>
    Public Function ExportPropToXML(ByRef writer As XmlWriter) As XmlWriter
        Try
            'on remplit le Xmlwriter avec les données du Releve

            writer.WriteStartElement("GEO_IMAGE")

            '<WHEN>
            writer.WriteStartElement("WHEN")
            ' With no date, DATE is written empty; otherwise CStr formats the date with the
            ' current culture, so the text depends on the device's regional settings.
            writer.WriteElementString("DATE", If(m_Whendate.HasValue, CStr(m_Whendate.Value), ""))
            writer.WriteEndElement() 'WHEN

            '<WHERE>
            writer.WriteStartElement("WHERE")
            ' A Nothing name or comment still produces the element, written empty.
            writer.WriteElementString("NAME", m_WhereName)
            ' Nullable(Of Double).ToString returns an empty string when there is no value, so a
            ' missing coordinate reaches ChangeDecimalSeparator as empty text; the same holds for
            ' the three lines below.
            writer.WriteElementString("LONGITUDE", ClsFunctions.ChangeDecimalSeparator(m_WhereLon.ToString(), SeparateurDecimal, "."))
            writer.WriteElementString("LATITUDE", ClsFunctions.ChangeDecimalSeparator(m_WhereLat.ToString(), SeparateurDecimal, "."))
            writer.WriteElementString("ELEVATION", ClsFunctions.ChangeDecimalSeparator(m_WhereAlt.ToString(), SeparateurDecimal, "."))
            writer.WriteElementString("ACCURACY", ClsFunctions.ChangeDecimalSeparator(m_WhereAccuracy.ToString(), SeparateurDecimal, "."))
            writer.WriteElementString("COMMENTS", m_WhereComments)
            writer.WriteEndElement() 'WHERE

            ' WHO is always written as an empty element; no field of this class fills it.
            writer.WriteStartElement("WHO")
            writer.WriteEndElement()

            'URL de l'image liée
            writer.WriteElementString("IMG_URL", m_Url)

            writer.WriteEndElement() 'GEO_IMAGE

            Return writer
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds a complete XML document for this single image: a declaration, a GEO_IMAGES root and
    ''' one GEO_IMAGE child from ExportPropToXML. This is the layout the file constructor of
    ''' ClsListImageProperties reads. It is not the /GEO_IMAGE root that the string constructor of
    ''' this class queries.
    ''' </summary>
    Public Function ExportPropertiesToXML() As String
        Try
            'Pour avoir le XML directement sous forme d'une chaine de caracteres
            Dim stringwriter As New StringWriter
            Dim writer As Xml.XmlWriter

            'il faut utiliser des settings pour insérer le CR/LF (qui sont encodés en UTF8)
            'sinon l'XML est entièrement sur une seule ligne (tout simplement parce qu'il n'y a pas de fin de ligne)
            Dim settings As New XmlWriterSettings
            settings.Indent = True
            ' NewLineOnAttributes only takes effect because Indent is True; it would put each
            ' attribute on its own line, though GEO_IMAGE output has no attributes.
            settings.NewLineOnAttributes = True
            'le fichier est encodé en Utf8 sans "BOM"
            settings.Encoding = New System.Text.UTF8Encoding(False)

            writer = Xml.XmlWriter.Create(stringwriter, settings)
            ' The declaration is emitted by hand as a processing instruction named xml, which
            ' XmlWriter accepts only as the first thing written; its encoding label is this
            ' literal text.
            writer.WriteProcessingInstruction("xml", "version=""1.0"" encoding=""utf-8"" standalone=""yes""")
            writer.WriteStartElement("GEO_IMAGES")
            writer = ExportPropToXML(writer)
            writer.WriteEndElement() 'GEO_IMAGES
            writer.WriteEndDocument()
            ' Flush pushes buffered output into the StringWriter; without it ToString could return
            ' a truncated document.
            writer.Flush()
            Return stringwriter.ToString
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes the single-image document from ExportPropertiesToXML to wFilename, replacing any
    ''' existing file, and returns True on success. If writing fails after the file is opened, the
    ''' writer is closed and the function ends without a Return, so it yields the Boolean default
    ''' False. A failure while opening the file is rethrown with only its message.
    ''' </summary>
    Public Function Save(ByVal wFilename As String) As Boolean
        Try
            Dim sw As New System.IO.StreamWriter(wFilename)
            Try
                sw.Write(ExportPropertiesToXML)
                sw.Close()
                Return True
            Catch ex As Exception
                'fermeture du doc écrit dans writer
                sw.Close()
            End Try
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Leaves every value unset; they come later through InitWhen, InitWhere or the properties.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Sets date, place and link in one call; any failure is rethrown with the prefix shown,
    ''' keeping only the inner message.
    ''' </summary>
    Public Sub New(ByVal ddate As Nullable(Of Date), ByVal sWptName As String, ByVal dlon As Nullable(Of Double), ByVal dlat As Nullable(Of Double), ByVal dalt As Nullable(Of Double), ByVal daccuracy As Nullable(Of Double), ByVal sWptCom As String, ByVal url As String)
        Try
            InitWhen(ddate)
            InitWhere(sWptName, dlon, dlat, dalt, daccuracy, sWptCom)
            m_Url = url
        Catch ex As Exception
            Throw New Exception("Erreur création station: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Parses a standalone document whose root is GEO_IMAGE, as ClsListImageProperties produces
    ''' when it rewraps each child of a GEO_IMAGES file.
    ''' </summary>
    Public Sub New(ByVal sXmlObservation As String)
        Try
            'selon le type de collecteur de données, il faut  adapter ici les méthodes 
            'pour désérialiser le fichier contenant l'observation
            Dim xmlGeoImg As New XmlDocument
            ' With no resolver, Load does not fetch external resources such as DTDs or referenced
            ' entities.
            xmlGeoImg.XmlResolver = Nothing
            Dim xmlImgReader As New StringReader(sXmlObservation)
            'sXmlObservation contient un document XMl pour un objet ClsImageProperties
            xmlGeoImg.Load(xmlImgReader)

            'when
            '<when>
            InitWhen(xmlGeoImg.SelectNodes("/GEO_IMAGE/WHEN/DATE").Item(0).InnerText)

            'where
            '<where>
            InitWhere(xmlGeoImg.SelectNodes("/GEO_IMAGE/WHERE/NAME").Item(0).InnerText, _
                ClsFunctions.GetNodeTypeDouble(xmlGeoImg, "/GEO_IMAGE/WHERE/LONGITUDE"), _
                ClsFunctions.GetNodeTypeDouble(xmlGeoImg, "/GEO_IMAGE/WHERE/LATITUDE"), _
                ClsFunctions.GetNodeTypeDouble(xmlGeoImg, "/GEO_IMAGE/WHERE/ELEVATION"), _
                ClsFunctions.GetNodeTypeDouble(xmlGeoImg, "/GEO_IMAGE/WHERE/ACCURACY"), _
                xmlGeoImg.SelectNodes("/GEO_IMAGE/WHERE/COMMENTS").Item(0).InnerText)

            ' IMG_URL sits directly under GEO_IMAGE, outside WHERE, matching where ExportPropToXML
            ' writes it.
            m_Url = xmlGeoImg.SelectNodes("/GEO_IMAGE/IMG_URL").Item(0).InnerText

        Catch ex As Exception
            ' Every parse error, including malformed XML text, leaves the constructor with this
            ' prefix and the inner message only.
            Throw New Exception("Erreur chargement fichier Image Property: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the stored date; a value without HasValue makes WHEN/DATE export as an empty
    ''' element.
    ''' </summary>
    Public Sub InitWhen(ByVal ddate As Nullable(Of Date))
        Try
            m_Whendate = ddate
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces all six WHERE values at once; an argument passed as Nothing clears that value
    ''' rather than keeping the old one.
    ''' </summary>
    Public Sub InitWhere(ByVal sWptName As String, ByVal dlon As Nullable(Of Double), ByVal dlat As Nullable(Of Double), ByVal dalt As Nullable(Of Double), ByVal daccuracy As Nullable(Of Double), ByVal sWptCom As String)
        Try
            m_WhereName = sWptName
            m_WhereLon = dlon
            m_WhereLat = dlat
            m_WhereAlt = dalt
            m_WhereAccuracy = daccuracy
            m_WhereComments = sWptCom
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

#Region " Properties "

    Public Property Whendate() As Nullable(Of Date)
        Get
            Return m_Whendate
        End Get
        Set(ByVal Value As Nullable(Of Date))
            m_Whendate = Value
        End Set
    End Property

    Public Property WhereName() As String
        Get
            Return m_WhereName
        End Get
        Set(ByVal Value As String)
            m_WhereName = Value
        End Set
    End Property

    Public Property WhereLon() As Nullable(Of Double)
        Get
            Return m_WhereLon
        End Get
        Set(ByVal Value As Nullable(Of Double))
            m_WhereLon = Value
        End Set
    End Property

    Public Property WhereLat() As Nullable(Of Double)
        Get
            Return m_WhereLat
        End Get
        Set(ByVal Value As Nullable(Of Double))
            m_WhereLat = Value
        End Set
    End Property

    Public Property WhereAlt() As Nullable(Of Double)
        Get
            Return m_WhereAlt
        End Get
        Set(ByVal Value As Nullable(Of Double))
            m_WhereAlt = Value
        End Set
    End Property

    Public Property WhereAccuracy() As Nullable(Of Double)
        Get
            Return m_WhereAccuracy
        End Get
        Set(ByVal Value As Nullable(Of Double))
            m_WhereAccuracy = Value
        End Set
    End Property

    Public Property WhereComments() As String
        Get
            Return m_WhereComments
        End Get
        Set(ByVal Value As String)
            m_WhereComments = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps to m_Url, which export writes as IMG_URL and the string constructor reads back from
    ''' that element.
    ''' </summary>
    Public Property imgUrl() As String
        Get
            Return m_Url
        End Get
        Set(ByVal Value As String)
            m_Url = Value
        End Set
    End Property

#End Region


End Class

''' <summary>
''' Holds an ordered list of ClsImageProperties and turns it into, or builds it from, a GEO_IMAGES
''' document.
''' </summary>
Public Class ClsListImageProperties

    Public xmlWriterx As XmlWriter

    ''' <summary>
    ''' Starts as an empty list, so a new instance exports a bare GEO_IMAGES root; the list
    ''' constructor and the lstImg setter replace the list object itself.
    ''' </summary>
    Private m_lstImg As New List(Of ClsImageProperties)

    ''' <summary>
    ''' Opens one writer on a StringWriter and writes the GEO_IMAGES root. Each image then appends
    ''' its GEO_IMAGE through the shared writer, and the document is closed and flushed. For
    ''' example, two images give a root with two GEO_IMAGE children, in the order they were added.
    ''' </summary>
    Public Function ExportListObsTOXML() As String
        Try
            'on remplit le Xmlwriter avec les données du Releve
            'Pour avoir le XML directement sous forme d'une chaine de caracteres
            Dim stringwriter As New StringWriter
            Dim writer As XmlWriter

            'il faut utiliser des settings pour insérer le CR/LF (qui sont encodés en UTF8)
            'sinon l'XML est entièrement sur une seule ligne (tout simplement parce qu'il n'y a pas de fin de ligne)
            Dim settings As New XmlWriterSettings
            settings.Indent = True
            settings.NewLineOnAttributes = True
            'le fichier est encodé en Utf8 sans "BOM"
            settings.Encoding = New System.Text.UTF8Encoding(False)

            writer = XmlWriter.Create(stringwriter, settings)
            writer.WriteProcessingInstruction("xml", "version=""1.0"" encoding=""utf-8"" standalone=""yes""")
            writer.WriteStartElement("GEO_IMAGES")
            ' Each call receives and returns the same writer, so all children land under the one
            ' open root.
            For Each ogeo As ClsImageProperties In m_lstImg
                writer = ogeo.ExportPropToXML(writer)
            Next
            writer.WriteEndElement() 'GEO_IMAGES
            writer.WriteEndDocument()
            writer.Flush()
            Return stringwriter.ToString
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

#Region " Constructeurs "

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Keeps the caller's list object, not a copy, so later changes through either reference show
    ''' up in both.
    ''' </summary>
    Public Sub New(ByVal lstImages As List(Of ClsImageProperties))
        m_lstImg = lstImages
    End Sub

    ''' <summary>
    ''' sXmlObservationsFile is a path or URI passed to XmlDocument.Load, not XML text.
    ''' </summary>
    Public Sub New(ByVal sXmlObservationsFile As String)
        Try
            'selon le type de collecteur de données, il faut  adapter ici les méthodes 
            'pour désérialiser le fichier contenant l'observation
            Dim xmlListImg As XmlDocument
            xmlListImg = New XmlDocument()
            xmlListImg.XmlResolver = Nothing
            xmlListImg.Load(sXmlObservationsFile)
            Dim nlImages As Xml.XmlNodeList
            nlImages = xmlListImg.SelectNodes("/GEO_IMAGES/GEO_IMAGE")
            Dim xnImg As Xml.XmlNode
            For Each xnImg In nlImages
                ' InnerXml drops the GEO_IMAGE tags, so they are added back to give the /GEO_IMAGE
                ' root the string constructor queries. A child that fails to parse is dropped by
                ' AddOneXMLImg, which returns 0, and the loop goes on. Only a load or select
                ' failure reaches the Catch.
                AddOneXMLImg("<GEO_IMAGE> " & xnImg.InnerXml & "</GEO_IMAGE>")
            Next
        Catch ex As Exception
            Throw New Exception("Erreur chargement fichier images: " & ex.Message)
        End Try
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' The setter swaps the whole list; later exports and additions use the new one.
    ''' </summary>
    Public Property lstImg() As List(Of ClsImageProperties)
        Get
            Return m_lstImg
        End Get
        Set(ByVal Value As List(Of ClsImageProperties))
            m_lstImg = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Appends the object and returns its position. ClsImageProperties does not override Equals, so
    ''' LastIndexOf finds this exact reference at the end; with three items already present, the
    ''' result is 3. On an exception the result is 0, the same value as the index of a first item.
    ''' </summary>
    Public Function AddOneObjectImg(ByVal oSta As ClsImageProperties) As Integer
        Try
            m_lstImg.Add(oSta)
            Return m_lstImg.LastIndexOf(oSta)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Parses one standalone GEO_IMAGE document and appends the result; if the constructor throws,
    ''' nothing is added and 0 comes back.
    ''' </summary>
    Public Function AddOneXMLImg(ByVal strXMLSta As String) As Integer
        Try
            Dim newSta As New ClsImageProperties(strXMLSta)
            m_lstImg.Add(newSta)
            Return m_lstImg.LastIndexOf(newSta)
        Catch ex As Exception
            Return 0
        End Try
    End Function

End Class

#Region " Classe ListObservations "
''' <summary>
''' Cette classe est le container des observations.
''' </summary>
Public Class ClsListObservations

    Public xmlWriterx As XmlWriter

    ''' <summary>
    ''' Stations are kept in insertion order, which is the order their elements are written under
    ''' RELEVES.
    ''' </summary>
    Private m_lstStations As New List(Of ClsStation)

    ''' <summary>
    ''' Follows the same writer flow as the image list, with a RELEVES root and each ClsStation
    ''' appending its own elements; isMultiSpecies is passed unchanged to every station.
    ''' </summary>
    Public Function ExportListObsTOXML(Optional ByVal isMultiSpecies As Boolean = False) As String
        Try
            'on remplit le Xmlwriter avec les données du Releve
            'Pour avoir le XML directement sous forme d'une chaine de caracteres
            Dim stringwriter As New StringWriter
            Dim writer As XmlWriter

            'il faut utiliser des settings pour insérer le CR/LF (qui sont encodés en UTF8)
            'sinon l'XML est entièrement sur une seule ligne (tout simplement parce qu'il n'y a pas de fin de ligne)
            Dim settings As New XmlWriterSettings
            settings.Indent = True
            settings.NewLineOnAttributes = True
            'le fichier est encodé en Utf8 sans "BOM"
            settings.Encoding = New System.Text.UTF8Encoding(False)

            writer = XmlWriter.Create(stringwriter, settings)
            writer.WriteProcessingInstruction("xml", "version=""1.0"" encoding=""utf-8"" standalone=""yes""")
            writer.WriteStartElement("RELEVES")
            For Each ogeo As ClsStation In m_lstStations
                writer = ogeo.ExportStaToXML(writer, isMultiSpecies)
            Next
            writer.WriteEndElement() 'RELEVES
            writer.WriteEndDocument()
            writer.Flush()
            Return stringwriter.ToString
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

#Region " Constructeurs "

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Reads every /RELEVES/RELEVE element of the file at the given path and rebuilds a station
    ''' from each one.
    ''' </summary>
    Public Sub New(ByVal sXmlObservationsFile As String)
        Try
            'selon le type de collecteur de données, il faut  adapter ici les méthodes 
            'pour désérialiser le fichier contenant l'observation
            Dim xmlListObs As XmlDocument
            xmlListObs = New XmlDocument()
            xmlListObs.XmlResolver = Nothing
            xmlListObs.Load(sXmlObservationsFile)
            Dim nlReleves As Xml.XmlNodeList
            nlReleves = xmlListObs.SelectNodes("/RELEVES/RELEVE")
            Dim xnReleve As Xml.XmlNode
            For Each xnReleve In nlReleves
                ' The RELEVE tags removed by InnerXml are restored so the station constructor gets
                ' a standalone document. A station that fails in AddOneXMLStation is skipped with
                ' a 0 result, and the loop continues.
                AddOneXMLStation("<RELEVE> " & xnReleve.InnerXml & "</RELEVE>")
            Next
        Catch ex As Exception
            Throw New Exception("Erreur chargement fichier observations: " & ex.Message)
        End Try
    End Sub

#End Region

#Region " Properties "

    Public Property lstStations() As List(Of ClsStation)
        Get
            Return m_lstStations
        End Get
        Set(ByVal Value As List(Of ClsStation))
            m_lstStations = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Returns the position LastIndexOf finds for the added station, or 0 if an exception occurs.
    ''' </summary>
    Public Function AddOneObjectStation(ByVal oSta As ClsStation) As Integer
        Try
            m_lstStations.Add(oSta)
            Return m_lstStations.LastIndexOf(oSta)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Builds a ClsStation from RELEVE text and appends it; if that constructor throws, nothing is
    ''' added and the result is 0.
    ''' </summary>
    Public Function AddOneXMLStation(ByVal strXMLSta As String) As Integer
        Try
            Dim newSta As New ClsStation(strXMLSta)
            m_lstStations.Add(newSta)
            Return m_lstStations.LastIndexOf(newSta)
        Catch ex As Exception
            Return 0
        End Try
    End Function

End Class
#End Region

#Region " Class ClsObservation "
''' <summary>
''' Holds one WHAT block: taxon details plus either a list of protocol field values or two fixed
''' fields, with each ExportObsToXML overload writing one of these shapes.
''' </summary>
Public Class ClsObservation

    ''' <summary>
    ''' Nullable, so a taxon without id writes an empty TAXON_ID.
    ''' </summary>
    Dim m_WhatTaxonId As Nullable(Of Integer)
    Dim m_WhatTaxonName As String
    Dim m_Quality As String
    Dim m_Photo As String

    ''' <summary>
    ''' The protocol name and the two fixed fields are written only by the one-argument
    ''' ExportObsToXML; the string constructor never fills them.
    ''' </summary>
    Dim m_ProtocolName As String
    Dim m_Field1Name As String
    Dim m_Field1Type As String
    Dim m_Field1Unit As String
    Dim m_Field1Value As String

    Dim m_Field2Name As String
    Dim m_Field2Type As String
    Dim m_Field2Unit As String
    Dim m_Field2Value As String

    ''' <summary>
    ''' Starts empty, so the string constructor can append to it, and the list-based export writes
    ''' an empty OBSERVATIONS element when nothing was added.
    ''' </summary>
    Dim m_fieldsList As New List(Of clsProtocolFieldValue)

    ''' <summary>
    ''' Writes one WHAT element: TAXON only for a multispecies protocol, then one OBSERVATION per
    ''' field value, as the string constructor reads it back.
    ''' </summary>
    Public Function ExportObsToXML(ByRef writer As XmlWriter, ByVal isMultiSpecies As Boolean) As XmlWriter
        ' Writes only the WHAT subtree at the writer's current position; callers open and close
        ' everything around it.
        writer.WriteStartElement("WHAT")
        If isMultiSpecies Then WriteTaxon(writer)
        writer.WriteStartElement("OBSERVATIONS")
        ' Fields are written in list order, with NAME and VALUE only and no TYPE or UNIT. For
        ' example, a field with id 3, name x and value 5 becomes an OBSERVATION with Id 3, NAME x
        ' and VALUE 5.
        For Each oField As clsProtocolFieldValue In m_fieldsList
            writer.WriteStartElement("OBSERVATION")
            ' The string constructor turns this attribute text back into a Short with CShort.
            writer.WriteAttributeString("Id", oField.fieldId.ToString)
            writer.WriteElementString("NAME", oField.fieldName)
            writer.WriteElementString("VALUE", oField.fieldValue)
            writer.WriteEndElement() 'OBSERVATION
        Next
        writer.WriteEndElement() 'OBSERVATIONS
        writer.WriteEndElement() 'WHAT
        Return writer
    End Function

    ''' <summary>
    ''' Writes WHAT with TAXON always present and exactly two OBSERVATION entries, Ids 1 and 2,
    ''' taken from the Field1 and Field2 members; fieldsList is not used. When the string
    ''' constructor reads this back, it puts NAME and VALUE into fieldsList and ignores TYPE, UNIT
    ''' and Protocol_Name.
    ''' </summary>
    Public Function ExportObsToXML(ByRef writer As XmlWriter) As XmlWriter
        'on remplit le Xmlwriter avec les données du Releve
        ' <WHAT>
        writer.WriteStartElement("WHAT")

        '<TAXON>
        WriteTaxon(writer)

        'observations
        writer.WriteStartElement("OBSERVATIONS")
        ' Protocol_Name is an attribute of OBSERVATIONS and must be written before any child
        ' element, as XmlWriter requires.
        writer.WriteAttributeString("Protocol_Name", m_ProtocolName)
        'observation 1
        writer.WriteStartElement("OBSERVATION") 'Start Observation 1
        writer.WriteAttributeString("Id", "1")
        writer.WriteElementString("NAME", m_Field1Name)
        writer.WriteElementString("TYPE", m_Field1Type)
        writer.WriteElementString("UNIT", m_Field1Unit)
        writer.WriteElementString("VALUE", m_Field1Value)
        writer.WriteEndElement() 'End Observation 1
        'observation 2
        writer.WriteStartElement("OBSERVATION") 'Start Observation 2
        writer.WriteAttributeString("Id", "2")
        writer.WriteElementString("NAME", m_Field2Name)
        writer.WriteElementString("TYPE", m_Field2Type)
        writer.WriteElementString("UNIT", m_Field2Unit)
        writer.WriteElementString("VALUE", m_Field2Value)
        writer.WriteEndElement() 'End Observation 2
        writer.WriteEndElement() 'End Observations

        writer.WriteEndElement() 'WHAT

        Return writer
    End Function

#Region " Constructeurs "

    ''' <summary>
    ''' Leaves the taxon and fixed fields unset, with the empty initial field list.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Writes TAXON with its four children; an id without value becomes an empty TAXON_ID, and
    ''' Nothing strings become empty elements.
    ''' </summary>
    Private Sub WriteTaxon(ByVal writer As XmlWriter)
        writer.WriteStartElement("TAXON")
        writer.WriteElementString("TAXON_ID", m_WhatTaxonId.ToString)
        writer.WriteElementString("TAXON_NAME", m_WhatTaxonName)
        writer.WriteElementString("QUALITY", m_Quality)
        writer.WriteElementString("PHOTO", m_Photo)
        writer.WriteEndElement() 'TAXON
    End Sub

    ''' <summary>
    ''' Uses the caller's list object as is; the taxon values stay unset, so a multispecies export
    ''' writes an empty TAXON.
    ''' </summary>
    Public Sub New(ByVal fieldsValues As List(Of clsProtocolFieldValue))
        m_fieldsList = fieldsValues
    End Sub

    ''' <summary>
    ''' Sets the taxon details and keeps the caller's field list reference.
    ''' </summary>
    Public Sub New(ByVal itaxonId As Nullable(Of Integer), ByVal sTaxonName As String, ByVal Quality As String, ByVal Photo As String, ByVal fieldsValues As List(Of clsProtocolFieldValue))
        m_WhatTaxonId = itaxonId
        m_WhatTaxonName = sTaxonName
        m_Quality = Quality
        m_Photo = Photo
        m_fieldsList = fieldsValues
    End Sub

    ''' <summary>
    ''' Fills the taxon and the two fixed fields through InitWhat; fieldsList stays the empty
    ''' initial list.
    ''' </summary>
    Public Sub New(ByVal itaxonId As Nullable(Of Integer), ByVal sTaxonName As String, ByVal Quality As String, ByVal Photo As String, ByVal ProtocolName As String, ByVal Field1Name As String, ByVal Field1Type As String, ByVal Field1Unit As String, ByVal Field1Value As String, ByVal Field2Name As String, ByVal Field2Type As String, ByVal Field2Unit As String, ByVal Field2Value As String)
        InitWhat(itaxonId, sTaxonName, Quality, Photo, ProtocolName, Field1Name, Field1Type, Field1Unit, Field1Value, Field2Name, Field2Type, Field2Unit, Field2Value)
    End Sub

    ''' <summary>
    ''' Reads the WHAT element that ExportObsToXML(writer, isMultiSpecies) writes. If a node is
    ''' missing, the error only goes to the console and the object keeps what was read so far.
    ''' </summary>
    Public Sub New(ByVal sXmlObservation As String)
        Try
            'selon le type de collecteur de données, il faut  adapter ici les méthodes 
            'pour désérialiser le fichier contenant l'observation
            Dim xmlObs As New XmlDocument
            xmlObs.XmlResolver = Nothing
            Dim xmlStationReader As New StringReader(sXmlObservation)
            xmlObs.Load(xmlStationReader)

            'what: TAXON is there for a multispecies protocol only
            If xmlObs.SelectNodes("/WHAT/TAXON").Count > 0 Then
                ' Runs only when a TAXON element exists; without one, all four taxon fields stay
                ' Nothing.
                m_WhatTaxonId = ClsFunctions.GetNodeTypeInteger(xmlObs, "/WHAT/TAXON/TAXON_ID")
                m_WhatTaxonName = xmlObs.SelectNodes("/WHAT/TAXON/TAXON_NAME").Item(0).InnerText
                m_Quality = xmlObs.SelectNodes("/WHAT/TAXON/QUALITY").Item(0).InnerText
                m_Photo = xmlObs.SelectNodes("/WHAT/TAXON/PHOTO").Item(0).InnerText
            End If
            ' Each OBSERVATION adds one entry in document order. CShort throws on an Id that is
            ' not numeric or is above 32767, and a missing Id, NAME or VALUE also throws. The
            ' Catch then ends the loop, keeping the entries already added.
            For Each xnObs As XmlNode In xmlObs.SelectNodes("/WHAT/OBSERVATIONS/OBSERVATION")
                m_fieldsList.Add(New clsProtocolFieldValue(CShort(xnObs.Attributes("Id").Value), _
                    xnObs.SelectSingleNode("NAME").InnerText, xnObs.SelectSingleNode("VALUE").InnerText))
            Next
        Catch ex As Exception
            Console.Write(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the taxon, the protocol and both fixed fields; fieldsList is left as it was.
    ''' </summary>
    Public Sub InitWhat(ByVal itaxonId As Nullable(Of Integer), ByVal sTaxonName As String, ByVal Quality As String, ByVal Photo As String, ByVal ProtocolName As String, ByVal Field1Name As String, ByVal Field1Type As String, ByVal Field1Unit As String, ByVal Field1Value As String, ByVal Field2Name As String, ByVal Field2Type As String, ByVal Field2Unit As String, ByVal Field2Value As String)
        m_WhatTaxonId = itaxonId
        m_WhatTaxonName = sTaxonName
        m_Quality = Quality
        m_Photo = Photo
        m_ProtocolName = ProtocolName
        m_Field1Name = Field1Name
        m_Field1Type = Field1Type
        m_Field1Unit = Field1Unit
        m_Field1Value = Field1Value

        m_Field2Name = Field2Name
        m_Field2Type = Field2Type
        m_Field2Unit = Field2Unit
        m_Field2Value = Field2Value
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' The getter returns the live list, so callers can add fields directly; the setter swaps the
    ''' list the list-based export uses.
    ''' </summary>
    Public Property fieldsList() As List(Of clsProtocolFieldValue)
        Get
            Return m_fieldsList
        End Get
        Set(ByVal Value As List(Of clsProtocolFieldValue))
            m_fieldsList = Value
        End Set
    End Property

    Public Property WhatTaxonId() As Nullable(Of Integer)
        Get
            Return m_WhatTaxonId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            m_WhatTaxonId = Value
        End Set
    End Property

    Public Property WhatTaxonName() As String
        Get
            Return m_WhatTaxonName
        End Get
        Set(ByVal Value As String)
            m_WhatTaxonName = Value
        End Set
    End Property

    Public Property Quality() As String
        Get
            Return m_Quality
        End Get
        Set(ByVal Value As String)
            m_Quality = Value
        End Set
    End Property

    Public Property Photo() As String
        Get
            Return m_Photo
        End Get
        Set(ByVal Value As String)
            m_Photo = Value
        End Set
    End Property

    Public Property ProtocolName() As String
        Get
            Return m_ProtocolName
        End Get
        Set(ByVal Value As String)
            m_ProtocolName = Value
        End Set
    End Property

    Public Property Field1Name() As String
        Get
            Return m_Field1Name
        End Get
        Set(ByVal Value As String)
            m_Field1Name = Value
        End Set
    End Property

    Public Property Field1Type() As String
        Get
            Return m_Field1Type
        End Get
        Set(ByVal Value As String)
            m_Field1Type = Value
        End Set
    End Property

    Public Property Field1Unit() As String
        Get
            Return m_Field1Unit
        End Get
        Set(ByVal Value As String)
            m_Field1Unit = Value
        End Set
    End Property

    Public Property Field1Value() As String
        Get
            Return m_Field1Value
        End Get
        Set(ByVal Value As String)
            m_Field1Value = Value
        End Set
    End Property

    Public Property Field2Name() As String
        Get
            Return m_Field2Name
        End Get
        Set(ByVal Value As String)
            m_Field2Name = Value
        End Set
    End Property

    Public Property Field2Type() As String
        Get
            Return m_Field2Type
        End Get
        Set(ByVal Value As String)
            m_Field2Type = Value
        End Set
    End Property

    Public Property Field2Unit() As String
        Get
            Return m_Field2Unit
        End Get
        Set(ByVal Value As String)
            m_Field2Unit = Value
        End Set
    End Property

    Public Property Field2Value() As String
        Get
            Return m_Field2Value
        End Get
        Set(ByVal Value As String)
            m_Field2Value = Value
        End Set
    End Property

#End Region


End Class
#End Region

End Namespace
