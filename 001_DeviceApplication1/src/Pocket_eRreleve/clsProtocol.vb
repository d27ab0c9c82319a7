' Builds a protocol from its XML: the name in the device's language, a display label, the
' multispecies and monitoring flags, the list of exports and the field definitions. The
' constructor reads these in order and wraps any failure in one exception with a loading-error
' message, so a protocol is either fully read or not created. clsProtocolesList creates one for
' each protocol element, keys it by the display label and sets ProtocolId to that label.
Imports System.Xml

'-------------------------------------------------------------
' fichier de description d'un protocole
'-------------------------------------------------------------
Namespace Pocket_eRreleve
Public Class clsProtocol

    Private m_oFields As clsFields

    Dim m_protocolName As String
    Dim m_protocolDisplayName As String
    Dim m_protocolId As String
    Dim m_ProtocolFieldsNumber As Integer
    Dim m_fieldsInfos As New ArrayList
    Private m_multiSpecies As Boolean
    Private m_monitoring As Boolean
    Private m_TaxonomyFile As String
    Private m_monitoringFile As String
    Dim m_oExports As List(Of ClsPrExport)

    ''' <summary>
    ''' Leaves every field at its default, with exports and fields Nothing; nothing is parsed.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal sXmlProtocol As String)
        Try

            Dim oNodes As XmlNodeList
            Dim oXmlNode As XmlNode
            Dim oXmlDoc As XmlDocument


            Dim stringReader As System.IO.StringReader
            Dim lang As String


            ' lecture fichier containing XML
            oXmlDoc = New XmlDocument()
            stringReader = New System.IO.StringReader(sXmlProtocol)
            oXmlDoc.Load(stringReader)

            oNodes = oXmlDoc.SelectNodes("/protocol/name/label")
            For Each node As XmlNode In oNodes
                ' The language is the label's first attribute. When several labels match, the last
                ' one wins, and when none match, the name stays Nothing.
                lang = node.Attributes(0).Value
                If lang = Fonctions.OsLanguage Then
                    m_protocolName = node.InnerText
                End If
            Next

            '' ----------------------------------------------------
            oXmlNode = oXmlDoc.SelectSingleNode("/protocol/name/display_label")
            m_protocolDisplayName = oXmlNode.InnerText
            '' ----------------------------------------------------
            oXmlNode = oXmlDoc.SelectSingleNode("/protocol/multispecies")
            ' Implicit String to Boolean conversion: the text must be True or False, in any case,
            ' or a number; otherwise it throws and the whole load fails.
            m_multiSpecies = oXmlNode.InnerText

            '' ----------------------------------------------------
            oXmlNode = oXmlDoc.SelectSingleNode("/protocol/monitoring")
            m_monitoring = oXmlNode.InnerText
            If m_monitoring = True Then
                ' The locations file name is read only for monitoring protocols; otherwise the
                ' literal text Null is stored.
                oXmlNode = oXmlDoc.SelectSingleNode("/protocol/locationsFileName")
                m_monitoringFile = oXmlNode.InnerText
            Else
                m_monitoringFile = "Null"
            End If

            ' ---------------------------------------------------
            m_oExports = New List(Of ClsPrExport)
            oNodes = oXmlDoc.SelectNodes("/protocol/exports/export")
            For Each oExportNode As XmlNode In oNodes
                ' Each export element is parsed on its own, and the list keeps document order.
                Dim oExport As New ClsPrExport(oExportNode.OuterXml)
                m_oExports.Add(oExport)
            Next

            '' ----------------------------------------------------
            oXmlNode = oXmlDoc.SelectSingleNode("/protocol/fields")
            ' The fields element must exist; clsFields parses it, and the count and infos below
            ' are copied from it afterwards.
            Me.AddOneXMLFields(oXmlNode.OuterXml)

            ''--------------------
            m_ProtocolFieldsNumber = Me.m_oFields.fieldsNumber
            m_fieldsInfos = m_oFields.fieldsInfos

        Catch ex As Exception
            Throw New Exception("Erreur chargement fichier XML: " & ex.Message)
        End Try

        '--------------------
    End Sub
    ''' <summary>
    ''' Replaces the current clsFields and returns 1. ProtocolFieldsNumber and fieldsInfos are not
    ''' refreshed, since only the constructor copies them.
    ''' </summary>
    Public Function AddOneXMLFields(ByVal strXMLFields As String) As Integer
        Try
            Dim oFields As New clsFields(strXMLFields)
            Me.m_oFields = oFields


            Return 1
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try


    End Function
    Public Function getName() As String
        Return Me.m_protocolName
    End Function

    Public Function fields() As clsFields
        Return Me.m_oFields
    End Function

    Public Property ProtocolId() As String
        Get
            Return Me.m_protocolId
        End Get
        Set(ByVal Value As String)
            Me.m_protocolId = Value
        End Set
    End Property

    Public Property ProtocolFieldsNumber() As Integer
        Get
            Return Me.m_ProtocolFieldsNumber
        End Get
        Set(ByVal Value As Integer)
            Me.m_ProtocolFieldsNumber = Value
        End Set
    End Property

    Public ReadOnly Property fieldsInfos() As System.Collections.ArrayList
        Get
            Return Me.m_fieldsInfos
        End Get
    End Property

    Public ReadOnly Property multiSpecies() As Boolean
        Get
            Return Me.m_multiSpecies
        End Get
    End Property

    Public ReadOnly Property monitoring() As Boolean
        Get
            Return Me.m_monitoring
        End Get
    End Property


    Public ReadOnly Property monitoringFile() As String
        Get
            Return Me.m_monitoringFile
        End Get
    End Property

    Public ReadOnly Property protocolDisplayName() As String
        Get
            Return m_protocolDisplayName
        End Get
    End Property

    Public ReadOnly Property exports() As List(Of ClsPrExport)
        Get
            Return m_oExports
        End Get
    End Property

End Class
End Namespace
