' Turns an XML document listing field definitions into typed field objects. clsFields loads the
' string and takes every child element of the root. It records their count both in fieldsNumber
' and as a "number" entry in fieldsInfos, then hands each recognised element's OuterXml to the
' matching field constructor, which parses its own fragment. ClsFieldsGenerique holds the
' properties shared by field types, and clsFieldsInfo is a simple type and count pair.
Imports System.Xml
Imports System.IO
Namespace Pocket_eRreleve
    Public Class clsFields

        'Filed information structure
        Private m_fieldsCollection As List(Of Object)
        Private m_fieldsNumber As Integer
        Private m_fieldsInfos As New ArrayList

        Public Sub New(ByVal XMLData As String)
            Dim monXmlNode As XmlNode
            Dim monXmlNodes As XmlNodeList

            Dim monXmlDocument As System.Xml.XmlDocument
            Dim monStream As StringReader
            Try
                'chargement Du fichier XML
                monXmlDocument = New XmlDocument
                monStream = New StringReader(XMLData)
                monXmlDocument.Load(monStream)

                monXmlNodes = monXmlDocument.ChildNodes
                ' Selects the element children of the root element, whatever the root is called;
                ' text and comment nodes are not matched by the wildcard.
                monXmlNodes = monXmlDocument.SelectNodes("*/*")

                ' Counts every child element, including names not handled below, so fieldsNumber
                ' can exceed fieldsCollection.Count; e.g. five children with one unknown tag give
                ' 5 and 4.
                m_fieldsNumber = monXmlNodes.Count()
                Dim info = New clsFieldsInfo("number", m_fieldsNumber)
                m_fieldsInfos.Add(info)

                m_fieldsCollection = New List(Of Object)

                'lecture des différents types de Field
                For Each monXmlNode In monXmlNodes
                    Dim type = monXmlNode.Name
                    ' Elements with unrecognised names match no Case and are skipped without
                    ' error.
                    Select Case type
                        Case "field_numeric"
                            ' Each constructor receives only its element's own XML, so its XPath
                            ' queries, such as /field_text, start from that element as the root.
                            Dim champ = New clsFieldNumeric(monXmlNode.OuterXml)
                            m_fieldsCollection.Add(champ)
                        Case "field_boolean"
                            Dim champ = New clsFieldBoolean(monXmlNode.OuterXml)
                            m_fieldsCollection.Add(champ)
                        Case "field_date"
                            Dim champ = New clsFieldDate(monXmlNode.OuterXml)
                            m_fieldsCollection.Add(champ)
                        Case "field_text"
                            Dim champ = New clsFieldText(monXmlNode.OuterXml)
                            m_fieldsCollection.Add(champ)
                        Case "field_list"
                            Dim champ = New clsFieldList(monXmlNode.OuterXml)
                            m_fieldsCollection.Add(champ)
                        Case "field_photo"
                            Dim champ = New clsFieldPhoto(monXmlNode.OuterXml)
                            m_fieldsCollection.Add(champ)
                        Case "field_group"
                            Dim champ = New clsFieldGroup(monXmlNode.OuterXml)
                            m_fieldsCollection.Add(champ)
                    End Select
                Next

            Catch ex As Exception
                ' A failure in any field constructor aborts the whole load, and the nested
                ' wrapping yields a message carrying both French prefixes.
                Throw New System.Exception("Erreur chargement fichier : " + ex.Message)
            End Try

        End Sub
        Public ReadOnly Property fieldsCollection() As List(Of Object)
            Get
                Return m_fieldsCollection
            End Get
        End Property
        Public Property fieldsNumber() As Integer
            Get
                Return m_fieldsNumber
            End Get
            Set(ByVal value As Integer)
                m_fieldsNumber = value
            End Set
        End Property
        Public Property fieldsInfos() As ArrayList
            Get
                Return m_fieldsInfos
            End Get
            Set(ByVal value As ArrayList)
                m_fieldsInfos = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Base for field types, holding the id, language-specific name and display label, required
    ''' flag and last-value flag; clsFieldText's constructor fills these while parsing its XML.
    ''' </summary>
    Public Class ClsFieldsGenerique

        Private m_FiledId As Integer
        Private m_FieldName As String
        Private m_FieldDisplayLabel As String

        Private m_required As Boolean

        ''' <summary>
        ''' Set by clsFieldText from the lastvalue attribute of default_value; False when either the
        ''' node or the attribute is missing.
        ''' </summary>
        Private m_lastValue As Boolean

        Public Sub New()
        End Sub
        Public Property name() As String
            Get
                Return m_FieldName
            End Get
            Set(ByVal value As String)
                m_FieldName = value
            End Set
        End Property
        Public Property FieldDisplayLabel() As String
            Get
                Return m_FieldDisplayLabel
            End Get
            Set(ByVal value As String)
                m_FieldDisplayLabel = value
            End Set
        End Property

        Public Property required() As Boolean
            Get
                Return m_required
            End Get
            Set(ByVal value As Boolean)
                m_required = value
            End Set
        End Property

        Public Property lastValue() As Boolean
            Get
                Return m_lastValue
            End Get
            Set(ByVal value As Boolean)
                m_lastValue = value
            End Set
        End Property
        Public Property fieldId() As Integer
            Get
                Return m_FiledId
            End Get
            Set(ByVal value As Integer)
                m_FiledId = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Type and count pair; clsFields stores one with type "number" holding the total count of
    ''' child elements under the root.
    ''' </summary>
    Public Class clsFieldsInfo
        Private m_filedsType As String
        Private m_fieldsNumber As Integer
        Public Sub New(ByVal type As String, ByVal number As Integer)
            m_filedsType = type
            m_fieldsNumber = number
        End Sub
        Public ReadOnly Property filedsType() As String
            Get
                Return m_filedsType
            End Get
        End Property
        Public ReadOnly Property fieldsNumber() As Integer
            Get
                Return m_fieldsNumber
            End Get
        End Property
    End Class
End Namespace
