' Builds a text-field definition from an XML fragment whose root is field_text, filling the
' inherited generic field properties plus the text-specific default value, length constraint and
' multiline flag. The constructor parses the string once and then queries it with XPath: the
' root's first attribute gives the id, label and display_label children are matched against
' OsLanguage(), and each optional constraint node falls back to a default when absent. Any parsing
' or conversion failure is rethrown as one plain Exception carrying the original message.
Imports System.Xml
Imports System.IO
Namespace Pocket_eRreleve
    Public Class clsFieldText
        Inherits ClsFieldsGenerique

        '<text> field type
        Private m_default_value As String
        ''' <summary>
        ''' Value of the string_length constraint; stays 0 when that node is absent.
        ''' </summary>
        Private m_stringLength As Integer
        Private m_multiline As Boolean

        Public Sub New(ByVal XMLData As String)
            Dim monXmlNode As XmlNode
            Dim monXmlNodes As XmlNodeList

            Dim monXmlDocument As System.Xml.XmlDocument
            Dim monStream As StringReader
            Try
                '// Fichier XML a charger ###############################
                monXmlDocument = New XmlDocument
                monStream = New StringReader(XMLData)
                monXmlDocument.Load(monStream)

                '###########################################################################
                'SELECT ALL field_text
                monXmlNodes = monXmlDocument.SelectNodes("/field_text")
                For Each monXmlNode In monXmlNodes
                    ' Only the first attribute is read, whatever its name, so the id must come
                    ' first on the root; non-numeric text fails the Integer conversion and lands
                    ' in the catch.
                    fieldId = monXmlNode.Attributes(0).Value
                Next
                Dim languge As String
                '//##########################################################################
                monXmlNodes = monXmlDocument.SelectNodes("/field_text/name/label")
                For Each monXmlNode In monXmlNodes
                    languge = monXmlNode.Attributes(0).Value
                    ' The language is also taken from the first attribute; if no label matches,
                    ' name stays Nothing, and if several match, the last one wins.
                    If languge = OsLanguage() Then name = monXmlNode.InnerText
                Next

                'SELECT ALL <display_label>s
                monXmlNodes = monXmlDocument.SelectNodes("/field_text/name/display_label")
                For Each monXmlNode In monXmlNodes
                    languge = monXmlNode.Attributes(0).Value
                    If languge = OsLanguage() Then FieldDisplayLabel = monXmlNode.InnerText
                Next

                '//##########################################################################
                'SELECT field_text/default_value
                monXmlNode = monXmlDocument.SelectSingleNode("/field_text/default_value")
                If monXmlNode Is Nothing Then
                    m_default_value = Nothing
                    ' Without a default_value node the last-value behaviour is off as well.
                    lastValue = False
                Else
                    m_default_value = monXmlNode.InnerText
                    Dim attr = monXmlNode.Attributes("lastvalue")
                    If attr Is Nothing Then
                        lastValue = False
                    Else
                        ' Boolean.Parse accepts only true or false text in any letter case; other
                        ' text throws and is rewrapped below.
                        lastValue = System.Boolean.Parse(attr.Value)
                    End If
                End If

                'SELECT field_text/constraints/required
                monXmlNode = monXmlDocument.SelectSingleNode("/field_text/constraints/required")
                If monXmlNode Is Nothing Then
                    required = False
                Else
                    ' VB's implicit String-to-Boolean conversion accepts "True"/"False" and
                    ' numeric text such as "1" or "0"; any other text throws.
                    required = monXmlNode.InnerText
                End If

                'SELECT field_text/constraints/string_length
                monXmlNode = monXmlDocument.SelectSingleNode("/field_text/constraints/string_length")
                If monXmlNode Is Nothing Then
                    m_stringLength = 0
                Else
                    ' Implicit String-to-Integer conversion: "50" gives 50 and "12.6" rounds to
                    ' 13, while empty or non-numeric text throws.
                    m_stringLength = monXmlNode.InnerText
                End If

                'SELECT field_text/constraints/multiline
                monXmlNode = monXmlDocument.SelectSingleNode("/field_text/constraints/multiline")
                If monXmlNode Is Nothing Then
                    m_multiline = False
                Else
                    m_multiline = monXmlNode.InnerText
                End If

            Catch ex As Exception
                ' Callers get a plain Exception whose message is this prefix plus the inner
                ' message; the inner exception itself is not attached.
                Throw New System.Exception("Erreur chargement fichier XML: " + ex.Message)
            End Try

        End Sub

        ''' <summary>
        ''' Nothing when the XML had no default_value node, an empty string when the node was
        ''' present but empty.
        ''' </summary>
        Public ReadOnly Property default_value() As String
            Get
                Return m_default_value
            End Get
        End Property

        Public ReadOnly Property stringLength() As Integer
            Get
                Return m_stringLength
            End Get
        End Property

        Public ReadOnly Property multiline() As Boolean
            Get
                Return m_multiline
            End Get
        End Property

    End Class
End Namespace
