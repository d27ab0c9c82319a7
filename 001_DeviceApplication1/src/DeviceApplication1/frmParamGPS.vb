' Lists the GPS devices that GeoFramework's Devices detection finds, runs an NMEA interpreter on
' the one the user picks, and shows the decoded fix, position, speed, bearing and precision.
' Library events may be raised off the UI thread, so each Devices_ or NmeaInterpreter1_ handler
' only posts the same arguments through BeginInvoke to a same-named method that runs on the form's
' thread. Position, altitude and HDOP are also written into the shared oCurrentGpsPosition, and
' HDOP drives the status light and the precision gauge. While the tracks form's status text is
' "true", position updates append GPX track points to that form's text, at most one per five
' seconds. The expected order is Search, then detection completes and enables Start, then Start,
' then Stop.
Imports GeoFramework.Gps.Nmea
Imports GeoFramework.Gps.IO
Imports GeoFramework.Gps
Imports GeoFramework

Namespace DeviceApplication1
Public Class frmParamGPS
    ''' <summary>
    ''' Set from the list selection in StartButton_Click and read by SearchButton_Click and StopGPS,
    ''' which stop it and detach its Connecting and Connected handlers.
    ''' </summary>
    Public oCurrentDevice As Device
    ''' <summary>
    ''' One interpreter for the form's lifetime; its event handlers are attached once in the
    ''' constructor, so Start and Stop can be repeated without re-subscribing.
    ''' </summary>
    Public NmeaInterpreter1 As New NmeaInterpreter()
    Private strLatitude As String = ""
    Private strLongitude As String = ""
    Private strAltitude As String = "00000"
    Private strHDOP As String = ""
    Private strGPSparam As String

    ''' <summary>
    ''' Raised to True by Start, by Device_Connecting and by SentenceReceived, and lowered only by
    ''' StopGPS(True), so a StopGPS(False) from a new search leaves it True.
    ''' </summary>
    Public blGpsON As Boolean = False
    ''' <summary>
    ''' Starts at Date's default minimum value, so the first position received with tracking on is
    ''' more than five seconds later and is recorded at once.
    ''' </summary>
    Public oldDateTimeTrackRec As Date
    ''' <summary>
    ''' Last light state passed to ChangeCtlLightGpsStatus.
    ''' </summary>
    Private GpsStatus As CtlLightGPSTrack.GpsLightStatus


    ''' <summary>
    ''' Shows the form and pumps pending messages so it paints before the handlers are wired.
    ''' Devices events are shared (not tied to this instance), so they stay attached while the form
    ''' is only hidden.
    ''' </summary>
    Public Sub New()
        ' Fonctionne dans le Compact Framework, cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()
        'Affichage de la fiche
        Me.Show()
        System.Windows.Forms.Application.DoEvents()

        m_isFormGPSOpen = True
        AddHandler Devices.DeviceDetectionStarted, AddressOf Devices_DeviceDetectionStarted
        AddHandler Devices.DeviceDetected, AddressOf Devices_DeviceDetected
        AddHandler Devices.DeviceDetectionCompleted, AddressOf Devices_DeviceDetectionCompleted
        AddHandler Devices.DeviceDetectionAttempted, AddressOf Devices_DeviceDetectionAttempted
        AddHandler Devices.DeviceDetectionAttemptFailed, AddressOf Devices_DeviceDetectionAttemptFailed

        AddHandler NmeaInterpreter1.SpeedChanged, AddressOf NmeaInterpreter1_SpeedChanged

        AddHandler NmeaInterpreter1.FixAcquired, AddressOf NmeaInterpreter1_FixAcquired
        AddHandler NmeaInterpreter1.FixLost, AddressOf NmeaInterpreter1_FixLost
        AddHandler NmeaInterpreter1.Resumed, AddressOf NmeaInterpreter1_Resumed

        AddHandler NmeaInterpreter1.FixModeChanged, AddressOf NmeaInterpreter1_FixModeChanged
        AddHandler NmeaInterpreter1.FixQualityChanged, AddressOf NmeaInterpreter1_FixQualityChanged
        AddHandler NmeaInterpreter1.HorizontalDilutionOfPrecisionChanged, AddressOf NmeaInterpreter1_HorizontalDilutionOfPrecisionChanged
        AddHandler NmeaInterpreter1.AltitudeChanged, AddressOf NmeaInterpreter1_AltitudeChanged

        AddHandler NmeaInterpreter1.PositionChanged, AddressOf NmeaInterpreter1_PositionChanged
        AddHandler NmeaInterpreter1.UtcDateTimeChanged, AddressOf NmeaInterpreter1_UtcDateTimeChanged

        AddHandler NmeaInterpreter1.Paused, AddressOf NmeaInterpreter1_Paused
        AddHandler NmeaInterpreter1.BearingChanged, AddressOf NmeaInterpreter1_BearingChanged
        AddHandler NmeaInterpreter1.VerticalDilutionOfPrecisionChanged, AddressOf NmeaInterpreter1_VerticalDilutionOfPrecisionChanged
        AddHandler NmeaInterpreter1.SatellitesChanged, AddressOf NmeaInterpreter1_SatellitesChanged

        ' Ticks every 500 ms to refresh the local clock label.
        Timer1.Enabled = True
        Timer1.Interval = 500
        AddHandler Timer1.Tick, AddressOf Timer1_Tick

        ' The compass and satellite viewer paint on the caller's thread; their values are set only
        ' from the BeginInvoke-marshalled BearingChanged and SatellitesChanged, so painting
        ' happens on the UI thread.
        frmUtilitycompass.Compass1.IsPaintingOnSeparateThread = False
        frmUtilitycompass.SatelliteViewer1.IsPaintingOnSeparateThread = False

    End Sub

    Private Sub Devices_DeviceDetectionStarted(ByVal sender As Object, ByVal e As EventArgs)
        ' BeginInvoke returns without waiting, so the library's thread is not held while the UI
        ' updates.
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf DeviceDetectionStarted), sender, e)
    End Sub

    ''' <summary>
    ''' Search is disabled until detection completes. Setting the tracks form's status to "false"
    ''' turns off recording in PositionChanged and AfficherDataTrack during a new search.
    ''' </summary>
    Private Sub DeviceDetectionStarted(ByVal sender As Object, ByVal e As EventArgs)
        With Me
            .StatusBar2.Text = My.Resources.Images.Resources.paramGpsSearchApp.ToString

            .SearchButton.Enabled = False
        End With

        frmUtilityTracks.Txt_TrackStatus.Text = "false"
    End Sub

    Private Sub Devices_DeviceDetected(ByVal sender As Object, ByVal e As DeviceEventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf DeviceDetected), sender, e)
    End Sub

    ''' <summary>
    ''' The Device object is kept in the item's Tag, where StartButton_Click reads it back when the
    ''' user starts that device.
    ''' </summary>
    Private Sub DeviceDetected(ByVal sender As Object, ByVal e As DeviceEventArgs)
        Me.StatusBar2.Text = My.Resources.Images.Resources.paramGpsFindedApp.ToString + CStr(e.Device.ToString)
        Dim deviceEntry As New ListViewItem(e.Device.ToString()) With _
        {
            .Tag = e.Device,
            .ImageIndex = 0
        }

        Me.DevicesListView.Items.Add(deviceEntry)
    End Sub

    Private Sub Devices_DeviceDetectionCompleted(ByVal sender As Object, ByVal e As EventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf DeviceDetectionCompleted), sender, e)
    End Sub

    ''' <summary>
    ''' Start is enabled even if nothing was found; StartButton_Click itself refuses to run without
    ''' a selection.
    ''' </summary>
    Private Sub DeviceDetectionCompleted(ByVal sender As Object, ByVal e As EventArgs)
        With Me
            .StatusBar2.Text = My.Resources.Images.Resources.paramGpsDetectComplete.ToString

            .SearchButton.Enabled = True
            .StartButton.Enabled = True
        End With
    End Sub

    Private Sub Devices_DeviceDetectionAttempted(ByVal sender As Object, ByVal e As DeviceEventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf DeviceDetectionAttempted), sender, e)
    End Sub

    Private Sub DeviceDetectionAttempted(ByVal sender As Object, ByVal e As DeviceEventArgs)
        Me.StatusBar2.Text = "Detection  " + CStr(e.Device.ToString)
    End Sub

    Private Sub Devices_DeviceDetectionAttemptFailed(ByVal sender As Object, ByVal e As DeviceDetectionExceptionEventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf DeviceDetectionAttemptFailed), sender, e)
    End Sub

    Private Sub DeviceDetectionAttemptFailed(ByVal sender As Object, ByVal e As DeviceDetectionExceptionEventArgs)
        ' The whole exception text, stack included, goes to the status bar; one failed attempt
        ' does not stop detection of other devices.
        StatusBar2.Text = My.Resources.Images.Resources.paramGpsError.ToString + ": " & e.Exception.ToString
    End Sub

    ''' <summary>
    ''' Clears the list, then stops a running device with StopGPS(False): the interpreter is
    ''' released but buttons, flags and light are left as they are, since the detection events reset
    ''' the Search and Start buttons.
    ''' </summary>
    Private Sub SearchButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchButton.Click

        DevicesListView.Clear()

        If Not IsNothing(oCurrentDevice) Then
            If oCurrentDevice.IsOpen Then
                StopGPS(False)
            End If
        End If

        Devices.BeginDetection()

    End Sub

    Private Sub NmeaInterpreter1_AltitudeChanged(ByVal sender As Object, ByVal e As DistanceEventArgs)
        Me.BeginInvoke(New Action(Of Object, DistanceEventArgs)(AddressOf AltitudeChanged), sender, e)
    End Sub

    Private Sub AltitudeChanged(ByVal sender As Object, ByVal e As DistanceEventArgs)
        ' Stored in meters whatever unit the receiver reported, while the label shows the
        ' library's own formatting of the distance.
        oCurrentGpsPosition.altitude = e.Distance.ToMeters().Value
        Altitude.Text = e.Distance.ToString()
    End Sub

    Private Sub NmeaInterpreter1_SpeedChanged(ByVal sender As Object, ByVal e As SpeedEventArgs)
        Me.BeginInvoke(New Action(Of Object, SpeedEventArgs)(AddressOf SpeedChanged), sender, e)
    End Sub

    Private Sub SpeedChanged(ByVal sender As Object, ByVal e As SpeedEventArgs)
        ' Shown converted to the local unit type, not the raw unit from the sentence.
        Speed.Text = e.Speed.ToLocalUnitType().ToString()
        StatusBar2.Text = "Speed has changed."
    End Sub

    Private Sub NmeaInterpreter1_FixAcquired(ByVal sender As Object, ByVal e As EventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf FixAcquired), sender, e)
    End Sub

    Private Sub FixAcquired(ByVal sender As Object, ByVal e As EventArgs)
        FixStatus.Text = "Fix Obtained!"
        StatusBar2.Text = "A fix has been obtained!"
    End Sub

    Private Sub NmeaInterpreter1_FixLost(ByVal sender As Object, ByVal e As EventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf FixLost), sender, e)
    End Sub

    Private Sub FixLost(ByVal sender As Object, ByVal e As EventArgs)
        FixStatus.Text = "Fix Lost"
        StatusBar2.Text = "The current fix was lost."
    End Sub

    Private Sub NmeaInterpreter1_Resumed(ByVal sender As Object, ByVal e As EventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf Resumed), sender, e)
    End Sub

    Private Sub Resumed(ByVal sender As Object, ByVal e As EventArgs)
        ' Restores the cursor that Paused switched to a wait cursor.
        Cursor.Current = Cursors.Default
        StatusBar2.Text = "Device is no longer suspended! Restarting..."
    End Sub

    Private Sub NmeaInterpreter1_FixModeChanged(ByVal sender As Object, ByVal e As FixModeEventArgs)
        Me.BeginInvoke(New Action(Of Object, FixModeEventArgs)(AddressOf FixModeChanged), sender, e)
    End Sub

    Private Sub FixModeChanged(ByVal sender As Object, ByVal e As FixModeEventArgs)
        FixMode.Text = e.FixMode.ToString()
        StatusBar2.Text = "Fix mode has changed."
    End Sub

    Private Sub NmeaInterpreter1_FixQualityChanged(ByVal sender As Object, ByVal e As FixQualityEventArgs)
        Me.BeginInvoke(New Action(Of Object, FixQualityEventArgs)(AddressOf FixQualityChanged), sender, e)
    End Sub

    Private Sub FixQualityChanged(ByVal sender As Object, ByVal e As FixQualityEventArgs)
        FixQuality.Text = e.FixQuality.ToString()
        StatusBar2.Text = "Fix quality has changed."
    End Sub

    Private Sub NmeaInterpreter1_HorizontalDilutionOfPrecisionChanged(ByVal sender As Object, ByVal e As DilutionOfPrecisionEventArgs)
        Me.BeginInvoke(New Action(Of Object, DilutionOfPrecisionEventArgs)(AddressOf HorizontalDilutionOfPrecisionChanged), sender, e)
    End Sub

    ''' <summary>
    ''' HDOP is stored first, then rounded with CInt to choose the light: 48.4 rounds to 48 and
    ''' gives statusOn, 48.6 rounds to 49 and gives statusOnWithoutSignal. In the second case
    ''' altitude, latitude and longitude are reset to Nothing.
    ''' </summary>
    Private Sub HorizontalDilutionOfPrecisionChanged(ByVal sender As Object, ByVal e As DilutionOfPrecisionEventArgs)

        oCurrentGpsPosition.dopH = e.DilutionOfPrecision.Value

        If CInt(e.DilutionOfPrecision.Value) < 49 Then
            GpsStatus = CtlLightGPSTrack.GpsLightStatus.statusOn
            ChangeCtlLightGpsStatus(GpsStatus)
        Else
            GpsStatus = CtlLightGPSTrack.GpsLightStatus.statusOnWithoutSignal
            ChangeCtlLightGpsStatus(GpsStatus)
            oCurrentGpsPosition.altitude = Nothing
            oCurrentGpsPosition.latitude = Nothing
            oCurrentGpsPosition.longitude = Nothing
        End If


        strHDOP = CStr(e.DilutionOfPrecision.Value)
        StatusBar2.Text = "Lat/long precision has changed."
        ' The gauge receives the stored HDOP as text together with its frame width, the gauge
        ' control and the quality label to update.
        CalculatePrecision(CStr(CDbl(oCurrentGpsPosition.dopH)), preci_cadre.Width, Preci, LabelTxtSignalQuality)
    End Sub

    Private Sub NmeaInterpreter1_PositionChanged(ByVal sender As Object, ByVal e As PositionEventArgs)
        Me.BeginInvoke(New Action(Of Object, PositionEventArgs)(AddressOf PositionChanged), sender, e)
    End Sub

    Private Sub PositionChanged(ByVal sender As Object, ByVal e As PositionEventArgs)

        ' The library's string form "NaN" marks a missing coordinate, e.g. before a fix; such
        ' updates are ignored entirely, leaving the stored position and labels unchanged.
        If e.Position.Latitude.ToString <> "NaN" And e.Position.Longitude.ToString <> "NaN" Then

            StatusBar2.Text = "Position has changed."

            ' Stored as decimal degrees for AfficherDataTrack, while the labels use the library's
            ' angle formatting.
            oCurrentGpsPosition.latitude = e.Position.Latitude.DecimalDegrees
            oCurrentGpsPosition.longitude = e.Position.Longitude.DecimalDegrees

            Latitude.Text = e.Position.Latitude.ToString()
            Longitude.Text = e.Position.Longitude.ToString()

            'Récupérer une position GPS toutes les "x" seconds
            If frmUtilityTracks.Txt_TrackStatus.Text = "true" Then
                ' Records at most one point per more than five whole seconds: with the last point
                ' at 10:00:00, an update at 10:00:05 is skipped and one at 10:00:06 is recorded
                ' and becomes the new reference.
                If DateDiff(DateInterval.Second, oldDateTimeTrackRec, Now()) > 5 Then
                    oldDateTimeTrackRec = Now()
                    AfficherDataTrack()
                End If
            End If

        End If
    End Sub

    Private Sub NmeaInterpreter1_UtcDateTimeChanged(ByVal sender As Object, ByVal e As DateTimeEventArgs)
        Me.BeginInvoke(New Action(Of Object, DateTimeEventArgs)(AddressOf UtcDateTimeChanged), sender, e)
    End Sub

    Private Sub UtcDateTimeChanged(ByVal sender As Object, ByVal e As DateTimeEventArgs)
        ' The interpreter's UTC date is converted to the device's local time for display.
        SatelliteTime.Text = e.DateTime.ToLocalTime.ToString()

    End Sub

    Private Sub NmeaInterpreter1_Paused(ByVal sender As Object, ByVal e As EventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf Paused), sender, e)
    End Sub

    Private Sub Paused(ByVal sender As Object, ByVal e As EventArgs)
        StatusBar2.Text = "Device was powered off!"
        ' Stays a wait cursor until Resumed or Device_Connected sets it back.
        Cursor.Current = Cursors.WaitCursor
    End Sub

    Private Sub NmeaInterpreter1_BearingChanged(ByVal sender As Object, ByVal e As AzimuthEventArgs)
        Me.BeginInvoke(New Action(Of Object, AzimuthEventArgs)(AddressOf BearingChanged), sender, e)
    End Sub

    Private Sub BearingChanged(ByVal sender As Object, ByVal e As AzimuthEventArgs)
        ' The compass control receives the azimuth directly; Direction shows it formatted with
        ' "c".
        frmUtilitycompass.Compass1.Value = e.Azimuth
        Bearing.Text = e.Azimuth.ToString()
        Direction.Text = e.Azimuth.ToString("c")
        StatusBar2.Text = "Bearing has changed."
    End Sub

    Private Sub NmeaInterpreter1_VerticalDilutionOfPrecisionChanged(ByVal sender As Object, ByVal e As DilutionOfPrecisionEventArgs)
        Me.BeginInvoke(New Action(Of Object, DilutionOfPrecisionEventArgs)(AddressOf VerticalDilutionOfPrecisionChanged), sender, e)
    End Sub

    Private Sub VerticalDilutionOfPrecisionChanged(ByVal sender As Object, ByVal e As DilutionOfPrecisionEventArgs)
        StatusBar2.Text = "Altitude precision has changed."
    End Sub

    Private Sub NmeaInterpreter1_SatellitesChanged(ByVal sender As Object, ByVal e As SatelliteListEventArgs)
        Me.BeginInvoke(New Action(Of Object, SatelliteListEventArgs)(AddressOf SatellitesChanged), sender, e)
    End Sub

    Private Sub SatellitesChanged(ByVal sender As Object, ByVal e As SatelliteListEventArgs)
        ' TryCast gives Nothing if the list is not a List(Of Satellite), so the viewer is then
        ' cleared instead of failing.
        frmUtilitycompass.SatelliteViewer1.Satellites = TryCast(e.Satellites, List(Of Satellite))
    End Sub

    Private Sub StartButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StartButton.Click
        'Récupérer les parametres du device GPS
        If DevicesListView.SelectedIndices.Count = 0 Then
            MessageBox.Show("You have to select a GPS device")
        Else
            ' Only the first selected item is used if several are selected.
            Dim deviceItem As ListViewItem = DevicesListView.Items(DevicesListView.SelectedIndices(0))
            Dim device As Device = CType(deviceItem.Tag, Device)

            ' Assigned before Start, so it holds the selection even when Start throws and the
            ' catch only shows the error.
            oCurrentDevice = device

            Try

                ' Connecting and Connected handlers are attached after Start returns; StopGPS
                ' detaches them again so a later Start does not attach them twice.
                NmeaInterpreter1.Start(device)

                AddHandler device.Connecting, AddressOf Device_Connecting
                AddHandler device.Connected, AddressOf Device_Connected

                StartButton.Enabled = False
                StopButton.Enabled = True

                GpsStatus = CtlLightGPSTrack.GpsLightStatus.statusOnWithoutSignal
                ChangeCtlLightGpsStatus(GpsStatus)

                m_isGpsInterpreteurOpen = True
                blGpsON = True


            Catch ex As Exception
                MessageBox.Show(ex.ToString(), "Connection failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

    Private Sub StopButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StopButton.Click
        StopGPS(True)
    End Sub

    ''' <summary>
    ''' Always stops the interpreter and detaches the device handlers. With booOnCLose True it also
    ''' resets buttons, flags, the light and the gauge; SearchButton_Click passes False because it
    ''' only needs the device released.
    ''' </summary>
    Public Sub StopGPS(ByVal booOnCLose As Boolean)
        NmeaInterpreter1.Stop()

        If Not IsNothing(oCurrentDevice) Then
            RemoveHandler oCurrentDevice.Connecting, AddressOf Device_Connecting
            RemoveHandler oCurrentDevice.Connected, AddressOf Device_Connected
        End If

        If booOnCLose = True Then
            m_isGpsInterpreteurOpen = False

            StartButton.Enabled = True
            StopButton.Enabled = False

            StatusBar2.Text = "Disconnecting the GPS ..."

            blGpsON = False

            StatusBar2.Text = "Disconnected."

            GpsStatus = CtlLightGPSTrack.GpsLightStatus.statusOff
            ChangeCtlLightGpsStatus(GpsStatus)

            ' A value of 50 draws the gauge at its no-signal level; passing Nothing for the label
            ' leaves it to the next line, which sets "No signal".
            CalculatePrecision(CStr(50), preci_cadre.Width, Preci, Nothing)
            LabelTxtSignalQuality.Text = "No signal"

        End If
    End Sub

    Private Sub DevicesListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DevicesListView.SelectedIndexChanged

        ' Any selection change, including one that leaves nothing selected, re-enables Start,
        ' relying on StartButton_Click's empty-selection check.
        StartButton.Enabled = True
        StartButton.Focus()

    End Sub

    ''' <summary>
    ''' Raised by the device itself and not marshalled through BeginInvoke, so it updates the
    ''' controls from whatever thread the device raises it on. It restores the running flags and the
    ''' no-signal light.
    ''' </summary>
    Public Sub Device_Connecting(ByVal sender As Object, ByVal e As EventArgs)
        Cursor.Current = Cursors.WaitCursor

        StatusBar2.Text = "Connection to the GPS device ..."
        GpsStatus = CtlLightGPSTrack.GpsLightStatus.statusOnWithoutSignal
        ChangeCtlLightGpsStatus(GpsStatus)

        m_isGpsInterpreteurOpen = True
        blGpsON = True
    End Sub

    ''' <summary>
    ''' Ends the wait cursor started in Device_Connecting.
    ''' </summary>
    Public Sub Device_Connected(ByVal sender As Object, ByVal e As EventArgs)
        StatusBar2.Text = "Connected to the GPS! Reading data ..."
        Cursor.Current = Cursors.Default

    End Sub

    Public Sub NmeaInterpreter1_SentenceReceived(ByVal sender As Object, ByVal e As NmeaSentenceEventArgs)
        Me.BeginInvoke(New Action(Of Object, NmeaSentenceEventArgs)(AddressOf SentenceReceived), sender, e)
    End Sub

    Private Sub SentenceReceived(ByVal sender As Object, ByVal e As NmeaSentenceEventArgs)
        ' Any received sentence marks the GPS as running again.
        m_isGpsInterpreteurOpen = True
        blGpsON = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Me.LocalTime.Text = DateTime.Now.ToString()
    End Sub

    ''' <summary>
    ''' The form is hidden, not closed, so the interpreter keeps running and track points keep being
    ''' collected in the background.
    ''' </summary>
    Private Sub btnRetourMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRetourMenu.Click

        FormMain.Show()
        Me.Hide()
    End Sub

    Private Sub btnRetour_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRetour.Click
        frmParamChoix.Show()
        Me.Hide()
    End Sub


    ''' <summary>
    ''' Builds one GPX trkpt line from the stored position, but only when HDOP is 50 or less. The
    ''' time is UTC in the form yyyy-MM-ddTHH:mm:ssZ, and commas are replaced by dots so coordinates
    ''' written under a comma-decimal culture stay valid GPX numbers.
    ''' </summary>
    Private Sub AfficherDataTrack()

        If Not IsNothing(oCurrentGpsPosition.dopH) And Not IsNothing(oCurrentGpsPosition.latitude) And Not IsNothing(oCurrentGpsPosition.longitude) Then
            If oCurrentGpsPosition.dopH <= 50 Then
                Dim TrackNow = Now.ToUniversalTime()
                Dim szDateNow As String = TrackNow.ToString("yyyy-MM-ddTHH:mm:ssZ")

                If frmUtilityTracks.Txt_TrackStatus.Text = "true" Then
                    Dim TxtTrack As String = "<trkpt lat=""" & ClsFunctions.ChangeDecimalSeparator(oCurrentGpsPosition.latitude.ToString, ",", ".") & """  lon=""" & ClsFunctions.ChangeDecimalSeparator(oCurrentGpsPosition.longitude.ToString, ",", ".") & """ > <ele>" & ClsFunctions.ChangeDecimalSeparator(oCurrentGpsPosition.altitude.ToString, ",", ".") & "</ele> <time>" & szDateNow & "</time> </trkpt>"
                    ' Once the buffered text reaches 10000 characters it is saved to TrackGPS_
                    ' plus the yyMMdd date plus .gpx in NSDossier and cleared, before the new
                    ' point is appended. The new point therefore starts the next buffer.
                    If Len(frmUtilityTracks.lb_Track.Text) >= 10000 Then
                        SaveTrack(FormMain.NSDossier & "TrackGPS_" & Now.ToString("yyMMdd") & ".gpx", FormMain.NSDossier, False)
                        frmUtilityTracks.lb_Track.Text = ""
                    End If
                    ' Each point is appended on its own line, separated by a line feed.
                    frmUtilityTracks.lb_Track.Text = frmUtilityTracks.lb_Track.Text + vbLf + TxtTrack.ToString
                End If
            End If
        End If
    End Sub

    Private Sub frmParamGPS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
End Class
End Namespace
