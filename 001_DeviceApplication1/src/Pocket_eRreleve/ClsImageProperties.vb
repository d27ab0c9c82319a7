' Holds the date, place and image URL of one geotagged picture and converts it to and from a
' GEO_IMAGE XML element. Values come in through the field constructor, the Init methods or the
' properties. ExportPropToXML writes the element onto a writer that the caller supplies.
' ExportPropertiesToXML wraps that element in a GEO_IMAGES document, and Save writes that string
' to a file. The string constructor reads the other way but expects GEO_IMAGE itself as the root,
' so a saved GEO_IMAGES document is read back one element at a time through
' ClsListImageProperties.
Imports System.Xml
Imports System.Text

Namespace Pocket_eRreleve


Public Class ClsImageProperties

#Region "Private members"

#Region " WHEN "
    ''' <summary>
    ''' Has no value when the date is unknown; it is then exported as empty DATE text, and the
    ''' string constructor turns that back into no value.
    ''' </summary>
    Private m_Whendate As Nullable(Of DateTime)
#End Region

#Region " WHERE "
    Private m_WhereName As String
    Private m_WhereLon As Nullable(Of Double)
    Private m_WhereLat As Nullable(Of Double)
    Private m_WhereAlt As Nullable(Of Double)
    Private m_WhereAccuracy As Nullable(Of Double)
    Private m_WhereComments As String
#End Region

    Private m_Url As String


#End Region

#Region " Methods "

#Region " Export "
    ''' <summary>
    ''' Writes one GEO_IMAGE element at the writer's current position and returns the same writer,
    ''' which callers assign back so that several images can be written one after another.
    ''' </summary>
    Public Function ExportPropToXML(ByRef writer As System.Xml.XmlWriter) As System.Xml.XmlWriter
        Try
            writer.WriteStartElement("GEO_IMAGE")
            'When 
            writer.WriteStartElement("WHEN")
            ' The date becomes text through CType, which follows the current culture, and the
            ' string constructor parses it back with CDate under the same culture rules.
            writer.WriteElementString("DATE", If(m_Whendate.HasValue, CType(m_Whendate.Value, String), ""))
            writer.WriteEndElement() 'WHEN

            'where 
            writer.WriteStartElement("WHERE")
            writer.WriteElementString("NAME", m_WhereName)
            ' Nullable ToString gives empty text when there is no value, so a missing coordinate
            ' becomes an empty element, here and in the three lines below. The text is passed
            ' through ClsFunctions.ChangeDecimalSeparator with SeparateurDecimal and "." before it
            ' is written.
            writer.WriteElementString("LONGITUDE", ClsFunctions.ChangeDecimalSeparator(m_WhereLon.ToString(), SeparateurDecimal, "."))
            writer.WriteElementString("LATITUDE", ClsFunctions.ChangeDecimalSeparator(m_WhereLat.ToString(), SeparateurDecimal, "."))
            writer.WriteElementString("ELEVATION", ClsFunctions.ChangeDecimalSeparator(m_WhereAlt.ToString(), SeparateurDecimal, "."))
            writer.WriteElementString("ACCURACY", ClsFunctions.ChangeDecimalSeparator(m_WhereAccuracy.ToString(), SeparateurDecimal, "."))
            writer.WriteElementString("COMMENTS", m_WhereComments)
            writer.WriteEndElement() 'WHERE

            'Who
            writer.WriteStartElement("WHO")
            writer.WriteEndElement() 'WHO

            writer.WriteElementString("IMG_URL", m_Url)

            writer.WriteEndElement() ' GEO_IMAGE
            Return writer
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Builds a complete document as a string: an xml declaration, a GEO_IMAGES root and this
    ''' object's single GEO_IMAGE inside it.
    ''' </summary>
    Function ExportPropertiesToXML() As String
        Try
            Dim sw As New System.IO.StringWriter()
            Dim writer As System.Xml.XmlWriter
            Dim settings As New XmlWriterSettings
            settings.Indent = True
            settings.NewLineOnAttributes = True
            settings.Encoding = New System.Text.UTF8Encoding(False)
            writer = XmlWriter.Create(sw, settings)

            ' The declaration has to be the first thing written, because XmlWriter rejects an xml
            ' processing instruction once other content has been written.
            writer.WriteProcessingInstruction("xml", "version=""1.0"" encoding=""utf-8"" standalone=""yes""")
            writer.WriteStartElement("GEO_IMAGES")

            writer = ExportPropToXML(writer)

            writer.WriteEndElement() 'GEO_IMAGES

            writer.WriteEndDocument()
            writer.Flush()
            Return sw.ToString()
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns True once the whole document is written. If building or writing the XML fails, the
    ''' file is closed and False is returned, leaving it created but empty or partly written. If the
    ''' file cannot be opened, the error is rethrown with only its message.
    ''' </summary>
    Function Save(ByVal wFilename As String) As Boolean
        ' Creates or overwrites the file.
        Try
            ' A StreamWriter built from a path alone writes UTF-8 without a byte order mark, which
            ' matches the utf-8 declaration in the text.
            Dim sw As New System.IO.StreamWriter(wFilename)
            Try
                sw.Write(ExportPropertiesToXML())
                sw.Close()

                Return True
            Catch ex2 As Exception
                sw.Close()
                Return False
            End Try
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        Return False
    End Function
#End Region

    Sub New()
        '*******************************************************
        'Constructeur vide
        '*******************************************************
    End Sub
    Sub New(ByVal ddate As Nullable(Of DateTime), ByVal sWptName As String, ByVal dlon As Nullable(Of Double), _
            ByVal dlat As Nullable(Of Double), ByVal dalt As Nullable(Of Double), ByVal daccuracy As Nullable(Of Double), _
            ByVal sWptCom As String, ByVal url As String)
        Try
            InitWhen(ddate)
            InitWhere(sWptName, dlon, dlat, dalt, daccuracy, sWptCom)
            m_Url = url
        Catch ex As Exception
            Throw New Exception("Erreur création station: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Expects a single GEO_IMAGE root. A missing DATE, NAME, COMMENTS or IMG_URL node makes
    ''' Item(0) return Nothing, and the load then fails with the wrapped message.
    ''' </summary>
    Sub New(ByVal sXmlObservation As String)
        Try
            Dim oXmlDoc As New XmlDocument
            ' With no resolver, the parser fetches no external DTDs or entities that the input
            ' refers to.
            oXmlDoc.XmlResolver = Nothing
            Dim sr As New System.IO.StringReader(sXmlObservation)
            oXmlDoc.Load(sr)
            ' date
            Dim sDate As String = oXmlDoc.SelectNodes("/GEO_IMAGE/WHEN/DATE").Item(0).InnerText
            ' Empty DATE text means an unknown date, which mirrors how ExportPropToXML writes a
            ' date with no value.
            If sDate = "" Then InitWhen(Nothing) Else InitWhen(CDate(sDate))


            ' where
            InitWhere(oXmlDoc.SelectNodes("/GEO_IMAGE/WHERE/NAME").Item(0).InnerText, _
                ClsFunctions.GetNodeTypeDouble(oXmlDoc, "/GEO_IMAGE/WHERE/LONGITUDE"), _
                ClsFunctions.GetNodeTypeDouble(oXmlDoc, "/GEO_IMAGE/WHERE/LATITUDE"), _
                ClsFunctions.GetNodeTypeDouble(oXmlDoc, "/GEO_IMAGE/WHERE/ELEVATION"), _
                ClsFunctions.GetNodeTypeDouble(oXmlDoc, "/GEO_IMAGE/WHERE/ACCURACY"), oXmlDoc.SelectNodes("/GEO_IMAGE/WHERE/COMMENTS").Item(0).InnerText)

            m_Url = oXmlDoc.SelectNodes("/GEO_IMAGE/IMG_URL").Item(0).InnerText

        Catch ex As Exception
            Throw New Exception("Erreur chargement fichier Image Property: " & ex.Message)
        End Try
    End Sub
    Public Sub InitWhen(ByVal ddate As Nullable(Of DateTime))
        Try
            m_Whendate = ddate
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces every location field at once, so callers must pass all values, including those
    ''' meant to stay empty.
    ''' </summary>
    Public Sub InitWhere(ByVal sWptName As String, ByVal dlon As Nullable(Of Double), _
            ByVal dlat As Nullable(Of Double), ByVal dalt As Nullable(Of Double), ByVal daccuracy As Nullable(Of Double), ByVal sWptCom As String)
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

    Property Whendate() As Nullable(Of DateTime)
        Get
            Return m_Whendate
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            m_Whendate = Value
        End Set
    End Property
    Property WhereName() As String
        Get
            Return m_WhereName
        End Get
        Set(ByVal Value As String)
            m_WhereName = Value
        End Set
    End Property
    Property WhereLon() As Nullable(Of Double)
        Get
            Return m_WhereLon
        End Get
        Set(ByVal Value As Nullable(Of Double))
            m_WhereLon = Value
        End Set
    End Property
    Property WhereLat() As Nullable(Of Double)
        Get
            Return m_WhereLat
        End Get
        Set(ByVal Value As Nullable(Of Double))
            m_WhereLat = Value
        End Set
    End Property
    Property WhereAlt() As Nullable(Of Double)
        Get
            Return m_WhereAlt
        End Get
        Set(ByVal Value As Nullable(Of Double))
            m_WhereAlt = Value
        End Set
    End Property
    Property WhereAccuracy() As Nullable(Of Double)
        Get
            Return m_WhereAccuracy
        End Get
        Set(ByVal Value As Nullable(Of Double))
            m_WhereAccuracy = Value
        End Set
    End Property
    Property WhereComments() As String
        Get
            Return m_WhereComments
        End Get
        Set(ByVal Value As String)
            m_WhereComments = Value
        End Set
    End Property
    Property imgUrl() As String
        Get
            Return m_Url
        End Get
        Set(ByVal Value As String)
            m_Url = Value
        End Set
    End Property
#End Region

End Class
End Namespace
