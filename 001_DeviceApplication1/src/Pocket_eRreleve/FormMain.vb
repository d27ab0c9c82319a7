' Main menu form that restores the day's saved state at start, opens the entry, data, parameter
' and utility screens, and runs the save-and-exit sequence. Loading reads the backups, the day's
' picture list, and the observer and project lists and defaults from files under NSDossier. It
' then creates the global current GPS position and the input panel. Closing asks for confirmation,
' may save chronometer data, stops the GPS, writes the backups through BackUpFinal and exits the
' application. obervationsType, set by the menu handlers, decides whether BackUpFinal rewrites the
' observation backups, and DateNom names the per-day files.
Imports System.IO
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports pocketpc_gps
Imports GeoFramework
Imports GeoFramework.Gps
Imports GeoFramework.Gps.NMEA
Imports GeoFramework.Gps.TAIP
Imports GeoFramework.Gps.Garmin
Imports GeoFramework.PocketPC
Imports System.Xml




Namespace Pocket_eRreleve
Public Class FormMain


    ''' <summary>
    ''' Root folder on the device; every file read at load and written at backup is this path with a
    ''' name appended, so it has to end with a slash.
    ''' </summary>
    Public NSDossier As String = "/My Documents/NS-eReleve/"
    Private DateNom As String
    ''' <summary>
    ''' GPS and track light states, both set to off when the form loads.
    ''' </summary>
    Public Gpstatus As CtlLightGPSTrack.GpsLightStatus
    Public TrackStatus As CtlLightGPSTrack.TrackLightStatus
    Public oListObs As ClsListObservations
    Private rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormMain))
    Public strLangue As String
    ''' <summary>
    ''' When True, closing the form first asks whether to save the running chronometer data.
    ''' </summary>
    Public chronoFonctionnel As Boolean = False

    ''' <summary>
    ''' Holds "current" or "old"; BackUpFinal skips the observation backups when it is "old".
    ''' </summary>
    Private m_obervationsType As String = "current"

    Public Property obervationsType() As String
        Get
            Return Me.m_obervationsType
        End Get
        Set(ByVal value As String)
            Me.m_obervationsType = value
        End Set
    End Property

    ''' <summary>
    ''' Six-digit year-month-day stamp used in per-day file names, set at load and refreshed at each
    ''' backup.
    ''' </summary>
    Public ReadOnly Property DateNow() As String
        Get
            Return DateNom
        End Get
    End Property

    Private Sub btnFermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcRubClose.Click


        Cursor.Current = Cursors.WaitCursor
        Me.CloseForm()

    End Sub

    ''' <summary>
    ''' Answering No to the confirmation only restores the cursor that the click handler set to
    ''' wait. Otherwise the GPS is stopped before BackUpFinal writes the track file, and
    ''' Application.Exit comes last.
    ''' </summary>
    Public Sub CloseForm()

        If Me.cancelClosing() Then
            Cursor.Current = Cursors.Default
            Exit Sub
        Else

            If chronoFonctionnel Then
                If MsgBox(My.Resources.Images.alertChronometre, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Pocket eRelevé") = MsgBoxResult.Yes Then
                    frmUtilityChronometer.saveChronometerData()
                End If
            End If

            Me.CloseGPSPort()
            Me.BackUpFinal()
            Me.CloseAll()

        End If

    End Sub

    Public Sub CloseAll()

        Application.Exit()

    End Sub

    Public Function CloseGPSPort() As Boolean
        Try

            ' StopGPS runs only when MainModule flags both the GPS form and the interpreter as
            ' open; otherwise there is nothing to stop and True is returned.
            If (m_isFormGPSOpen = True) And (m_isGpsInterpreteurOpen = True) Then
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

    ''' <summary>
    ''' Returns True, meaning stay open, whenever the answer is not Yes.
    ''' </summary>
    Public Function cancelClosing() As Boolean

        If MsgBox(My.Resources.Images.onMainClose, MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Pocket eRelevé") = MsgBoxResult.Yes Then
            Return False
        Else
            Return True
        End If

    End Function

    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Cursor.Current = Cursors.WaitCursor

        Me.Gpstatus = CtlLightGPSTrack.GpsLightStatus.statusOff
        Me.TrackStatus = CtlLightGPSTrack.TrackLightStatus.statusOff
        ' Affichage tracéGPS 

        Me.DateNom = System.DateTime.Now.ToString("yyMMdd")

        Fonctions.loadDataFromBackupFiles()

        'Chargement de la liste des picture de la journee
        If File.Exists(NSDossier & "Geo_Picture-du_" & DateNom & ".xml") Then
            Try
                MainModule.oCurrentListImg = New ClsListImageProperties(NSDossier & "Geo_Picture-du_" & DateNom & ".xml")
            Catch ex As Exception
                MainModule.oCurrentListImg = New ClsListImageProperties()
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try
        Else
            MainModule.oCurrentListImg = New ClsListImageProperties()
        End If

        ' One file fills both the data table and the combo box; each missing file is simply
        ' skipped.
        If File.Exists(NSDossier & "ListeObservateurs.txt") Then
            Try
                CreateDataTable(NSDossier & "ListeObservateurs.txt", frmParamObservateur.dtObs)
                LoadFile(NSDossier & "ListeObservateurs.txt", frmParamObservateur.CmbObs1)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try
        End If

        If File.Exists(NSDossier & "DefaultObservateurs.txt") Then
            Try
                frmParamObservateur.LoadDefaultObs(NSDossier & "DefaultObservateurs.txt")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try
        End If

        If File.Exists(NSDossier & "ListeProjets.txt") Then
            Try
                CreateDataTable(NSDossier & "ListeProjets.txt", frmParamObservateur.dtProj)
                LoadFile(NSDossier & "ListeProjets.txt", frmParamObservateur.CmbProj)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try
        End If

        If File.Exists(NSDossier & "DefaultProjects.txt") Then
            Try
                frmParamObservateur.LoadDefaultProj(NSDossier & "DefaultProjects.txt")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
            End Try
        End If

        'instanciation de la glogale oCurrentGpsPosition
        MainModule.oCurrentGpsPosition = New ClsGpsPosition()

        Fonctions.ClSIP = New ClassInputPannel

        Cursor.Current = Cursors.Default

        ' The language is taken from the caption: "Saisie" gives "fr" and any other text gives
        ' "en".
        If Me.Label_RubSaisie.Text = "Saisie" Then
            strLangue = "fr"
        Else
            strLangue = "en"
        End If

    End Sub

    Private Sub PctUtilities_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PctUtilities.Click

        frmUtilityChoix.Show()

    End Sub

    Private Sub BtnSaisie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcRubSaisie.Click

        Try

            frmEntryChoixProtocol.previousStep = "Entry"

            ' Starting an entry resets the mode to "current", so the next BackUpFinal writes the
            ' observation backups again.
            Me.obervationsType = "current"

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            frmEntryChoixProtocol.Show()

            Cursor.Current = Cursors.Default

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")

        End Try

    End Sub

    Private Sub btnTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcRubDonnees.Click

        ' Records "Data" as the previous step for the protocol choice form; the entry button
        ' records "Entry" instead.
        frmEntryChoixProtocol.previousStep = "Data"

        frmDataChoix.Show()

    End Sub

    Private Sub btnParametrage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtcRubParametres.Click

        frmParamChoix.Show()

    End Sub

    Private Sub FormMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Handling up key.
        If (e.KeyCode = System.Windows.Forms.Keys.Up) Then
        End If

        ' Handling down key.
        If (e.KeyCode = System.Windows.Forms.Keys.Down) Then
        End If

        ' Handling left key.
        If (e.KeyCode = System.Windows.Forms.Keys.Left) Then
        End If

        ' Handling Right key.
        If (e.KeyCode = System.Windows.Forms.Keys.Right) Then
        End If

        ' Handling enter key.
        If (e.KeyCode = System.Windows.Forms.Keys.Enter) Then
        End If

    End Sub

    ''' <summary>
    ''' Each save runs in its own Try, so a failing file is reported and the others are still
    ''' written. The observation backup call has no Try, so an exception from it reaches the caller.
    ''' </summary>
    Public Sub BackUpFinal()

        ' Refreshed here, so a session that runs past midnight writes to the new day's files.
        Me.DateNom = System.DateTime.Now.ToString("yyMMdd")
        'Save du fichier  Observateur
        Try
            Fonctions.SaveObservateur(NSDossier)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try
        'Save du Fichier  Projet
        Try
            Fonctions.SaveProject(NSDossier)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try

        'Save du Fichier GPX
        Try

            ' The track file is TrackGPS_ followed by the six-digit stamp and .gpx, inside
            ' NSDossier.
            Fonctions.SaveTrack(NSDossier & "TrackGPS_" & Me.DateNom & ".gpx", NSDossier, True)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try

        ' Save du Fichier  Observations courante que sur information complementaire
        If Not obervationsType = "old" Then
            Fonctions.SaveDataInBackupFiles()
        End If


        Try

            Fonctions.SaveGeoImg(NSDossier, oCurrentListImg)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Pocket eRelevé")
        End Try

    End Sub

End Class
End Namespace
