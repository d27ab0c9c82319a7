' Main form of a field-recording app. On load it restores the observation list, the geotagged
' picture list, observer lists, taxonomy, site list and protocol from files under NSDossier. Each
' file is optional, and a file that fails to load is reported and replaced by an empty object.
' Menu pictures open other forms. Closing asks for confirmation, then stops the GPS, writes
' everything back through BackUpFinal and exits the application; DateNom picks the dated files to
' reopen and names the saved GPS track.
Imports System.IO
Imports System.Resources

Namespace DeviceApplication1
Public Class FormMain

    ''' <summary>
    ''' Six-character stamp of the current day (two-digit year, month, day), rebuilt at load and
    ''' again in BackUpFinal.
    ''' </summary>
    Private DateNom As String
    ''' <summary>
    ''' Folder prefix ending in a slash, so file names are appended to it directly.
    ''' </summary>
    Public NSDossier As String = "/My Documents/NS-eReleve/"
    Public Gpstatus As CtlLightGPSTrack.GpsLightStatus
    Public TrackStatus As CtlLightGPSTrack.TrackLightStatus
    Public oListObs As ClsListObservations
    Dim rm As New ResourceManager(GetType(FormMain))


    Private Sub btnFermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcRubClose.Click

        ' The wait cursor is reset only when the user cancels; otherwise the application exits
        ' with it still set.
        Cursor.Current = Cursors.WaitCursor
        Call CloseForm()

    End Sub
    Public Sub CloseForm()

        ' cancelClosing returns False only on a Yes answer. The order is: stop GPS, save all data,
        ' exit. A False result from CloseGPSPort is ignored, so the backup runs even if stopping
        ' the GPS failed.
        If cancelClosing() = False Then
            Call CloseGPSPort()
            Call BackUpFinal()
            Call CloseAll()

        Else
            Cursor.Current = Cursors.Default
        End If

    End Sub


    Public Sub CloseAll()
        Application.Exit()
    End Sub

    Public Function CloseGPSPort() As Boolean

        Try

            ' And evaluates both flags; GPS is stopped only when the GPS form and the interpreter
            ' are both open. Both branches return True, so False means StopGPS threw.
            If m_isFormGPSOpen = True And m_isGpsInterpreteurOpen = True Then
                frmParamGPS.StopGPS(True)
                Return True
            Else
                Return True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try


    End Function

    Public Function cancelClosing() As Boolean

        ' Style 20 is YesNo (4) plus Critical (16), so the only outcomes are Yes or No.
        If MsgBox(My.Resources.Images.onMainClose, 20, "Pocket eRelevé") = MsgBoxResult.Yes Then
            Return False
        Else
            Return True
        End If

    End Function



    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Cursor.Current = Cursors.WaitCursor

        Gpstatus = CtlLightGPSTrack.GpsLightStatus.statusOff
        TrackStatus = CtlLightGPSTrack.TrackLightStatus.statusOff

        ' Computed first because the dated file names below depend on it.
        DateNom = Now.ToString("yyMMdd")

        ' Pattern repeated below: a missing file gives an empty object silently, while a file that
        ' fails to parse gives an empty object plus a warning. Either way oListObs is never left
        ' unset after load.
        If System.IO.File.Exists(NSDossier & "RecupObservation-du_" & DateNom & ".nsml") Then

            Try
                oListObs = New ClsListObservations(NSDossier & "RecupObservation-du_" & DateNom & ".nsml")
            Catch ex As Exception
                oListObs = New ClsListObservations
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try
        Else
            oListObs = New ClsListObservations
        End If

        If System.IO.File.Exists(NSDossier & "Geo_Picture-du_" & DateNom & ".xml") Then

            Try
                oCurrentListImg = New ClsListImageProperties(NSDossier & "Geo_Picture-du_" & DateNom & ".xml")
            Catch ex As Exception
                oCurrentListImg = New ClsListImageProperties
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try

        Else

            oCurrentListImg = New ClsListImageProperties

        End If

        ' One file feeds the data table and both observer combo boxes. An exception in any of the
        ' three calls skips the remaining ones.
        If System.IO.File.Exists(NSDossier & "ListeObservateurs.txt") Then
            Try
                CreateDataTable(NSDossier & "ListeObservateurs.txt", frmParamObservateur.dtObs)
                LoadFile(NSDossier & "ListeObservateurs.txt", frmParamObservateur.CmbObs1)
                LoadFile(NSDossier & "ListeObservateurs.txt", frmParamObservateur.CmbObs2)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try
        End If

        ' If file exists

        If File.Exists(NSDossier & "DefaultObservateurs.txt") Then
            Try
                frmParamObservateur.LoadDefaultObs(NSDossier & "DefaultObservateurs.txt")

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try

        End If


        If File.Exists(NSDossier & "ListeTaxonomie.txt") Then

            Try
                LoadFile(NSDossier & "ListeTaxonomie.txt", frmEntryChoixTaxon.lstViewEsp)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try
        End If

        If File.Exists(NSDossier & "ListeSiteSuivie.txt") Then

            Try
                LoadFile(NSDossier & "ListeSiteSuivie.txt", frmEntryChoixSite.lstViewSite)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try


        End If

        If File.Exists(NSDossier & "Protocole.XML") Then

            Try
                ' On success the protocol name is shown and the entry form builds its field
                ' controls. If construction or either later step throws, a blank protocol replaces
                ' it.
                oProtocole = New ClsProtocole(NSDossier & "Protocole.XML", "Null")
                frmParamProtocole.LabelCurrentProtocol.Text = oProtocole.strProtName
                frmEntryProtocol.initProtocolFieldControl()
            Catch ex As Exception
                oProtocole = New ClsProtocole
                MsgBox((ex.Message), MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try

        Else
            oProtocole = New ClsProtocole
        End If

        ' Position and input-panel objects are created fresh on every load, after all file
        ' loading.
        oCurrentGpsPosition = New ClsGpsPosition

        ClSIP = New ClassInputPannel

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub PctUtilities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctUtilities.Click
        frmUtilityChoix.Show()
    End Sub

    Private Sub BtnSaisie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcRubSaisie.Click

        Try
            If Not IsNothing(oProtocole) Xor oProtocole.strProtName <> Nothing Xor oProtocole.strProtName <> "Null" Then
                ' Observation entry also requires at least one taxon in the species list loaded at
                ' startup.
                If frmEntryChoixTaxon.lstViewEsp.Items.Count > 0 Then
                    frmEntryChoixTypeObs.Show()
                Else
                    MsgBox(My.Resources.Images.alertParamTaxonomy, MsgBoxStyle.Exclamation, "Pocket eRelevé")
                End If

            Else
                MsgBox(My.Resources.Images.alertParamProtocol, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End If

        Catch ex As Exception
            MsgBox((ex.Message), MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try

    End Sub


    Private Sub btnTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcRubDonnees.Click
        frmDataChoix.Show()


    End Sub

    Private Sub btnParametrage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcRubParametres.Click
        frmParamChoix.Show()
    End Sub

    Private Sub FormMain_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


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

    Public Sub BackUpFinal()
        ' Refreshed so the track file carries the day of saving, not of loading.
        DateNom = Now.ToString("yyMMdd")

        ' Each save has its own Try, so one failing write is reported and the later saves still
        ' run.
        Try

            SaveObservateur(NSDossier)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try

        Try

            ' Lists are written back to the same files FormMain_Load reads, so edits made during
            ' the session are reopened next start.
            Save(NSDossier & "ListeTaxonomie.txt", frmEntryChoixTaxon.lstViewEsp)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try

        Try

            Save(NSDossier & "ListeSiteSuivie.txt", frmEntryChoixSite.lstViewSite)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try

        Try

            SaveProtocole(NSDossier, oProtocole)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try

        Try

            ' Track file is named TrackGPS_ plus the six-character stamp plus .gpx, so a second
            ' save on the same day uses the same name.
            SaveTrack(NSDossier & "TrackGPS_" & DateNom & ".gpx", NSDossier, True)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try

        Try

            SaveObservation(NSDossier, oListObs)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try

        Try

            ' Last step before CloseAll exits; its failure is only shown in a message box.
            SaveGeoImg(NSDossier, oCurrentListImg)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try

    End Sub
End Class
End Namespace
