' Holds one survey record, a RELEVE, with its date, location, field workers, project and a list of
' ClsObservation. ExportStaToXML writes the record and then asks each observation to write itself
' onto the same writer. The string constructor parses a RELEVE fragment and fills the same fields
' through InitWhen, InitWhere and InitWho. It rebuilds each WHAT child through
' AddOneXMLObservation. Every constructor creates the observation list, and both exporting and
' adding depend on that list being present.
Imports System.Xml

Namespace Pocket_eRreleve

Public Class ClsStation


#Region "Private members"

#Region " WHEN "
    Private m_Whendate As Nullable(Of DateTime)
#End Region

#Region " WHERE "
    Private m_WhereName As String
    Private m_WhereLon As Nullable(Of Double)
    Private m_WhereLat As Nullable(Of Double)
    Private m_WhereAlt As Nullable(Of Double)
    Private m_WhereDop As Nullable(Of Double)
    Private m_WhereAccuracy As Nullable(Of Double)
    Private m_WhereSiteId As Nullable(Of Integer)
    Private m_WhereSiteName As String
    Private m_WhereComments As String
#End Region

#Region " WHO "
    ''' <summary>
    ''' Kept as Nullable so that an unknown worker is exported as empty FIELDWORKER1_ID text and
    ''' read back through GetNodeTypeInteger.
    ''' </summary>
    Private m_WhoFW1ID As Nullable(Of Integer)         ' Nullable(of integer)
    Private m_WhoFW1Name As String
    Private m_ProjID As Nullable(Of Integer)
    Private m_ProjName As String
    Private m_WhoFWNb As Nullable(Of Integer)      'nombre de travailleurs de terrain

#End Region

    ''' <summary>
    ''' Shared with callers through WhatLst; exporting and the Add methods both assume it is not
    ''' Nothing.
    ''' </summary>
    Private m_WhatLst As List(Of ClsObservation)

#End Region

#Region " Methods "

#Region " Export "
    ''' <summary>
    ''' Writes WHEN, WHERE and WHO in that order, then the observations in list order, all inside
    ''' one RELEVE element. It returns the same writer so callers can keep writing. isMultiSpecies
    ''' is only passed on to each ClsObservation.ExportObsToXML.
    ''' </summary>
    Public Function ExportStaToXML(ByRef writer As System.Xml.XmlWriter, ByVal isMultiSpecies As Boolean) As System.Xml.XmlWriter
        Try
            writer.WriteStartElement("RELEVE")
            'When 
            writer.WriteStartElement("WHEN")
            ' The date becomes text through CType, which follows the current culture, and the
            ' string constructor parses it back with CDate.
            writer.WriteElementString("DATE", CType(m_Whendate, String))
            writer.WriteEndElement() 'WHEN

            'where 
            writer.WriteStartElement("WHERE")
            writer.WriteElementString("NAME", m_WhereName)
            ' Nullable ToString gives empty text when there is no value, so missing numbers become
            ' empty elements. Decimal values also pass through ClsFunctions.ChangeDecimalSeparator
            ' with SeparateurDecimal and ".".
            writer.WriteElementString("LONGITUDE", ClsFunctions.ChangeDecimalSeparator(m_WhereLon.ToString(), SeparateurDecimal, "."))
            writer.WriteElementString("LATITUDE", ClsFunctions.ChangeDecimalSeparator(m_WhereLat.ToString(), SeparateurDecimal, "."))
            writer.WriteElementString("ELEVATION", ClsFunctions.ChangeDecimalSeparator(m_WhereAlt.ToString(), SeparateurDecimal, "."))
            writer.WriteElementString("DOP", ClsFunctions.ChangeDecimalSeparator(m_WhereDop.ToString(), SeparateurDecimal, "."))
            writer.WriteElementString("ACCURACY", ClsFunctions.ChangeDecimalSeparator(m_WhereAccuracy.ToString(), SeparateurDecimal, "."))
            ' SITE_ID is an integer, so it is written with plain ToString and no separator change.
            writer.WriteElementString("SITE_ID", m_WhereSiteId.ToString())
            writer.WriteElementString("SITE_NAME", m_WhereSiteName)
            writer.WriteElementString("COMMENTS", m_WhereComments)
            writer.WriteEndElement() 'WHERE

            'Who
            writer.WriteStartElement("WHO")
            ' The attribute has to be written right after WriteStartElement and before any child
            ' element, or XmlWriter throws. When loading, NB is converted with CType to Integer,
            ' and empty text there is read back as a null count.
            writer.WriteAttributeString("NB", m_WhoFWNb.ToString())
            writer.WriteElementString("FIELDWORKER1_ID", m_WhoFW1ID.ToString())
            writer.WriteElementString("FIELDWORKER1_NAME", m_WhoFW1Name)
            ' The project id and name come from the third and fourth InitWho arguments, which are
            ' named iFw2Id and sFw2.
            writer.WriteElementString("PROJ_ID", m_ProjID.ToString())
            writer.WriteElementString("PROJ_NAME", m_ProjName)
            writer.WriteEndElement() 'WHO

            'What
            For Each oOb As ClsObservation In m_WhatLst
                writer = oOb.ExportObsToXML(writer, isMultiSpecies)
            Next

            writer.WriteEndElement() ' RELEVE
            Return writer
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

#End Region

    ''' <summary>Constructeur vide
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        m_WhatLst = New List(Of ClsObservation)
    End Sub
    ''' <summary>
    ''' The location and worker arguments go unchanged to InitWhere and InitWho, and the observation
    ''' list starts empty; any failure is rethrown with a French prefix.
    ''' </summary>
    Sub New(ByVal ddate As Nullable(Of DateTime), ByVal sWptName As String, ByVal dlon As Nullable(Of Double), _
            ByVal dlat As Nullable(Of Double), ByVal dalt As Nullable(Of Double), ByVal ddop As Nullable(Of Double), _
            ByVal daccuracy As Nullable(Of Double), ByVal dzoneId As Nullable(Of Integer), ByVal dZoneName As String, ByVal sWptCom As String, _
            ByVal iFw1Id As Nullable(Of Integer), ByVal sFw1 As String, ByVal iFw2Id As Nullable(Of Integer), ByVal sFw2 As String, _
            ByVal iFwNb As Nullable(Of Integer))
        Try
            InitWhen(ddate)
            InitWhere(sWptName, dlon, dlat, dalt, ddop, daccuracy, dzoneId, dZoneName, sWptCom)
            InitWho(iFw1Id, sFw1, iFw2Id, sFw2, iFwNb)
            m_WhatLst = New List(Of ClsObservation)
        Catch ex As Exception
            Throw New Exception("Erreur création station: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The list is created outside the Try. Any missing node makes Item(0) return Nothing, and
    ''' every error is rethrown with the French loading prefix.
    ''' </summary>
    Sub New(ByVal sXmlObservation As String)
        m_WhatLst = New List(Of ClsObservation)
        Try
            Dim oXmlDoc As New XmlDocument
            ' With no resolver, the parser fetches no external DTDs or entities that the input
            ' names.
            oXmlDoc.XmlResolver = Nothing
            Dim sr As New System.IO.StringReader(sXmlObservation)
            oXmlDoc.Load(sr)
            ' date
            InitWhen(CDate(oXmlDoc.SelectNodes("/RELEVE/WHEN/DATE").Item(0).InnerText))


            ' where
            InitWhere(oXmlDoc.SelectNodes("/RELEVE/WHERE/NAME").Item(0).InnerText, _
                ClsFunctions.GetNodeTypeDouble(oXmlDoc, "/RELEVE/WHERE/LONGITUDE"), _
                ClsFunctions.GetNodeTypeDouble(oXmlDoc, "/RELEVE/WHERE/LATITUDE"), _
                ClsFunctions.GetNodeTypeDouble(oXmlDoc, "/RELEVE/WHERE/ELEVATION"), _
                ClsFunctions.GetNodeTypeDouble(oXmlDoc, "/RELEVE/WHERE/DOP"), _
                ClsFunctions.GetNodeTypeDouble(oXmlDoc, "/RELEVE/WHERE/ACCURACY"), _
                ClsFunctions.GetNodeTypeInteger(oXmlDoc, "/RELEVE/WHERE/SITE_ID"), _
                oXmlDoc.SelectNodes("/RELEVE/WHERE/SITE_NAME").Item(0).InnerText, _
                oXmlDoc.SelectNodes("/RELEVE/WHERE/COMMENTS").Item(0).InnerText)

            ' who
            Dim sFwNb As String = oXmlDoc.SelectNodes("/RELEVE/WHO").Item(0).Attributes.GetNamedItem("NB").Value
            ' NB is read before InitWho is called because it is that call's last argument. If the
            ' WHO element has no NB attribute, GetNamedItem returns Nothing and the load fails.
            Dim iFwNb As Nullable(Of Integer) = Nothing
            ' Non-numeric text such as "two" makes CType throw, which aborts the whole load.
            If sFwNb <> "" Then iFwNb = CType(sFwNb, Integer)
            ' PROJ_ID and PROJ_NAME are passed in the positions named iFw2Id and sFw2, which
            ' InitWho stores as the project.
            InitWho(ClsFunctions.GetNodeTypeInteger(oXmlDoc, "/RELEVE/WHO/FIELDWORKER1_ID"), _
            oXmlDoc.SelectNodes("/RELEVE/WHO/FIELDWORKER1_NAME").Item(0).InnerText, _
            ClsFunctions.GetNodeTypeInteger(oXmlDoc, "/RELEVE/WHO/PROJ_ID"), _
            oXmlDoc.SelectNodes("/RELEVE/WHO/PROJ_NAME").Item(0).InnerText, iFwNb)

            ' what
            Dim oWhatNodeLst = oXmlDoc.SelectNodes("/RELEVE/WHAT")
            ' Each WHAT node's content is rebuilt as a standalone WHAT fragment, and attributes on
            ' the original node are dropped. AddOneXMLObservation rethrows, so one bad observation
            ' fails the whole station load.
            For Each _oNodW As XmlNode In oWhatNodeLst
                AddOneXMLObservation("<WHAT> " & _oNodW.InnerXml & "</WHAT>")
            Next

        Catch ex As Exception
            Throw New Exception("Erreur chargement fichier observations: " & ex.Message)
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
    ''' Replaces every location field at once, so callers must pass all values, including those that
    ''' stay empty.
    ''' </summary>
    Public Sub InitWhere(ByVal sWptName As String, ByVal dlon As Nullable(Of Double), _
            ByVal dlat As Nullable(Of Double), ByVal dalt As Nullable(Of Double), ByVal ddop As Nullable(Of Double), _
            ByVal daccuracy As Nullable(Of Double), ByVal dzoneId As Nullable(Of Integer), ByVal dZoneName As String, ByVal sWptCom As String)
        Try
            m_WhereName = sWptName
            m_WhereLon = dlon
            m_WhereLat = dlat
            m_WhereAlt = dalt
            m_WhereDop = ddop
            m_WhereAccuracy = daccuracy
            m_WhereSiteId = dzoneId
            m_WhereSiteName = dZoneName
            m_WhereComments = sWptCom
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The second id and name are stored as the project id and name, not as a second worker. iFwNb
    ''' becomes the count that is exported as the NB attribute.
    ''' </summary>
    Public Sub InitWho(ByVal iFw1Id As Nullable(Of Integer), ByVal sFw1 As String, ByVal iFw2Id As Nullable(Of Integer), _
            ByVal sFw2 As String, ByVal iFwNb As Nullable(Of Integer))
        Try
            m_WhoFW1ID = iFw1Id
            m_WhoFW1Name = sFw1
            m_ProjID = iFw2Id
            m_ProjName = sFw2
            m_WhoFWNb = iFwNb
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub
#End Region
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
    Property WhereDop() As Nullable(Of Double)
        Get
            Return m_WhereDop
        End Get
        Set(ByVal Value As Nullable(Of Double))
            m_WhereDop = Value
        End Set
    End Property
    Property WhereSiteId() As Nullable(Of Integer)
        Get
            Return m_WhereSiteId
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            m_WhereSiteId = Value
        End Set
    End Property
    Property WhereSiteName() As String
        Get
            Return m_WhereSiteName
        End Get
        Set(ByVal Value As String)
            m_WhereSiteName = Value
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
    Property WhoFW1ID() As Nullable(Of Integer)
        Get
            Return m_WhoFW1ID
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            m_WhoFW1ID = Value
        End Set
    End Property
    Property WhoFW1Name() As String
        Get
            Return m_WhoFW1Name
        End Get
        Set(ByVal Value As String)
            m_WhoFW1Name = Value
        End Set
    End Property
    Property ProjID() As Nullable(Of Integer)
        Get
            Return m_ProjID
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            m_ProjID = Value
        End Set
    End Property

    Property WhoFWNb() As Nullable(Of Integer)
        Get
            Return m_WhoFWNb
        End Get
        Set(ByVal Value As Nullable(Of Integer))
            m_WhoFWNb = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the live list, so changes made through it are exported. Setting it to Nothing makes
    ''' ExportStaToXML and the Add methods fail.
    ''' </summary>
    Property WhatLst() As List(Of ClsObservation)
        Get
            Return m_WhatLst
        End Get
        Set(ByVal Value As List(Of ClsObservation))
            m_WhatLst = Value
        End Set
    End Property
    Property ProjName() As String
        Get
            Return m_ProjName
        End Get
        Set(ByVal Value As String)
            m_ProjName = Value
        End Set
    End Property
    ''' <summary>
    ''' Parses one observation fragment, appends it and returns its index. Unlike
    ''' ClsListImageProperties.AddOneXMLImg, a parse failure is rethrown instead of returning 0.
    ''' </summary>
    Public Function AddOneXMLObservation(ByVal strXMLObs As String) As Integer
        Try
            Dim oObs As New ClsObservation(strXMLObs)
            m_WhatLst.Add(oObs)
            Return m_WhatLst.LastIndexOf(oObs)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Duplicates are kept, and the index comes from LastIndexOf: adding an object that is already
    ''' at index 0 of a one-item list returns 1.
    ''' </summary>
    Public Function AddOneObjectObservation(ByVal oObs As ClsObservation) As Integer
        Try
            m_WhatLst.Add(oObs)
            Return m_WhatLst.LastIndexOf(oObs)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

End Class
End Namespace
