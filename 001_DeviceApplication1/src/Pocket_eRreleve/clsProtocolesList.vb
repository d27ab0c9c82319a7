' Loads a protocol file from the given path and keeps each protocol in a Hashtable keyed by its
' display label. Each protocol element is handed to AddOneXMLProtocol, which reports failure by
' returning 0 rather than throwing.
Imports System.Xml

Namespace Pocket_eRreleve
Public Class clsProtocolesList
    Dim xmlWriterx As XmlWriter

    Private m_lstProtocols As New Hashtable

    Public Property Protocols() As Hashtable
        Get
            Return m_lstProtocols
        End Get
        Set(ByVal Value As Hashtable)
            m_lstProtocols = Value
        End Set
    End Property

    Public Sub New(ByVal XmlFile As String)

        Try
            Dim oNodes As XmlNodeList
            Dim oXmlNode As XmlNode
            Dim oXmlDoc As XmlDocument

            oXmlDoc = New XmlDocument()
            oXmlDoc.Load(XmlFile)
            oNodes = oXmlDoc.SelectNodes("/Protocol_Form/protocol")
            For Each oXmlNode In oNodes
                Me.AddOneXMLProtocol(oXmlNode.OuterXml)
            Next
        Catch ex As Exception
            Throw New Exception("Erreur chargement fichier protocoles: " & ex.Message)
        End Try

    End Sub

    Public Function AddOneXMLProtocol(ByVal strXMLProt As String) As Integer
        Try
            Dim oProtocol As New clsProtocol(strXMLProt)
            ' Hashtable.Add throws on a repeated display label, so a second protocol with the same
            ' label is dropped and the first is kept; any parse error likewise returns 0.
            Me.m_lstProtocols.Add(oProtocol.protocolDisplayName, oProtocol)
            oProtocol.ProtocolId = oProtocol.protocolDisplayName
            Return 1
        Catch ex As Exception
            Return 0
        End Try


    End Function


End Class
End Namespace
