' Lets the user find a GPS receiver, start and stop reading NMEA data from it, and watch the live
' fix, while optionally recording a GPX track. Search starts GeoFramework device detection, which
' fills the list; Start hands the selected Device to NmeaInterpreter1; Stop halts it. Each library
' event arrives on a background thread, so each NmeaInterpreter1_/Devices_ handler only queues the
' same-named method without prefix onto the UI thread through BeginInvoke, and that method does
' the work. Fix data is written into the shared oCurrentGpsPosition object. Position updates
' append track points while frmUtilityTracks.Txt_TrackStatus reads "true".
#Region "Imports"

Imports System
Imports System.Windows.Forms
Imports Microsoft.WindowsCE.Forms
Imports Microsoft.WindowsMobile.Forms

'GeoFramework stuff
Imports GeoFramework
Imports GeoFramework.Gps
Imports GeoFramework.Gps.Nmea
Imports GeoFramework.Gps.IO

#End Region
#Region "Form"
Namespace Pocket_eRreleve
Public Class frmParamGPS

#Region "Declarations"

    ''' <summary>
    ''' Device passed to NmeaInterpreter1.Start by the last Start click; SearchButton_Click checks
    ''' it to stop a running receiver before a new search.
    ''' </summary>
    Public oCurrentDevice As Device
    Public NmeaInterpreter1 As New NmeaInterpreter
    Private strLatitude As String = ""
    Private strLongitude As String = ""
    Private strAltitude As String = "00000"
    Private strHDOP As String = ""
    Private strGPSparam As String

    ''' <summary>
    ''' Public GPS-running flag: set True by Start, Device_Connecting and SentenceReceived, and set
    ''' False only by StopGPS(True).
    ''' </summary>
    Public blGpsON As Boolean = False
    ''' <summary>
    ''' Time of the last recorded track point. It starts at DateTime.MinValue, so the first valid
    ''' position after recording is switched on passes the five-second test at once.
    ''' </summary>
    Public oldDateTimeTrackRec As System.DateTime
    ''' <summary>
    ''' Last light state passed to Fonctions.ChangeCtlLightGpsStatus.
    ''' </summary>
    Dim GpsStatus As CtlLightGPSTrack.GpsLightStatus
#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()

        'Required for Windows Form Designer support
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.Show()
        ' Lets the form that was just shown paint before the event wiring below runs.
        Application.DoEvents()
        ' Sets the shared flag that marks this GPS form as open.
        m_isFormGPSOpen = True


        '!!!!Devices
        AddHandler Devices.DeviceDetectionStarted, AddressOf Devices_DeviceDetectionStarted
        AddHandler Devices.DeviceDetected, AddressOf Devices_DeviceDetected
        AddHandler Devices.DeviceDetectionCompleted, AddressOf Devices_DeviceDetectionCompleted
        AddHandler Devices.DeviceDetectionAttempted, AddressOf Devices_DeviceDetectionAttempted
        AddHandler Devices.DeviceDetectionAttemptFailed, AddressOf Devices_DeviceDetectionAttemptFailed

        '!!!!!!INTEPRETATEUR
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


        '//////////////////TimerPrint TImer1 update
        Timer1.Enabled = True
        ' Half-second ticks keep the LocalTime clock label current.
        Timer1.Interval = 500
        AddHandler Timer1.Tick, AddressOf Timer1_Tick

        '///////////////////Compass And Satellite
        frmUtilitycompass.Compass1.IsPaintingOnSeparateThread = False
        frmUtilitycompass.SatelliteViewer1.IsPaintingOnSeparateThread = False

    End Sub

#End Region
#Region "GPS events"
    '!!!Compteur de temps Timer1.tick
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' Shows the device's local clock, next to SatelliteTime, which comes from the receiver.
        LocalTime.Text = DateTime.Now().ToString()
    End Sub

    '!!!!GPs use it one!!!!
    Private Sub Devices_DeviceDetectionStarted(ByVal sender As Object, ByVal e As EventArgs)
        ' BeginInvoke returns at once, so the detection thread is not blocked. The two-element
        ' array supplies sender and e as the delegate's two arguments.
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf DeviceDetectionStarted), New Object(1) {sender, e})
    End Sub

    Private Sub DeviceDetectionStarted(ByVal sender As Object, ByVal e As EventArgs)
        StatusBar2.Text = My.Resources.Images.Resources.paramGpsSearchApp.ToString
        SearchButton.Enabled = False
        ' Any text other than "true" turns track recording off, because PositionChanged tests for
        ' exactly "true".
        frmUtilityTracks.Txt_TrackStatus.Text = "false"
    End Sub
    '***------****

    Private Sub Devices_DeviceDetected(ByVal sender As Object, ByVal e As DeviceEventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf DeviceDetected), New Object(1) {sender, e})
    End Sub

    Private Sub DeviceDetected(ByVal sender As Object, ByVal e As DeviceEventArgs)
        ' Status text is the resource prefix followed by the device's ToString, which is also used
        ' as the list item caption.
        StatusBar2.Text = My.Resources.Images.Resources.paramGpsFindedApp.ToString + e.Device.ToString
        'Insert device name
        Dim oItem As New ListViewItem(e.Device.ToString)
        ' Save the device object in the Tag item
        oItem.Tag = e.Device
        ' Set the corresponding image - only GPS device in this example
        oItem.ImageIndex = 0
        ' add this item to the list
        DevicesListView.Items.Add(oItem)
        ' Selecting the first row on every detection raises SelectedIndexChanged, which enables
        ' Start.
        DevicesListView.Items(0).Selected = True
    End Sub

    '***------****'!!!!GPs use it one!!!!
    Private Sub Devices_DeviceDetectionCompleted(ByVal sender As Object, ByVal e As EventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf DeviceDetectionCompleted), New Object(1) {sender, e})
    End Sub

    Private Sub DeviceDetectionCompleted(ByVal sender As Object, ByVal e As EventArgs)
        StatusBar2.Text = My.Resources.Images.Resources.paramGpsDetectComplete.ToString
        SearchButton.Enabled = True
        ' Start is enabled even when nothing was found. StartButton_Click then refuses to run with
        ' no selection.
        StartButton.Enabled = True
    End Sub

    '***------****
    Private Sub Devices_DeviceDetectionAttempted(ByVal sender As Object, ByVal e As DeviceEventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf DeviceDetectionAttempted), New Object(1) {sender, e})
    End Sub

    Private Sub DeviceDetectionAttempted(ByVal sender As Object, ByVal e As DeviceEventArgs)
        ' Shows each device as detection probes it, so the status bar tracks the scan's progress.
        StatusBar2.Text = "Detection  " + e.Device.ToString
    End Sub

    '***------****
    Private Sub Devices_DeviceDetectionAttemptFailed(ByVal sender As Object, ByVal e As DeviceDetectionExceptionEventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf DeviceDetectionAttemptFailed), New Object(1) {sender, e})
    End Sub

    Private Sub DeviceDetectionAttemptFailed(ByVal sender As Object, ByVal e As DeviceDetectionExceptionEventArgs)
        ' The full exception text, stack included, goes into the status bar.
        StatusBar2.Text = My.Resources.Images.Resources.paramGpsError.ToString + ": " + e.Exception.ToString
    End Sub
    '***------****
    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        'Clear out the ListView because it's a new Search
        DevicesListView.Clear()

        ' if gps is activated and one wants a new search... stop current gps and display.
        If Not IsNothing(oCurrentDevice) Then
            ' StopGPS(False) only stops the interpreter. It leaves the buttons, flags and light
            ' alone, because detection is about to change them.
            If oCurrentDevice.IsOpen Then
                StopGPS(False)
            End If
        End If

        'Begin the device search or listen for newly installed devices
        Devices.BeginDetection()
    End Sub

#End Region
#Region "NmeaInterpreter Events"

    '*Important 
    Private Sub NmeaInterpreter1_AltitudeChanged(ByVal sender As Object, ByVal e As DistanceEventArgs)
        'To get awaythe Stackoverflow error 
        Me.BeginInvoke(New Action(Of Object, DistanceEventArgs)(AddressOf AltitudeChanged), New Object(1) {sender, e})
    End Sub


    ''' <summary>
    ''' Distance is converted to metres before it is stored, so oCurrentGpsPosition.altitude and the
    ''' GPX &lt;ele&gt; value are always in metres.
    ''' </summary>
    Private Sub AltitudeChanged(ByVal sender As Object, ByVal e As DistanceEventArgs)
        oCurrentGpsPosition.altitude = e.Distance.ToMeters().Value

        Altitude.Text = oCurrentGpsPosition.roundAltitude().ToString & " m"
    End Sub

    '***------****

    Private Sub NmeaInterpreter1_SpeedChanged(ByVal sender As Object, ByVal e As SpeedEventArgs)
        'To get away the Stackoverflow error 
        Me.BeginInvoke(New Action(Of Object, SpeedEventArgs)(AddressOf SpeedChanged), New Object(1) {sender, e})
    End Sub


    Private Sub SpeedChanged(ByVal sender As Object, ByVal e As SpeedEventArgs)
        ' ToLocalUnitType converts the speed to the device's regional unit system before it is
        ' shown.
        Speed.Text = e.Speed.ToLocalUnitType().ToString()
        StatusBar2.Text = "Speed has changed."
    End Sub
    '***------****
    Private Sub NmeaInterpreter1_FixAcquired(ByVal sender As Object, ByVal e As EventArgs)
        'To get away the Stackoverflow error 
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf FixAcquired), New Object(1) {sender, e})
    End Sub


    Private Sub FixAcquired(ByVal sender As Object, ByVal e As EventArgs)
        ' FixStatus is set here and in FixLost only.
        FixStatus.Text = "Fix Obtained!"
        StatusBar2.Text = "A fix has been obtained!"
    End Sub
    '***------****
    Private Sub NmeaInterpreter1_FixLost(ByVal sender As Object, ByVal e As EventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf FixLost), New Object(1) {sender, e})
    End Sub

    Private Sub FixLost(ByVal sender As Object, ByVal e As EventArgs)
        FixStatus.Text = "Fix Lost"
        StatusBar2.Text = "The current fix was lost."
    End Sub
    '***------****
    Private Sub NmeaInterpreter1_Resumed(ByVal sender As Object, ByVal e As EventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf Resumed), New Object(1) {sender, e})
    End Sub

    Private Sub Resumed(ByVal sender As Object, ByVal e As EventArgs)
        ' Restores the cursor that Paused set to wait.
        Cursor.Current = Cursors.Default
        StatusBar2.Text = "Device is no longer suspended! Restarting..."
    End Sub
    '***------****
    Private Sub NmeaInterpreter1_FixModeChanged(ByVal sender As Object, ByVal e As FixModeEventArgs)
        Me.BeginInvoke(New Action(Of Object, FixModeEventArgs)(AddressOf FixModeChanged), New Object(1) {sender, e})
    End Sub

    Private Sub FixModeChanged(ByVal sender As Object, ByVal e As FixModeEventArgs)
        FixMode.Text = e.FixMode.ToString()
        StatusBar2.Text = "Fix mode has changed."
    End Sub
    '***------****
    Private Sub NmeaInterpreter1_FixQualityChanged(ByVal sender As Object, ByVal e As FixQualityEventArgs)
        Me.BeginInvoke(New Action(Of Object, FixQualityEventArgs)(AddressOf FixQualityChanged), New Object(1) {sender, e})
    End Sub

    Private Sub FixQualityChanged(ByVal sender As Object, ByVal e As FixQualityEventArgs)
        FixQuality.Text = e.FixQuality.ToString()
        StatusBar2.Text = "Fix quality has changed."
    End Sub
    '***------****
    Private Sub NmeaInterpreter1_HorizontalDilutionOfPrecisionChanged(ByVal sender As Object, ByVal e As DilutionOfPrecisionEventArgs)
        'To get away the Stackoverflow error 
        Me.BeginInvoke(New Action(Of Object, DilutionOfPrecisionEventArgs)(AddressOf HorizontalDilutionOfPrecisionChanged), New Object(1) {sender, e})
    End Sub

    ''' <summary>
    ''' HDOP below 49 counts as a usable fix: the light turns on and the rounded precision is shown.
    ''' For example, HDOP 3.2 shows the precision in metres, while HDOP 60 clears the stored
    ''' latitude, longitude and altitude, shows "NO", and sets the light to on-without-signal.
    ''' </summary>
    Private Sub HorizontalDilutionOfPrecisionChanged(ByVal sender As Object, ByVal e As DilutionOfPrecisionEventArgs)
        oCurrentGpsPosition.dopH = e.DilutionOfPrecision.Value
        If (e.DilutionOfPrecision.Value < 49) Then
            Me.GpsStatus = CtlLightGPSTrack.GpsLightStatus.statusOn
            Fonctions.ChangeCtlLightGpsStatus(GpsStatus)
            txt_currentprecisionH.Text = oCurrentGpsPosition.roundPrecisionH().ToString & " m"
        Else
            oCurrentGpsPosition.altitude = Nothing
            oCurrentGpsPosition.latitude = Nothing
            oCurrentGpsPosition.longitude = Nothing
            Me.GpsStatus = CtlLightGPSTrack.GpsLightStatus.statusOnWithoutSignal
            txt_currentprecisionH.Text = "NO"
            Fonctions.ChangeCtlLightGpsStatus(GpsStatus)
        End If
        ' The numeric HDOP is stored as text through implicit conversion.
        Me.strHDOP = e.DilutionOfPrecision.Value
        StatusBar2.Text = "Lat/long precision has changed."
        ' Runs in both branches, so the precision bar and the quality label follow every HDOP
        ' change, good or bad.
        Fonctions.CalculatePrecision(oCurrentGpsPosition.dopH(), preci_cadre.Width, Preci, LabelTxtSignalQuality)

    End Sub

    '***------****
    Private Sub NmeaInterpreter1_PositionChanged(ByVal sender As Object, ByVal e As PositionEventArgs)
        Me.BeginInvoke(New Action(Of Object, PositionEventArgs)(AddressOf PositionChanged), New Object(1) {sender, e})
    End Sub
    Private Sub PositionChanged(ByVal sender As Object, ByVal e As PositionEventArgs)
        ' The text form of each coordinate is compared with "NaN", so updates without a defined
        ' latitude and longitude change nothing, not even the status bar.
        If (e.Position.Latitude.ToString <> "NaN") And (e.Position.Longitude.ToString <> "NaN") Then
            StatusBar2.Text = "Position has changed."
            oCurrentGpsPosition.latitude = e.Position.Latitude.DecimalDegrees
            oCurrentGpsPosition.longitude = e.Position.Longitude.DecimalDegrees
            Latitude.Text = (e.Position.Latitude.ToString)
            Longitude.Text = (e.Position.Longitude.ToString)



            If frmUtilityTracks.Txt_TrackStatus.Text = "true" Then 'Check every 5 sec
                ' Whole seconds since the last point must exceed 5. Last point 10:00:00 and now
                ' 10:00:06 gives 6, so a point is recorded; now 10:00:05 gives 5, so it is
                ' skipped. Positions arriving between recordings only update the labels.
                If (DateDiff(DateInterval.Second, oldDateTimeTrackRec, Now()) > 5) Then
                    oldDateTimeTrackRec = Now()
                    AfficherDataTrack()
                    'need to be called after
                    strGPSparam = ReadGPSParams()


                End If
            End If

        End If


    End Sub

    '***------****
    Private Sub NmeaInterpreter1_UtcDateTimeChanged(ByVal sender As Object, ByVal e As DateTimeEventArgs)
        Me.BeginInvoke(New Action(Of Object, DateTimeEventArgs)(AddressOf UtcDateTimeChanged), New Object(1) {sender, e})
    End Sub

    Private Sub UtcDateTimeChanged(ByVal sender As Object, ByVal e As DateTimeEventArgs)
        ' The receiver's UTC time is shown converted to device local time.
        SatelliteTime.Text = e.DateTime.ToLocalTime.ToString()
    End Sub
    '***------****
    Private Sub NmeaInterpreter1_Paused(ByVal sender As Object, ByVal e As EventArgs)
        Me.BeginInvoke(New Action(Of Object, EventArgs)(AddressOf Paused), New Object(1) {sender, e})
    End Sub

    Private Sub Paused(ByVal sender As Object, ByVal e As EventArgs)
        StatusBar2.Text = "Device was powered off!"
        ' The wait cursor stays until Resumed puts back the default one.
        Cursor.Current = Cursors.WaitCursor
    End Sub

    '***------****
    Private Sub NmeaInterpreter1_BearingChanged(ByVal sender As Object, ByVal e As AzimuthEventArgs)
        Me.BeginInvoke(New Action(Of Object, AzimuthEventArgs)(AddressOf BearingChanged), New Object(1) {sender, e})
    End Sub

    Private Sub BearingChanged(ByVal sender As Object, ByVal e As AzimuthEventArgs)
        ' Feeds the azimuth to the compass control on the shared utility form, as well as to the
        ' two labels here.
        frmUtilitycompass.Compass1.Value = e.Azimuth
        Bearing.Text = e.Azimuth.ToString()
        ' Same azimuth formatted with the "c" format string.
        Direction.Text = e.Azimuth.ToString("c")
        StatusBar2.Text = "Bearing has changed."
    End Sub
    '***------****
    Private Sub NmeaInterpreter1_VerticalDilutionOfPrecisionChanged(ByVal sender As Object, ByVal e As DilutionOfPrecisionEventArgs)
        Me.BeginInvoke(New Action(Of Object, DilutionOfPrecisionEventArgs)(AddressOf VerticalDilutionOfPrecisionChanged), New Object(1) {sender, e})
    End Sub

    Private Sub VerticalDilutionOfPrecisionChanged(ByVal sender As Object, ByVal e As DilutionOfPrecisionEventArgs)
        StatusBar2.Text = "Altitude precision has changed."
    End Sub
    '***------****
    Private Sub NmeaInterpreter1_SatellitesChanged(ByVal sender As Object, ByVal e As SatelliteListEventArgs)
        Me.BeginInvoke(New Action(Of Object, SatelliteListEventArgs)(AddressOf SatellitesChanged), New Object(1) {sender, e})
    End Sub

    Private Sub SatellitesChanged(ByVal sender As Object, ByVal e As SatelliteListEventArgs)
        ' TryCast gives Nothing when the event's collection is not a List(Of Satellite), so the
        ' viewer receives Nothing in that case.
        frmUtilitycompass.SatelliteViewer1.Satellites = TryCast(e.Satellites, List(Of Satellite))
    End Sub

#End Region
#Region "Buttons"

    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        ' Guards the row lookup below, which would fail on an empty selection.
        If DevicesListView.SelectedIndices.Count = 0 Then
            MessageBox.Show("You have to select a GPS device")
            Return
        End If

        Dim oItem As ListViewItem = DevicesListView.Items(DevicesListView.SelectedIndices(0))
        Dim oDevice As Device = CType(oItem.Tag, Device)
        ' Stored before Start, so even if Start throws, oCurrentDevice still refers to this device
        ' and a later Search will check it.
        oCurrentDevice = oDevice
        Try
            NmeaInterpreter1.Start(oDevice)
            ' Removing before adding keeps one subscription per device when the same device is
            ' started again; removing a handler that is not attached does nothing.
            RemoveHandler oDevice.Connecting, AddressOf Device_Connecting
            RemoveHandler oDevice.Connected, AddressOf Device_Connected
            AddHandler oDevice.Connecting, AddressOf Device_Connecting
            AddHandler oDevice.Connected, AddressOf Device_Connected


            'Prevent Multiple Clicks that would stop and start a Device
            StartButton.Enabled = False
            ' Search stays disabled while running; StopGPS(True) enables it again.
            SearchButton.Enabled = False
            StopButton.Enabled = True

            ' The light shows on-without-signal until an HDOP below 49 arrives.
            Me.GpsStatus = CtlLightGPSTrack.GpsLightStatus.statusOnWithoutSignal
            Fonctions.ChangeCtlLightGpsStatus(GpsStatus)
            m_isGpsInterpreteurOpen = True
            blGpsON = True

        Catch ex As Exception
            ' Any failure from Start or from the wiring leaves the buttons, flags and light as
            ' they were and shows the exception.
            MessageBox.Show(ex.ToString, "Connection failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click
        StopGPS(True)

    End Sub

    ''' <summary>
    ''' booOnCLose True is a full user stop that resets buttons, flags, light and precision display.
    ''' False, used by SearchButton_Click, only stops reading.
    ''' </summary>
    Sub StopGPS(ByVal booOnCLose As Boolean)

        NmeaInterpreter1.Stop()

        If booOnCLose Then
            m_isGpsInterpreteurOpen = False
            StartButton.Enabled = True
            ' A search still running enables Search itself when it completes.
            SearchButton.Enabled = Not Devices.IsDetectionInProgress
            StopButton.Enabled = False
            ' Both status texts are set in one UI-thread call with no repaint between them, so
            ' only "Disconnected." is seen.
            StatusBar2.Text = "Disconnecting the GPS ..."
            blGpsON = False
            StatusBar2.Text = "Disconnected."

            Me.GpsStatus = CtlLightGPSTrack.GpsLightStatus.statusOff
            Fonctions.ChangeCtlLightGpsStatus(GpsStatus)

            ' Passing 50, which is above the 49 usable limit, draws the bar as no signal. The
            ' label is passed as Nothing and set explicitly on the next line.
            Fonctions.CalculatePrecision(50, preci_cadre.Width, Preci, Nothing)
            LabelTxtSignalQuality.Text = "No signal"

        End If

    End Sub

    Private Sub DevicesListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DevicesListView.SelectedIndexChanged
        ' Any selection change, including the automatic one in DeviceDetected, re-enables Start
        ' and gives it focus.
        StartButton.Enabled = True
        StartButton.Focus()

    End Sub

    ' Device Connection Events
    Public Sub Device_Connecting(ByVal sender As Object, ByVal e As EventArgs)
        ' Raised by the device itself, so it marks the GPS as running in the same way as a
        ' successful Start click.
        Cursor.Current = Cursors.WaitCursor
        StatusBar2.Text = "Connection to the GPS device ..."


        Me.GpsStatus = CtlLightGPSTrack.GpsLightStatus.statusOnWithoutSignal
        Fonctions.ChangeCtlLightGpsStatus(GpsStatus)
        m_isGpsInterpreteurOpen = True
        blGpsON = True
    End Sub

    Public Sub Device_Connected(ByVal sender As Object, ByVal e As EventArgs)
        StatusBar2.Text = "Connected to the GPS! Reading data ..."
        ' Clears the wait cursor set by Device_Connecting.
        Cursor.Current = Cursors.Default
    End Sub

#End Region


#Region "NmeaInterpreter1_SentenceReceived"

    ''' <summary>
    ''' Public so that it can be attached elsewhere. It follows the same BeginInvoke pattern as the
    ''' other interpreter handlers.
    ''' </summary>
    Public Sub NmeaInterpreter1_SentenceReceived(ByVal sender As Object, ByVal e As NmeaSentenceEventArgs)
        'To get away the Stackoverflow error 
        Me.BeginInvoke(New Action(Of Object, NmeaSentenceEventArgs)(AddressOf SentenceReceived), New Object(1) {sender, e})
    End Sub

    Private Sub SentenceReceived(ByVal sender As Object, ByVal e As NmeaSentenceEventArgs)
        ' Each received sentence re-asserts both running flags.
        m_isGpsInterpreteurOpen = True
        blGpsON = True

    End Sub

#End Region
#Region "Finctions"
    Private Sub btnRetourMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetourMenu.Click
        ' Hide, not Close, keeps this form, its interpreter and its handlers alive, so GPS reading
        ' and track recording go on while other forms are shown.
        FormMain.Show()
        Me.Hide()
    End Sub

    Private Sub btnRetour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetour.Click
        frmParamChoix.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Builds one GPX &lt;trkpt&gt; from oCurrentGpsPosition and appends it to the shared lb_Track
    ''' text, flushing that text to a daily file when it grows large.
    ''' </summary>
    Private Sub AfficherDataTrack()

        If IsNothing(oCurrentGpsPosition.dopH()) = False And IsNothing(oCurrentGpsPosition.latitude()) = False And IsNothing(oCurrentGpsPosition.longitude) = False Then

            ' Accepts HDOP up to 50 inclusive, slightly looser than the 49 limit used for the
            ' light.
            If oCurrentGpsPosition.dopH() <= 50 Then

                ' The timestamp is the device clock, not the satellite time.
                Dim actdate = System.DateTime.Now.ToUniversalTime()
                ' The T and Z here are literal characters in the format string. The value comes
                ' from DateTime.Now converted to UTC.
                Dim dategps As String = actdate.ToString("yyyy-MM-ddTHH:mm:ssZ")

                ' Re-checks the recording flag, because this method may be called outside
                ' PositionChanged.
                If frmUtilityTracks.Txt_TrackStatus.Text = "true" Then

                    ' ChangeDecimalSeparator turns "," into "." so coordinates formatted in a
                    ' comma culture, such as 45,123, become valid GPX numbers such as 45.123.
                    Dim strTrack As String = "<trkpt lat=""" & ClsFunctions.ChangeDecimalSeparator(oCurrentGpsPosition.latitude().ToString, ",", ".") & """  lon=""" & ClsFunctions.ChangeDecimalSeparator(oCurrentGpsPosition.longitude().ToString(), ",", ".") & """ > <ele>" & ClsFunctions.ChangeDecimalSeparator(oCurrentGpsPosition.altitude().ToString, ",", ".") & "</ele> <time>" & dategps & "</time> </trkpt>"

                    ' The size is checked before appending, so the buffer can pass 10000
                    ' characters by one point. At 10000 or more it is saved to TrackGPS_yyMMdd.gpx
                    ' in FormMain.NSDossier and emptied, and the new point then starts the fresh
                    ' buffer.
                    If Len(frmUtilityTracks.lb_Track.Text) >= 10000 Then
                        Fonctions.SaveTrack(FormMain.NSDossier & "TrackGPS_" & DateAndTime.Now.ToString("yyMMdd") & ".gpx", FormMain.NSDossier, False)
                        frmUtilityTracks.lb_Track.Text = ""
                    End If
                    ' Each point goes on its own line, after a line feed.
                    frmUtilityTracks.lb_Track.Text = frmUtilityTracks.lb_Track.Text & vbLf & strTrack.ToString

                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' The current GPS parameters as text: latitude;longitude;altitude;HDOP.
    ''' </summary>
    Private Function ReadGPSParams() As String
        ' Values use the current culture's ToString with no separator change, so in a comma
        ' culture the fields keep their decimal commas, e.g. "45,5;6,1;120;1,2".
        Return oCurrentGpsPosition.latitude() & ";" & oCurrentGpsPosition.longitude() & ";" & oCurrentGpsPosition.altitude() & ";" & oCurrentGpsPosition.dopH()
    End Function

    Private Sub frmParamGPS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Up Then
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Down Then
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Left Then
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Right Then
        End If
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
        End If
    End Sub


    Private Sub frmParamGPS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows "NO" until the first HDOP event fills in a precision.
        Me.txt_currentprecisionH.Text = "NO"
    End Sub

#End Region

End Class
End Namespace
#End Region
