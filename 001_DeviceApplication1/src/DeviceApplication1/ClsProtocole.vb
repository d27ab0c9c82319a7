' Holds one protocol definition as ten strings: a name, two fields each with a name, type, unit
' and value, and a packed list of choices. Every unset string defaults to the text "Null".
' ExportProtToXML writes one PROTOCOLE element onto a caller's writer, and ExportProtocoleToXML
' wraps that element in a PROTOCOLES root and returns the text. The file constructor reads one
' PROTOCOLE back by position and hands the values to Init. When either field type is "liste", the
' list is packed as "count;longest;item;item;...;", and export and import must both keep that
' layout.
Imports System.IO
Imports System.Xml

Namespace DeviceApplication1
Public Class ClsProtocole

    Private _strProtName As String = "Null"
    Private _strProtField1Name As String = "Null"
    Private _strProtField1Type As String = "Null"
    Private _strProtField1Unit As String = "Null"
    Private _strProtField1Value As String = "Null"
    Private _strProtField2Name As String = "Null"
    Private _strProtField2Type As String = "Null"
    Private _strProtField2Unit As String = "Null"
    Private _strProtField2Value As String = "Null"
    ''' <summary>
    ''' This holds the packed choice list, or the literal "Null" when no field is a list. For
    ''' example, the items a, bb and ccc are stored as "3;3;a;bb;ccc;".
    ''' </summary>
    Private _strProtListValues As String = "Null"
    ''' <summary>
    ''' The child elements are written in a fixed order. The file constructor reads the first eight
    ''' children by position, so reordering or inserting elements here breaks loading.
    ''' </summary>
    Public Function ExportProtToXML(ByRef writer As Xml.XmlWriter) As Xml.XmlWriter

        Dim i_item As Int16
        Dim i_val As Int16
        Try
            writer.WriteStartElement("PROTOCOLE")
            writer.WriteAttributeString("Name", "", Me._strProtName)
            writer.WriteElementString("FIELD1_NAME", Me._strProtField1Name)
            writer.WriteElementString("FIELD1_TYPE", Me._strProtField1Type)
            writer.WriteElementString("FIELD1_UNIT", Me._strProtField1Unit)
            writer.WriteElementString("FIELD1_VALUE", Me._strProtField1Value)
            writer.WriteElementString("FIELD2_NAME", Me._strProtField2Name)
            writer.WriteElementString("FIELD2_TYPE", Me._strProtField2Type)
            writer.WriteElementString("FIELD2_UNIT", Me._strProtField2Unit)
            writer.WriteElementString("FIELD2_VALUE", Me._strProtField2Value)
            If (_strProtField1Type = "liste" Or _strProtField2Type = "liste") Then
                writer.WriteStartElement("LIST")
                ' The first packed entry is the item count, and the loop runs from index 2 so that
                ' the count and longest-length entries are skipped. For "3;3;a;bb;ccc;" it emits
                ' indices 2 to 4, which are a, bb and ccc. A count larger than the stored items
                ' runs past the array and throws. A list still set to "Null" fails the Int16
                ' conversion.
                i_item = CType(Me._strProtListValues.Split(";"c)(0), Int16)
                For i_val = 2 To i_item + 1
                    writer.WriteElementString("ITEM", Me._strProtListValues.Split(";"c)(i_val))
                Next
                writer.WriteEndElement()
            Else
                ' For non-list protocols the packed string, normally "Null", is written as the
                ' text of LIST, so the element is always present.
                writer.WriteElementString("LIST", Me._strProtListValues)
            End If

            writer.WriteEndElement()

            Return writer
        Catch ex As Exception
            ' Only the message is carried over; the original exception type and stack trace are
            ' lost.
            Throw New Exception(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Builds a complete single-protocol document in memory: the XML declaration, a PROTOCOLES
    ''' root, and the one PROTOCOLE from ExportProtToXML.
    ''' </summary>
    Public Function ExportProtocoleToXML() As String

        Dim aStr As String
        Try
            ' Open our document
            Dim stringWriter As New StringWriter()
            Dim settings As New XmlWriterSettings
            settings.Indent = True
            settings.NewLineOnAttributes = True
            settings.Encoding = New System.Text.UTF8Encoding(False)
            Dim writer As Xml.XmlWriter = Xml.XmlWriter.Create(stringWriter, settings)
            ' Start our XML document
            writer.WriteProcessingInstruction("xml", "version=""1.0"" encoding=""utf-8"" standalone=""yes""")
            writer.WriteStartElement("PROTOCOLES")

            writer = Me.ExportProtToXML(writer)

            ' This closes PROTOCOLES; the PROTOCOLE element was already closed inside
            ' ExportProtToXML.
            writer.WriteEndElement()

            ' End our document
            writer.WriteEndDocument()

            ' Flush our data and save it 
            writer.Flush()

            ' The StringWriter only holds the full text after the Flush above.
            aStr = stringWriter.ToString

            Return aStr

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Function

    Public Sub New()

    End Sub
    ''' <summary>
    ''' This forwards to Init. A single-field protocol can pass only the first five arguments, and
    ''' the rest stay "Null".
    ''' </summary>
    Public Sub New(ByVal ProtName As String, _
                ByVal Field1Name As String, _
                ByVal Field1Type As String, _
                ByVal Field1Unit As String, _
                ByVal Field1Value As String, _
                Optional ByVal Field2Name As String = "Null", _
                Optional ByVal Field2Type As String = "Null", _
                Optional ByVal Field2Unit As String = "Null", _
                Optional ByVal Field2Value As String = "Null", _
                Optional ByVal ListValues As String = "Null")

        Init(ProtName, Field1Name, Field1Type, Field1Unit, Field1Value, Field2Name, Field2Type, Field2Unit, Field2Value, ListValues)

    End Sub
    ''' <summary>
    ''' Init overwrites all ten fields without any checks. The list must already be in the packed
    ''' format if a type is "liste", or a later export fails.
    ''' </summary>
    Public Sub Init(ByVal ProtName As String, _
                        ByVal Field1Name As String, _
                        ByVal Field1Type As String, _
                        ByVal Field1Unit As String, _
                        ByVal Field1Value As String, _
                        Optional ByVal Field2Name As String = "Null", _
                        Optional ByVal Field2Type As String = "Null", _
                        Optional ByVal Field2Unit As String = "Null", _
                        Optional ByVal Field2Value As String = "Null", _
                        Optional ByVal ListValues As String = "Null")

        _strProtName = ProtName
        _strProtField1Name = Field1Name
        _strProtField1Type = Field1Type
        _strProtField1Unit = Field1Unit
        _strProtField1Value = Field1Value
        _strProtField2Name = Field2Name
        _strProtField2Type = Field2Type
        _strProtField2Unit = Field2Unit
        _strProtField2Value = Field2Value
        _strProtListValues = ListValues

    End Sub

    ''' <summary>
    ''' Loads a protocol file. With the default "Null", the first child of the root is read. Any
    ''' other non-empty nodeName selects the PROTOCOLE whose Name attribute matches. An empty
    ''' nodeName leaves nodeVal Nothing, so the attribute read below fails and the wrapped error is
    ''' thrown.
    ''' </summary>
    Public Sub New(ByVal XmlFile As String, Optional ByVal nodeName As String = "Null")
        Dim xmlDoc As New XmlDocument
        Dim nbVal As Int16
        Dim liststrVal As String
        Dim lstVal As XmlNodeList
        Dim liststrItems As XmlNodeList
        Dim nodeVal As XmlNode
        Dim nodeItem As XmlNode
        Dim nodeField1_Type As XmlNode
        Dim nodeField2_Type As XmlNode
        Dim strProtName As String
        Dim strListValues As String
        Dim elemRoot As XmlElement
        Dim strValues As String
        Dim nbChar As Int16
        Dim strItem As String

        Try

            xmlDoc.Load(XmlFile)
            elemRoot = xmlDoc.DocumentElement

            strProtName = ""
            lstVal = Nothing
            liststrItems = Nothing
            nodeVal = Nothing
            If nodeName = "Null" Then

                nodeVal = elemRoot.FirstChild()
                lstVal = nodeVal.ChildNodes
                strProtName = nodeVal.Attributes.Item(0).Value & ";"

            ElseIf nodeName <> "" Then

                ' The name is pasted inside single quotes in the XPath. If no protocol matches,
                ' the result is Nothing and the next line fails.
                nodeVal = elemRoot.SelectSingleNode("PROTOCOLE[@Name= '" & nodeName & "' ]")
                lstVal = nodeVal.ChildNodes
                strProtName = nodeVal.Attributes.Item(0).Value

            End If

            ' Whichever branch ran, the name is taken from the node's first attribute, which in
            ' exported files is Name.
            strProtName = nodeVal.Attributes.Item(0).Value

            nodeField1_Type = nodeVal.SelectSingleNode("FIELD1_TYPE")
            nodeField2_Type = nodeVal.SelectSingleNode("FIELD2_TYPE")

            ' The packed list is rebuilt in the form ExportProtToXML expects: the child count, the
            ' longest item length, then each item followed by ";". For example, LIST items a, bb
            ' and ccc give "3;3;a;bb;ccc;".
            If (nodeField1_Type.InnerText = "liste" Or nodeField2_Type.InnerText = "liste") Then

                ' The variable is reused here to hold the LIST node rather than a type node.
                nodeField1_Type = nodeVal.SelectSingleNode("LIST")
                liststrItems = nodeField1_Type.ChildNodes
                nbVal = CType(liststrItems.Count, Int16)
                liststrVal = ""
                nbChar = 0
                For Each nodeItem In liststrItems
                    strItem = nodeItem.InnerText
                    nbChar = CType(Math.Max(CInt(nbChar), strItem.Length), Int16)
                    liststrVal = liststrVal & strItem & ";"
                Next nodeItem
                strListValues = nbVal.ToString & ";" & nbChar.ToString & ";" & liststrVal
            Else
                strListValues = "Null"
            End If

            strValues = lstVal(0).InnerText & lstVal(1).InnerText & lstVal(2).InnerText & lstVal(3).InnerText & lstVal(4).InnerText & lstVal(5).InnerText & lstVal(6).InnerText & lstVal(7).InnerText

            ' The attribute is not a child node, so lstVal(0) is FIELD1_NAME and lstVal(7) is
            ' FIELD2_VALUE, in the order ExportProtToXML writes them. A node with fewer than eight
            ' children makes an item Nothing, and the load fails.
            Me.Init(strProtName, lstVal(0).InnerText, lstVal(1).InnerText, lstVal(2).InnerText, lstVal(3).InnerText, lstVal(4).InnerText, lstVal(5).InnerText, lstVal(6).InnerText, lstVal(7).InnerText, strListValues)

        Catch ex As Exception
            ' Every failure in the constructor, from a bad path to a missing node, surfaces as
            ' this single exception type with a French prefix.
            Throw New Exception("Erreur chargement fichier Protocole: " & ex.Message)
        End Try


    End Sub

    Public Property strProtName() As String
        Get
            Return Me._strProtName
        End Get
        Set(ByVal Value As String)
            Me._strProtName = Value
        End Set
    End Property
    Public Property strProtField1Name() As String
        Get
            Return Me._strProtField1Name
        End Get
        Set(ByVal Value As String)
            Me._strProtField1Name = Value
        End Set
    End Property
    Public Property strProtField1Type() As String
        Get
            Return Me._strProtField1Type
        End Get
        Set(ByVal Value As String)
            Me._strProtField1Type = Value
        End Set
    End Property
    Public Property strProtField1Unit() As String
        Get
            Return Me._strProtField1Unit
        End Get
        Set(ByVal Value As String)
            Me._strProtField1Unit = Value
        End Set
    End Property
    Public Property strProtField1Value() As String
        Get
            Return Me._strProtField1Value
        End Get
        Set(ByVal Value As String)
            Me._strProtField1Value = Value
        End Set
    End Property
    Public Property strProtField2Name() As String
        Get
            Return Me._strProtField2Name
        End Get
        Set(ByVal Value As String)
            Me._strProtField2Name = Value
        End Set
    End Property
    Public Property strProtField2Type() As String
        Get
            Return Me._strProtField2Type
        End Get
        Set(ByVal Value As String)
            Me._strProtField2Type = Value
        End Set
    End Property
    Public Property strProtField2Unit() As String
        Get
            Return Me._strProtField2Unit
        End Get
        Set(ByVal Value As String)
            Me._strProtField2Unit = Value
        End Set
    End Property
    Public Property strProtField2Value() As String
        Get
            Return Me._strProtField2Value
        End Get
        Set(ByVal Value As String)
            Me._strProtField2Value = Value
        End Set
    End Property
    ''' <summary>
    ''' If a field type is "liste", this setter must receive the packed "count;longest;items"
    ''' string. Otherwise ExportProtToXML fails on the count.
    ''' </summary>
    Public Property strProtListValues() As String
        Get
            Return Me._strProtListValues
        End Get
        Set(ByVal Value As String)
            Me._strProtListValues = Value
        End Set
    End Property
End Class
End Namespace
