' Shows a form that reports live GPS readings from a device handed in by the caller. The
' constructor stores the device, builds and displays the form, subscribes to the NMEA
' interpreter's events, and only then starts the interpreter on that device, so every handler is
' attached before any reading arrives. Of the subscribed events, the altitude change is the one
' that writes to the screen. Its handler hands the update to the form's thread through
' BeginInvoke, where the distance is shown in local units.
Imports GeoFramework.Gps.Nmea
Namespace Pocket_eRreleve
Public Class DeviceTestOutils
    ''' <summary>
    ''' The device handed to the constructor, passed to the interpreter's Start at its end.
    ''' </summary>
    Public oCurrentDevice As GeoFramework.Gps.IO.Device
    ''' <summary>
    ''' Order matters here: the interpreter control exists only after InitializeComponent has run.
    ''' Start is called last so that no event can be raised before its handler is attached.
    ''' </summary>
    Public Sub New(ByVal oDevice As GeoFramework.Gps.IO.Device)
        oCurrentDevice = oDevice
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Showing the form and letting DoEvents process the pending window messages lets it paint
        ' before the interpreter starts. Otherwise the constructor does not hand control back to
        ' the message loop until it ends.
        Me.Show()
        System.Windows.Forms.Application.DoEvents()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler Me.NmeaInterpreter1.FixAcquired, AddressOf NmeaInterpreter1_FixAcquired
        AddHandler Me.NmeaInterpreter1.FixLost, AddressOf NmeaInterpreter1_FixLost
        AddHandler Me.NmeaInterpreter1.Resumed, AddressOf NmeaInterpreter1_Resumed
        AddHandler Me.NmeaInterpreter1.FixModeChanged, AddressOf NmeaInterpreter1_FixModeChanged
        AddHandler Me.NmeaInterpreter1.FixQualityChanged, AddressOf NmeaInterpreter1_FixQualityChanged
        AddHandler Me.NmeaInterpreter1.HorizontalDilutionOfPrecisionChanged, _
            AddressOf NmeaInterpreter1_HorizontalDilutionOfPrecisionChanged
        AddHandler Me.NmeaInterpreter1.AltitudeChanged, AddressOf NmeaInterpreter1_AltitudeChanged
        AddHandler Me.NmeaInterpreter1.PositionChanged, AddressOf NmeaInterpreter1_PositionChanged
        AddHandler Me.NmeaInterpreter1.UtcDateTimeChanged, AddressOf NmeaInterpreter1_UtcDateTimeChanged
        AddHandler Me.NmeaInterpreter1.Paused, AddressOf NmeaInterpreter1_Paused
        AddHandler Me.NmeaInterpreter1.BearingChanged, AddressOf NmeaInterpreter1_BearingChanged
        AddHandler Me.NmeaInterpreter1.VerticalDilutionOfPrecisionChanged, AddressOf NmeaInterpreter1_VerticalDilutionOfPrecisionChanged
        AddHandler Me.NmeaInterpreter1.SatellitesChanged, AddressOf NmeaInterpreter1_SatellitesChanged

        'Start the gps signal
        Me.NmeaInterpreter1.Start(oCurrentDevice)

    End Sub

    Private Sub NmeaInterpreter1_AltitudeChanged(ByVal sender As Object, ByVal e As GeoFramework.DistanceEventArgs) Handles NmeaInterpreter1.AltitudeChanged
        ' BeginInvoke queues AltitudeChanged to run on the thread that owns the form and returns
        ' at once. The label is therefore changed only from that thread, whichever thread raised
        ' the event, and the interpreter does not wait for the screen update.
        BeginInvoke(New Action(Of Object, GeoFramework.DistanceEventArgs)(AddressOf AltitudeChanged), sender, e)
    End Sub

    Private Sub AltitudeChanged(ByVal sender As Object, ByVal e As GeoFramework.DistanceEventArgs)
        ' ToLocalUnitType converts the distance to the unit system of the current culture before
        ' it is formatted. The label can therefore read in metres or in feet, depending on the
        ' device's regional settings.
        Altitude.Text = e.Distance.ToLocalUnitType().ToString()
    End Sub

    Private Sub NmeaInterpreter1_FixAcquired(ByVal sender As Object, ByVal e As System.EventArgs) Handles NmeaInterpreter1.FixAcquired

    End Sub

    Private Sub NmeaInterpreter1_FixLost(ByVal sender As Object, ByVal e As System.EventArgs) Handles NmeaInterpreter1.FixLost

    End Sub

    Private Sub NmeaInterpreter1_Resumed(ByVal sender As Object, ByVal e As System.EventArgs) Handles NmeaInterpreter1.Resumed

    End Sub

    Private Sub NmeaInterpreter1_FixModeChanged(ByVal sender As Object, ByVal e As GeoFramework.Gps.FixModeEventArgs) Handles NmeaInterpreter1.FixModeChanged

    End Sub

    Private Sub NmeaInterpreter1_FixQualityChanged(ByVal sender As Object, ByVal e As GeoFramework.Gps.FixQualityEventArgs) Handles NmeaInterpreter1.FixQualityChanged

    End Sub

    Private Sub NmeaInterpreter1_HorizontalDilutionOfPrecisionChanged(ByVal sender As Object, ByVal e As GeoFramework.Gps.DilutionOfPrecisionEventArgs) Handles NmeaInterpreter1.HorizontalDilutionOfPrecisionChanged

    End Sub

    Private Sub NmeaInterpreter1_PositionChanged(ByVal sender As Object, ByVal e As GeoFramework.PositionEventArgs) Handles NmeaInterpreter1.PositionChanged

    End Sub

    Private Sub NmeaInterpreter1_UtcDateTimeChanged(ByVal sender As Object, ByVal e As GeoFramework.DateTimeEventArgs) Handles NmeaInterpreter1.UtcDateTimeChanged

    End Sub

    Private Sub NmeaInterpreter1_Paused(ByVal sender As Object, ByVal e As System.EventArgs) Handles NmeaInterpreter1.Paused

    End Sub

    Private Sub NmeaInterpreter1_BearingChanged(ByVal sender As Object, ByVal e As GeoFramework.AzimuthEventArgs) Handles NmeaInterpreter1.BearingChanged

    End Sub

    Private Sub NmeaInterpreter1_VerticalDilutionOfPrecisionChanged(ByVal sender As Object, ByVal e As GeoFramework.Gps.DilutionOfPrecisionEventArgs) Handles NmeaInterpreter1.VerticalDilutionOfPrecisionChanged

    End Sub

    Private Sub NmeaInterpreter1_SatellitesChanged(ByVal sender As Object, ByVal e As GeoFramework.Gps.SatelliteListEventArgs) Handles NmeaInterpreter1.SatellitesChanged

    End Sub
End Class
End Namespace
