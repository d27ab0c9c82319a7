' Keeps a list of ClsImageProperties and writes it out as one GEO_IMAGES document, or rebuilds it
' from such a file. Loading splits the document into single GEO_IMAGE fragments and parses each
' one with the ClsImageProperties string constructor. Exporting lets each image write itself onto
' one shared writer, in list order.
Imports System.Xml
Imports System.Text

Namespace Pocket_eRreleve

Public Class ClsListImageProperties
    Public xmlWriterx As XmlWriter
    Private m_lstImg As New List(Of ClsImageProperties)

    ''' <summary>
    ''' With an empty list, the result is the declaration followed by an empty GEO_IMAGES element.
    ''' </summary>
    Public Function ExportListObsTOXML() As String

        '*******************************************************
        'Exporte liste des images en XML
        '*******************************************************
        Try
            Dim sw As New System.IO.StringWriter()
            Dim writer As System.Xml.XmlWriter
            Dim settings As New XmlWriterSettings
            settings.Indent = True
            settings.NewLineOnAttributes = True
            settings.Encoding = New System.Text.UTF8Encoding(False)
            writer = XmlWriter.Create(sw, settings)

            writer.WriteProcessingInstruction("xml", "version=""1.0"" encoding=""utf-8"" standalone=""yes""")
            writer.WriteStartElement("GEO_IMAGES")

            For Each oSta As ClsImageProperties In m_lstImg
                writer = oSta.ExportPropToXML(writer)
            Next

            writer.WriteEndElement() 'GEO_IMAGES

            writer.WriteEndDocument()
            writer.Flush()
            Return sw.ToString()
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    Sub New()

    End Sub
    Sub New(ByVal lstImages As List(Of ClsImageProperties))
        ' The list is stored by reference, so items added here also show in the caller's list, and
        ' the reverse.
        m_lstImg = lstImages
    End Sub
    Sub New(ByVal sXmlObservationsFile As String)
        '*******************************************************
        'Constructeur de la class à partir d'un fichier
        '*******************************************************
        Try
            Dim oXmlDoc As New XmlDocument
            oXmlDoc.XmlResolver = Nothing
            oXmlDoc.Load(sXmlObservationsFile)

            Dim oImgNodeLst = oXmlDoc.SelectNodes("/GEO_IMAGES/GEO_IMAGE")
            For Each _oNod As XmlNode In oImgNodeLst
                ' Each element's content is wrapped in a new GEO_IMAGE root because the image
                ' constructor queries paths that start at /GEO_IMAGE. Attributes on the original
                ' element are not carried over.
                AddOneXMLImg("<GEO_IMAGE> " & _oNod.InnerXml & "</GEO_IMAGE>")
            Next
        Catch ex As Exception
            Throw New Exception("Erreur chargement fichier images: " & ex.Message)
        End Try
    End Sub

    Property lstImg() As List(Of ClsImageProperties)
        Get
            Return m_lstImg
        End Get
        Set(ByVal Value As List(Of ClsImageProperties))
            m_lstImg = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the new item's index, for example 3 when the list held three items; LastIndexOf
    ''' finds the later copy if the same object was added before. On failure, 0 is returned.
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
    ''' A fragment that fails to parse is not added and 0 is returned, so one bad image does not
    ''' stop the file constructor from loading the rest.
    ''' </summary>
    Public Function AddOneXMLImg(ByVal strXMLSta As String) As Integer
        Try
            Dim oSta As New ClsImageProperties(strXMLSta)
            m_lstImg.Add(oSta)
            Return m_lstImg.LastIndexOf(oSta)
        Catch ex As Exception
            Return 0
        End Try
    End Function


End Class
End Namespace
