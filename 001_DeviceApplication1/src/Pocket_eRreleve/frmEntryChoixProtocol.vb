' Lets the user pick one protocol from those defined in XML_ProtocolDef.xml under
' FormMain.NSDossier, then moves on to viewing data or entering data. Load builds one radio button
' per protocol and checks the first one. Each button's name carries the protocol key, so a click
' recovers the key from the name and refreshes the selected protocol's name, display name, field
' count and multiSpecies flag. The Next button reads previousStep: "Data" opens the photo table or
' the observation grid, while "Entry" clears the entry form's state and picks the next entry form
' from the protocol's monitoring flag.
#Region "Imports"
Imports System.Data.SqlServerCe
#End Region

Namespace Pocket_eRreleve
Public Class frmEntryChoixProtocol
        Inherits System.Windows.Forms.Form

    Public nb As Integer


#Region "Private Variables"

  Private m_ProtocolName As String
  Private m_protId As String
  Private m_protNbFields As Integer
  ''' <summary>
  ''' Key into olistProtocoles.Protocols, equal to the checked radio button's name without its "rd_"
  ''' prefix; the value "Photo" sends data display to the picture table instead of the grid.
  ''' </summary>
  Private m_selectedProtocolId As String
  Private m_multiSpecies As Boolean
  Private m_mixedSiteType As Boolean 'in new protocols  obsData or sampleLineData can be acquired on a same site
#End Region
#Region "Properties"

  Public olistProtocoles As clsProtocolesList
  Public bTypeSite As String
  Public DateNom As String
  ''' <summary>
  ''' btnSuivant acts only when this is "Data" or "Entry"; any other value makes Next do nothing.
  ''' </summary>
  Public previousStep As String

  'returns and sets Name of selected protocol
  Property ProtocolName() As String
    Get
      Return m_ProtocolName
    End Get
    Set(ByVal value As String)
      m_ProtocolName = value
    End Set
  End Property
  'returns and sets Id of selected protocol
  Property ProtocolId() As String
    Get
      ' The protocol's display name, which the protocol list uses as its id.
      Return m_protId
    End Get
    Set(ByVal value As String)
      m_protId = value
    End Set
  End Property
  'returns and sets the number of fields of selected protocol
  Property ProtocolNbFields() As Integer
    Get
      Return m_protNbFields
    End Get
    Set(ByVal value As Integer)
      m_protNbFields = value
    End Set
  End Property
  'returns and sets the ID of the selected protocol
  Property selectedProtocolId() As String
    Get
      Return m_selectedProtocolId
    End Get
    Set(ByVal value As String)
      m_selectedProtocolId = value
    End Set
  End Property
  Property multiSpecies() As Boolean
    Get
      Return m_multiSpecies
    End Get
    Set(ByVal value As Boolean)
      m_multiSpecies = value
    End Set
  End Property
  'in new protocols  obsData or sampleLineData can be acquired on a same site
  ReadOnly Property mixedSiteType() As Boolean
    Get
      Return m_mixedSiteType
    End Get
  End Property

#End Region

#Region "List of available protocols display"
  Private Sub frmEntryChoixProtocol_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, Me.Activated
    ' Records this form in the shared Previous value each time it gets focus or is activated, and
    ' builds the protocol list only if it does not exist yet.
    Previous = Me.Name
    If olistProtocoles Is Nothing Then
      olistProtocoles = New clsProtocolesList(FormMain.NSDossier & "XML_ProtocolDef.xml")
    End If
  End Sub
  Private Sub frmEntryChoixProtocol_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    Dim nbProt As Short
    Dim i As Integer
    Dim rb As RadioButton
    Dim myProtocolName As String = ""
    Dim posY As Integer = 15

    DateNom = Now.ToString("yyMMdd")


    ' Rebuilds the list from the XML file on every Load, replacing any list that GotFocus already
    ' created.
    olistProtocoles = New clsProtocolesList(FormMain.NSDossier & "XML_ProtocolDef.xml")
    nbProt = CShort(olistProtocoles.Protocols.Count)
    i = 0
    For Each de As DictionaryEntry In olistProtocoles.Protocols
      Dim oProt As clsProtocol = CType(de.Value, clsProtocol)
      m_ProtocolName = oProt.getName()
      m_protId = oProt.protocolDisplayName
      ' Reads the field count from the protocol's first fieldsInfos entry, so each protocol needs
      ' at least one entry.
      m_protNbFields = CType(oProt.fieldsInfos.Item(0), clsFieldsInfo).fieldsNumber
      rb = New RadioButton
      ' The "rd_" prefix is three characters, which rb_CheckedChanged strips to get the key back;
      ' for example "rd_Photo" gives "Photo".
      rb.Name = "rd_" & m_protId
      rb.Text = m_ProtocolName
      rb.Font = New Font("Tahoma", 11, FontStyle.Regular)

      ' Buttons stack down the panel 35 pixels apart, at y = 15, 50, 85 and so on.
      rb.Location = New Point(20, posY)
      rb.Size = New Size(240, 20)
      rb.Anchor = AnchorStyles.Top
      ' The first protocol enumerated starts checked and selected, so a selection exists before
      ' any click.
      If i = 0 Then
        rb.Checked = True
        m_selectedProtocolId = m_protId
      End If
      AddHandler rb.Click, AddressOf Me.rb_CheckedChanged
      posY += 35
      i += 1

      Me.panel_PrListe.Controls.Add(rb)
    Next

    If IsNothing(oProtocolsCurrentListObs) Then
      oProtocolsCurrentListObs = New Hashtable
    End If
    ' The loop leaves the member fields holding the last protocol's values; this call resets them
    ' to the checked protocol.
    KeepSelectedProtocol()
    m_multiSpecies = CType(olistProtocoles.Protocols.Item(m_selectedProtocolId), clsProtocol).multiSpecies


  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    frmEntryProtocol.Show()
    Me.Hide()


  End Sub



#End Region

#Region "Form Controls clicked"
  Private Sub CtlLightGPSTrack_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    frmUtilityTracks.Show()
    Me.Hide()

  End Sub

  Private Sub btnDataShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDataShow.Click
    ' A failure while building the picture table is shown to the user, and this form stays
    ' visible.
    If m_selectedProtocolId = "Photo" Then
      Try
        frmDataChoix.CreatePictureTable()
        frmDataPictureTable.Show()
        Me.Hide()
      Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.Critical, "Pocket eReleve")

      End Try

    Else
      ' The grid is shown and this form hidden only when initDataGrid reports success.
      If frmDataObsTable.initDataGrid(oProtocolsCurrentListObs, selectedProtocolId) = True Then
        frmDataObsTable.Show()
        Me.Hide()
      End If
    End If
  End Sub
  Private Sub btnSuivant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSuivant.Click
    Try
      If previousStep = "Data" Then
        Previous = Me.Name
        If m_selectedProtocolId = "Photo" Then
          Try
            frmDataChoix.CreatePictureTable()
            frmDataPictureTable.Show()
            Me.Hide()
          Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Pocket eReleve")

          End Try
        Else
          If frmDataObsTable.initDataGrid(oProtocolsCurrentListObs, selectedProtocolId) = True Then
            frmDataObsTable.Show()
            Me.Hide()
          End If
        End If
      ElseIf previousStep = "Entry" Then
        'initialise all parameters if starting a new acquisistion
        'after the form has already been shown
        frmEntryProtocol.maIndexStation = Nothing
        frmEntryProtocol.monIdZoneEtude = 0
        frmEntryProtocol.maZoneEtude = Nothing
        frmEntryProtocol.oProtocoleValues = Nothing
        'm_mixedSiteType is the way to define if we acquire sampleLine or Observation
        m_mixedSiteType = CType(olistProtocoles.Protocols.Item(m_selectedProtocolId), clsProtocol).monitoring
        ' True lets the user choose the observation type on frmEntryChoixTypeObs; False goes
        ' straight to frmEntryGPS.
        If m_mixedSiteType = True Then
          frmEntryChoixTypeObs.Show()
          Me.Hide()
        Else
          frmEntryGPS.Show()
          Me.Hide()
        End If
      End If
    Catch ex As Exception
      ' Any exception in either branch is shown as a warning, and the form stays open.
      MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
    End Try
  End Sub
  Private Sub btnMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMenu.Click
    ' Resets the entry step to 0 before returning to the main menu.
    frmEntryFin.dEntryStep = 0
    FormMain.Show()
    Me.Hide()
  End Sub

  ''' <summary>
  ''' Load attaches this to each button's Click event, so the selection and multiSpecies update
  ''' whenever a button is tapped.
  ''' </summary>
  Private Sub rb_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
    Dim myName As String = CType(sender, RadioButton).Name
    m_selectedProtocolId = myName.Substring(3, myName.Length - 3)
    m_multiSpecies = CType(olistProtocoles.Protocols.Item(m_selectedProtocolId), clsProtocol).multiSpecies
    KeepSelectedProtocol()
  End Sub

  ''' <summary>
  ''' ProtocolName, ProtocolId and ProtocolNbFields follow the selected protocol.
  ''' </summary>
  Private Sub KeepSelectedProtocol()
    ' Looks up the protocol by m_selectedProtocolId, so that field must be set before this is
    ' called.
    Dim oProt As clsProtocol = CType(olistProtocoles.Protocols.Item(m_selectedProtocolId), clsProtocol)
    m_ProtocolName = oProt.getName()
    m_protId = oProt.protocolDisplayName
    m_protNbFields = CType(oProt.fieldsInfos.Item(0), clsFieldsInfo).fieldsNumber
  End Sub

  Private Sub frmEntryChoixProtocol_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    If e.KeyCode = Keys.Up Then
    End If
    If e.KeyCode = Keys.Down Then
    End If
    If e.KeyCode = Keys.Left Then
    End If
    If e.KeyCode = Keys.Right Then
    End If
    If e.KeyCode = Keys.Enter Then
    End If
  End Sub

  
#End Region
End Class
End Namespace
