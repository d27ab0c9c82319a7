' Reads one export element. Its first two attributes become the export's name and format, and its
' first child element, when named templateCsv, becomes a ClsPrExpTemplateCsv held as the template.
' clsProtocol builds one of these for each export element of a protocol.
Imports System.Xml

Namespace Pocket_eRreleve
Public Class ClsPrExport

    ' nom de l'export
    Private _name As String
    ' format de la donnee export
    Private _format As String

    ' template decrivant la ligne export
    Private _template As ClsPrExpTemplate

    Public Sub New(ByVal strXMLExport As String)

        Try
            Dim oXmlNode As XmlNode
            Dim oXmlDoc As XmlDocument
            Dim stringReader As System.IO.StringReader

            ' lecture fichier containing XML

            oXmlDoc = New XmlDocument()
            stringReader = New System.IO.StringReader(strXMLExport)
            oXmlDoc.Load(stringReader)

            ' Attributes are read by position, not by name, so the name must be the first
            ' attribute and the format the second.
            oXmlNode = oXmlDoc.SelectSingleNode("/export")
            Me._name = oXmlNode.Attributes(0).Value
            Me._format = oXmlNode.Attributes(1).Value

            ' Only the first child is examined; any other element name leaves template as Nothing.
            oXmlNode = oXmlDoc.SelectSingleNode("/export/*")
            Select Case oXmlNode.Name
                Case "templateCsv"
                    ' The template gets the child's own OuterXml, so its XPath queries rooted at
                    ' /templateCsv match.
                    Dim oTemplate As ClsPrExpTemplateCsv = New ClsPrExpTemplateCsv(oXmlNode.OuterXml)
                    Me._template = oTemplate

            End Select

        Catch ex As Exception

        End Try


    End Sub

    Public Property name As String
        Get
            Return Me._name
        End Get
        Set(ByVal value As String)
            Me._name = value
        End Set
    End Property

    Public Property format As String
        Get
            Return Me._format
        End Get
        Set(ByVal value As String)
            Me._format = value
        End Set
    End Property

    Public Property template As ClsPrExpTemplate
        Get
            Return Me._template
        End Get
        Set(ByVal value As ClsPrExpTemplate)
            Me._template = value
        End Set
    End Property

End Class
End Namespace
