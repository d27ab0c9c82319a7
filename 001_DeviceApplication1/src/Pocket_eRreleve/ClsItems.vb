' Builds list items either from separate values or from an item XML fragment, and picks the label
' that matches the device language. clsLabel is a plain pair of language and text. Both classes
' expose only read-only properties, so an instance does not change after it is constructed.
Imports System.Xml
Imports System.IO

Namespace Pocket_eRreleve


Public Class clsItem

#Region "Constructors"
    ''' <summary>
    ''' value must be integer text: "12" gives 12, while "abc" makes CType throw, and the error is
    ''' rethrown with "Error create item" in front.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal order As Integer, ByVal value As String, ByVal label As String, ByVal lg As String)
        Try
            m_itemValue = CType(value, Integer)
            m_order = order
            m_id = id
            m_strLang = lg
            m_strLabel = label
        Catch ex As Exception
            Throw New Exception("Error create item : " & ex.Message)
        End Try
    End Sub
    Public Sub New(ByVal XMLData As String, ByVal order As Integer, ByVal id As Integer)
        Try
            Dim oXmlDoc As New XmlDocument
            oXmlDoc.XmlResolver = Nothing
            Dim sr As New System.IO.StringReader(XMLData)
            oXmlDoc.Load(sr)
            ' The whole inner text of the document's last top-level node must convert to an
            ' Integer.
            m_itemValue = CType(oXmlDoc.LastChild.InnerText, Integer)
            Dim oNodeLst = oXmlDoc.SelectNodes("/item/label")
            ' Each label element's first attribute is read as the language and its second as the
            ' text, so attribute order matters. Only a language equal to OsLanguage() sets the
            ' label, and a later match replaces an earlier one. With no match the label stays
            ' Nothing.
            For Each _oNodW As XmlNode In oNodeLst
                m_strLang = _oNodW.Attributes.Item(0).Value
                If m_strLang = OsLanguage() Then
                    m_strLabel = _oNodW.Attributes.Item(1).Value
                End If
            Next
            m_order = order
            m_id = id
        Catch ex As Exception
            Throw New Exception("Error create item : " & ex.Message)
        End Try

    End Sub
#End Region

#Region "Structures"
    Private m_order As Integer
    Private m_id As Integer
    Private m_itemValue As Integer
    Private m_strLang As String
    Private m_strLabel As String
#End Region

#Region "Properties"
    ReadOnly Property label() As String
        Get
            Return m_strLabel
        End Get
    End Property
    ReadOnly Property id() As Integer
        Get
            Return m_id
        End Get
    End Property
    ReadOnly Property order() As Integer
        Get
            Return m_order
        End Get
    End Property
    ReadOnly Property value() As Integer
        Get
            Return m_itemValue
        End Get
    End Property

#End Region

End Class

Public Class clsLabel

    Private m_language As String
    Private m_label As String

#Region "Constructors"

    Public Sub New(ByVal langue As String, ByVal valeur As String)
        m_language = langue
        m_label = valeur
    End Sub
#End Region

#Region "Properties"


    ReadOnly Property label() As String
        Get
            Return m_label
        End Get
    End Property
    ReadOnly Property langue() As String
        Get
            Return m_language
        End Get
    End Property

#End Region

End Class
End Namespace
