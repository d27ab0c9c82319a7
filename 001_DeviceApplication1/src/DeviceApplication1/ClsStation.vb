' Models one field record, RELEVE. It holds when the record was taken, where (place name,
' coordinates, GPS quality values, site and comments), who took it (two fieldworkers and a count),
' and a list of ClsObservation objects. A station is built either from values through InitWhen,
' InitWhere and InitWho, or from RELEVE XML text that feeds the same three methods. ExportStaToXML
' writes the same structure back and calls each observation's ExportObsToXML on the shared writer,
' so element names in the export and in the XML constructor must stay in step. Observations are
' appended through the two Add methods, which return the new list position.
Option Strict On
Imports System.IO
Imports System.Data
Imports System.Xml
Imports DeviceApplication1.ClsObservation

Namespace DeviceApplication1


Public Class ClsStation


#Region "Properties"
    ' WHEN
    Private m_Whendate As Nullable(Of DateTime)

    ' WHERE
    Private m_WhereName As String
    ''' <summary>
    ''' The numeric location fields are nullable so that a missing fix can be kept. A Nullable
    ''' without a value gives "" from ToString, so export writes an empty element for it.
    ''' </summary>
    Private m_WhereLon As Nullable(Of Double)
    Private m_WhereLat As Nullable(Of Double)
    Private m_WhereAlt As Nullable(Of Double)
    Private m_WhereDop As Nullable(Of Double)
    Private m_WhereAccuracy As Nullable(Of Double)
    Private m_WhereSiteId As Nullable(Of Int32)
    Private m_WhereSiteName As String
    Private m_WhereComments As String

    ' WHO
    Private m_WhoFW1ID As Nullable(Of Int32)
    Private m_WhoFW1Name As String
    Private m_WhoFW2ID As Nullable(Of Int32)
    Private m_WhoFW2Name As String
    ''' <summary>
    ''' This value is exported as the NB attribute of WHO rather than as a child element.
    ''' </summary>
    Private m_WhoFWNb As Nullable(Of Int32)

    ' WHAT
    Private m_WhatLst As New List(Of ClsObservation)
#End Region

#Region "ExportToXML"
    ''' <summary>
    ''' Writes one RELEVE element containing WHEN, WHERE, WHO and then one block per observation,
    ''' and returns the same writer. The caller owns the writer and any enclosing elements.
    ''' </summary>
    Public Function ExportStaToXML(ByRef writer As Xml.XmlWriter) As Xml.XmlWriter


        Dim obs As ClsObservation
        Try

            writer.WriteStartElement("RELEVE")

            ' RELEVE.WHEN
            writer.WriteStartElement(localName:="WHEN")
            ' formatDate returns Nothing when no date is set, and the XML constructor reads an
            ' empty DATE back as no date.
            writer.WriteElementString(localName:="DATE", value:=formatDate())
            writer.WriteEndElement()

            ' RELEVE.WHERE
            writer.WriteStartElement(localName:="WHERE")
            writer.WriteElementString(localName:="NAME", value:=Me.m_WhereName)
            ' ToString formats the Double with the current culture, so on a comma-decimal device
            ' 4.5 becomes "4,5" before the separator change is applied.
            writer.WriteElementString(localName:="LONGITUDE", value:=ClsFunctions.ChangeDecimalSeparator(Me.m_WhereLon.ToString, MainModule.SeparateurDecimal, "."))
            writer.WriteElementString(localName:="LATITUDE", value:=ClsFunctions.ChangeDecimalSeparator(Me.m_WhereLat.ToString, MainModule.SeparateurDecimal, "."))
            writer.WriteElementString(localName:="ELEVATION", value:=ClsFunctions.ChangeDecimalSeparator(Me.m_WhereAlt.ToString, MainModule.SeparateurDecimal, "."))
            writer.WriteElementString(localName:="DOP", value:=ClsFunctions.ChangeDecimalSeparator(Me.m_WhereDop.ToString, MainModule.SeparateurDecimal, "."))
            writer.WriteElementString(localName:="ACCURACY", value:=ClsFunctions.ChangeDecimalSeparator(Me.m_WhereAccuracy.ToString, MainModule.SeparateurDecimal, "."))
            writer.WriteElementString(localName:="SITE_ID", value:=Me.m_WhereSiteId.ToString)
            writer.WriteElementString(localName:="SITE_NAME", value:=Me.m_WhereSiteName)
            writer.WriteElementString(localName:="COMMENTS", value:=Me.m_WhereComments)
            writer.WriteEndElement()

            ' RELEVE.WHO
            writer.WriteStartElement(localName:="WHO")
            ' NB must be written before the child elements, because XmlWriter accepts attributes
            ' only while the start tag is still open.
            writer.WriteAttributeString(localName:="NB", value:=Me.m_WhoFWNb.ToString)
            writer.WriteElementString(localName:="FIELDWORKER1_ID", value:=Me.m_WhoFW1ID.ToString)
            writer.WriteElementString(localName:="FIELDWORKER1_NAME", value:=Me.m_WhoFW1Name)
            writer.WriteElementString(localName:="FIELDWORKER2_ID", value:=Me.m_WhoFW2ID.ToString)
            writer.WriteElementString(localName:="FIELDWORKER2_NAME", value:=Me.m_WhoFW2Name)
            writer.WriteEndElement()


            ' WHAT
            For Each obs In m_WhatLst
                writer = obs.ExportObsToXML(writer)

            Next

            ' This closes RELEVE, which was opened at the top of the method.
            writer.WriteEndElement()


            Return writer

        Catch ex As Exception
            ' Only the message is kept; the exception type and stack trace from the failing write
            ' are dropped.
            Throw New Exception(ex.Message)
        End Try
    End Function
#End Region

#Region "New"
    Public Sub New()

    End Sub

    Public Sub New(ByVal ddate As Nullable(Of DateTime), _
                    ByVal sWptName As String, _
                    ByVal dlon As Nullable(Of Double), _
                    ByVal dlat As Nullable(Of Double), _
                    ByVal dalt As Nullable(Of Double), _
                    ByVal ddop As Nullable(Of Double), _
                    ByVal daccuracy As Nullable(Of Double), _
                    ByVal dzoneId As Nullable(Of Integer), _
                    ByVal dZoneName As String, _
                    ByVal sWptCom As String, _
                    ByVal iFw1Id As Nullable(Of Integer), _
                    ByVal sFw1 As String, _
                    ByVal iFw2Id As Nullable(Of Integer), _
                    ByVal sFw2 As String, _
                    ByVal iFwNb As Nullable(Of Integer))

        Try
            Me.InitWhen(ddate)
            Me.InitWhere(sWptName:=sWptName, dlon:=dlon, dlat:=dlat, dalt:=dalt, ddop:=ddop, daccuracy:=daccuracy, dzoneId:=dzoneId, dZoneName:=dZoneName, sWptCom:=sWptCom)
            Me.InitWho(iFw1Id:=iFw1Id, sFw1:=sFw1, iFw2Id:=iFw2Id, sFw2:=sFw2, iFwNb:=iFwNb)
            ' The observation list is replaced with a fresh one, so a value-built station always
            ' starts with no observations.
            m_WhatLst = New List(Of ClsObservation)

        Catch ex As Exception
            Throw New Exception("Erreur création station: " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds a station from RELEVE XML. The paths are absolute, so the root must be RELEVE. A
    ''' missing NAME, SITE_NAME, COMMENTS, FIELDWORKER name or WHO element makes Item(0) Nothing and
    ''' the load fails. NB must hold integer text or be empty.
    ''' </summary>
    Public Sub New(ByVal sXmlObservation As String)
        Try

            Dim aObsDataNode As XmlNode
            Dim aObsNodeList As XmlNodeList
            Dim xmlSavedObs As New XmlDocument
            Dim xmlSavedObsLoader As New StringReader(sXmlObservation)

            ' The argument is XML text read through a StringReader, not a file path.
            xmlSavedObs.Load(xmlSavedObsLoader)

            Dim sWhenDate As String = xmlSavedObs.SelectNodes("/RELEVE/WHEN/DATE").Item(0).InnerText
            ' An empty DATE means no date. Other text is parsed by CDate with the current culture,
            ' which reads the sortable form that formatDate writes.
            If sWhenDate = "" Then
                Me.InitWhen(ddate:=Nothing)
            Else
                Me.InitWhen(ddate:=CDate(sWhenDate))
            End If
            ' A WHO element without an NB attribute also fails here, because GetNamedItem returns
            ' Nothing before Value is read.
            Dim sFwNb As String = xmlSavedObs.SelectNodes("/RELEVE/WHO").Item(0).Attributes.GetNamedItem("NB").Value
            Dim iFwNbRead As Nullable(Of Int32)
            If sFwNb <> "" Then
                ' An empty NB leaves the count as Nothing rather than zero.
                iFwNbRead = CType(sFwNb, Int32)
            End If
            Me.InitWhere(sWptName:=xmlSavedObs.SelectNodes("/RELEVE/WHERE/NAME").Item(0).InnerText, _
                                dlon:=ClsFunctions.GetNodeTypeDouble(xmlSavedObs, "/RELEVE/WHERE/LONGITUDE"), _
                                dlat:=ClsFunctions.GetNodeTypeDouble(xmlSavedObs, "/RELEVE/WHERE/LATITUDE"), _
                                dalt:=ClsFunctions.GetNodeTypeDouble(xmlSavedObs, "/RELEVE/WHERE/ELEVATION"), _
                                ddop:=ClsFunctions.GetNodeTypeDouble(xmlSavedObs, "/RELEVE/WHERE/DOP"), _
                                daccuracy:=ClsFunctions.GetNodeTypeDouble(xmlSavedObs, "/RELEVE/WHERE/ACCURACY"), _
                                dzoneId:=ClsFunctions.GetNodeTypeInteger(xmlSavedObs, "/RELEVE/WHERE/SITE_ID"), _
                                dZoneName:=xmlSavedObs.SelectNodes("/RELEVE/WHERE/SITE_NAME").Item(0).InnerText, _
                                sWptCom:=xmlSavedObs.SelectNodes("/RELEVE/WHERE/COMMENTS").Item(0).InnerText)
            Me.InitWho(iFw1Id:=ClsFunctions.GetNodeTypeInteger(xmlSavedObs, "/RELEVE/WHO/FIELDWORKER1_ID"), _
                       sFw1:=xmlSavedObs.SelectNodes("/RELEVE/WHO/FIELDWORKER1_NAME").Item(0).InnerText, _
                       iFw2Id:=ClsFunctions.GetNodeTypeInteger(xmlSavedObs, "/RELEVE/WHO/FIELDWORKER2_ID"), _
                       sFw2:=xmlSavedObs.SelectNodes("/RELEVE/WHO/FIELDWORKER2_NAME").Item(0).InnerText, _
                       iFwNb:=iFwNbRead)

            ' Each WHAT element becomes one observation. Its inner XML is wrapped in fresh WHAT
            ' tags so that ClsObservation receives a standalone document; any attributes on the
            ' original WHAT element are not carried over.
            aObsNodeList = xmlSavedObs.SelectNodes("/RELEVE/WHAT")
            For Each aObsDataNode In aObsNodeList
                Me.AddOneXMLObservation("<WHAT> " & aObsDataNode.InnerXml & "</WHAT>")
            Next

        Catch ex As Exception
            ' Any failure, including a bad observation, aborts the whole load under this one
            ' message.
            Throw New Exception("Erreur chargement fichier observations: " & ex.Message)
        End Try


    End Sub

    Public Sub InitWhen(ByVal ddate As Nullable(Of DateTime))
        Try
            Me.m_Whendate = ddate

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' All nine location values are replaced together, so passing Nothing for one clears it.
    ''' </summary>
    Public Sub InitWhere(ByVal sWptName As String, _
                        ByVal dlon As Nullable(Of Double), _
                        ByVal dlat As Nullable(Of Double), _
                        ByVal dalt As Nullable(Of Double), _
                        ByVal ddop As Nullable(Of Double), _
                        ByVal daccuracy As Nullable(Of Double), _
                        ByVal dzoneId As Nullable(Of Integer), _
                        ByVal dZoneName As String, _
                        ByVal sWptCom As String)

        Try
            Me.m_WhereName = sWptName
            Me.m_WhereLon = dlon
            Me.m_WhereLat = dlat
            Me.m_WhereAlt = dalt
            Me.m_WhereDop = ddop
            Me.m_WhereAccuracy = daccuracy
            Me.m_WhereSiteId = dzoneId
            Me.m_WhereSiteName = dZoneName
            Me.m_WhereComments = sWptCom

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both fieldworkers and the count are replaced together. The count is stored as given and is
    ''' not checked against how many names are filled.
    ''' </summary>
    Public Sub InitWho(ByVal iFw1Id As Nullable(Of Integer), _
                        ByVal sFw1 As String, _
                        ByVal iFw2Id As Nullable(Of Integer), _
                        ByVal sFw2 As String, _
                        ByVal iFwNb As Nullable(Of Integer))
        Try

            Me.m_WhoFW1ID = iFw1Id
            Me.m_WhoFw1Name = sFw1
            Me.m_WhoFW2ID = iFw2Id
            Me.m_WhoFW2Name = sFw2
            Me.m_WhoFWNb = iFwNb

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub
#End Region

#Region "DateChecking/Parsing"
    ''' <summary>
    ''' The "s" pattern gives the sortable, culture-independent form yyyy-MM-ddTHH:mm:ss, with no
    ''' fractional seconds and no time zone. Nothing is returned when no date is set.
    ''' </summary>
    Public Function formatDate() As String

        If Not IsNothing(Me.m_Whendate) Then

            ' Here the nullable is known to hold a value, so CDate simply unwraps it.
            Dim dd As DateTime = CDate(Me.m_Whendate)
            Return dd.ToString("s")

        Else

            Return Nothing

        End If

    End Function
#End Region


    Public Property Whendate() As Nullable(Of DateTime)
        Get
            Return Me.m_Whendate
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            Me.m_Whendate = Value
        End Set
    End Property
    Public Property WhereName() As String
        Get
            Return Me.m_WhereName
        End Get
        Set(ByVal Value As String)
            Me.m_WhereName = Value
        End Set
    End Property
    Public Property WhereLon() As Nullable(Of Double)
        Get
            Return Me.m_WhereLon
        End Get
        Set(ByVal Value As Nullable(Of Double))
            Me.m_WhereLon = Value
        End Set
    End Property
    Public Property WhereLat() As Nullable(Of Double)
        Get
            Return Me.m_WhereLat
        End Get
        Set(ByVal Value As Nullable(Of Double))
            Me.m_WhereLat = Value
        End Set
    End Property
    Public Property WhereAlt() As Nullable(Of Double)
        Get
            Return Me.m_WhereAlt
        End Get
        Set(ByVal Value As Nullable(Of Double))
            Me.m_WhereAlt = Value
        End Set
    End Property
    Public Property WhereDop() As Nullable(Of Double)
        Get
            Return Me.m_WhereDop
        End Get
        Set(ByVal Value As Nullable(Of Double))
            Me.m_WhereDop = Value
        End Set
    End Property
    Public Property WhereSiteId() As Nullable(Of Int32)
        Get
            Return Me.m_WhereSiteId
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            Me.m_WhereSiteId = Value
        End Set
    End Property
    Public Property WhereSiteName() As String
        Get
            Return Me.m_WhereSiteName
        End Get
        Set(ByVal Value As String)
            Me.m_WhereSiteName = Value
        End Set
    End Property
    Public Property WhereAccuracy() As Nullable(Of Double)
        Get
            Return Me.m_WhereAccuracy
        End Get
        Set(ByVal Value As Nullable(Of Double))
            Me.m_WhereAccuracy = Value
        End Set
    End Property
    Public Property WhereComments() As String
        Get
            Return Me.m_WhereComments
        End Get
        Set(ByVal Value As String)
            Me.m_WhereComments = Value
        End Set
    End Property


    Public Property WhoFW1ID() As Nullable(Of Int32)
        Get
            Return Me.m_WhoFW1ID
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            Me.m_WhoFW1ID = Value
        End Set
    End Property
    Public Property WhoFW1Name() As String
        Get
            Return Me.m_WhoFW1Name
        End Get
        Set(ByVal Value As String)
            Me.m_WhoFW1Name = Value
        End Set
    End Property
    Public Property WhoFW2ID() As Nullable(Of Int32)
        Get
            Return Me.m_WhoFW2ID
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            Me.m_WhoFW2ID = Value
        End Set
    End Property
    Public Property WhoFW2Name() As String
        Get
            Return Me.m_WhoFW2Name
        End Get
        Set(ByVal Value As String)
            Me.m_WhoFW2Name = Value
        End Set
    End Property
    Public Property WhoFWNb() As Nullable(Of Int32)
        Get
            Return Me.m_WhoFWNb
        End Get
        Set(ByVal Value As Nullable(Of Int32))
            Me.m_WhoFWNb = Value
        End Set
    End Property


    ''' <summary>
    ''' Setting this replaces the list object itself. Code still holding the old list will not see
    ''' observations added afterwards, and a list set to Nothing makes the Add methods and export
    ''' fail.
    ''' </summary>
    Public Property WhatLst() As List(Of ClsObservation)
        Get
            Return Me.m_WhatLst
        End Get
        Set(ByVal Value As List(Of ClsObservation))
            Me.m_WhatLst = Value
        End Set
    End Property


    ''' <summary>
    ''' Parses one WHAT fragment into an observation, appends it and returns its position. Because
    ''' it was just added at the end, LastIndexOf finds it there: with two observations already
    ''' present, the result is 2.
    ''' </summary>
    Public Function AddOneXMLObservation(ByVal strXMLObs As String) As Int32
        Dim newObs As ClsObservation
        Dim index As Int32

        Try

            newObs = New ClsObservation(strXMLObs)
            Me.m_WhatLst.Add(newObs)
            index = Me.m_WhatLst.LastIndexOf(newObs)

            Return index

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Appends an existing observation and returns its position. If the same object is added twice,
    ''' LastIndexOf reports the later position.
    ''' </summary>
    Public Function AddOneObjectObservation(ByVal oObs As ClsObservation) As Int32
        Dim index As Int32

        Try
            Me.m_WhatLst.Add(oObs)
            index = Me.m_WhatLst.LastIndexOf(oObs)

            Return index

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Function

End Class
End Namespace
