''' <summary>
''' J9 and J11: Settings → GPS finds the receiver (an NMEA file standing in for it), Start feeds
''' oCurrentGpsPosition and the compass screen.
''' </summary>
Public Class GpsTests

    ''' <summary>
    ''' The NMEA file is copied next to the test binaries. Both the search path in StartGps and the
    ''' device test screen read it, so every expected position, altitude, bearing and satellite
    ''' count below comes from its contents.
    ''' </summary>
    Private Shared ReadOnly NmeaFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "gps-two-fixes.nmea")

    ''' <summary>
    ''' Polls for at most 15 seconds and pumps the message loop so screen events can run. On timeout
    ''' it returns without error, so a condition that never held shows up as a failed assertion in
    ''' the caller.
    ''' </summary>
    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit As DateTime = Now.AddSeconds(15)
        ' The condition is checked before the clock, so one that already holds returns at once
        ' without pumping.
        While Not condition() AndAlso Now < limit
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Search, then Start on the device found, as a person does on frmParamGPS.</summary>
    Private Shared Function StartGps() As frmParamGPS
        ' A fresh data folder and the main form's start come first, so no state left by an earlier
        ' test reaches the search.
        NewDataFolder()
        LoadMainForm()
        ' Set before Search is clicked, so the search runs with the file in place.
        Environment.SetEnvironmentVariable("GPS_NMEA_FILE", NmeaFile)
        Dim gps As frmParamGPS = DefaultForm(Of frmParamGPS)()
        Find(Of Windows.Forms.Button)(gps, "SearchButton").PerformClick()
        ' Start stays disabled until the search has selected a device. PerformClick on a disabled
        ' button raises no Click, so clicking earlier would do nothing.
        WaitFor(Function() Find(Of Windows.Forms.ListView)(gps, "DevicesListView").SelectedIndices.Count > 0 AndAlso Find(Of Windows.Forms.Button)(gps, "StartButton").Enabled)
        Find(Of Windows.Forms.Button)(gps, "StartButton").PerformClick()
        ' Latitude and altitude must both have a value before the tests read them.
        WaitFor(Function() oCurrentGpsPosition.latitude.HasValue AndAlso oCurrentGpsPosition.altitude.HasValue)
        Return gps
    End Function

    <Fact>
    Public Sub StartFeedsTheCurrentPositionAndStopEndsIt()
        Dim gps As frmParamGPS = StartGps()
        Try
            Assert.True(m_isGpsInterpreteurOpen)
            ' The precision argument rounds both sides to 4 decimals before comparing.
            Assert.Equal(45.2104, oCurrentGpsPosition.roundLatitude().Value, 4)
            Assert.Equal(5.7321, oCurrentGpsPosition.roundLongitude().Value, 4)
            ' Altitude and DOP are checked as ranges, not exact values.
            Assert.InRange(oCurrentGpsPosition.altitude.Value, 215.4, 217.2)
            Assert.InRange(oCurrentGpsPosition.dopH.Value, 1.0, 1.2)
        Finally
            ' Stop runs in Finally so the interpreter is closed even when an assertion fails, and
            ' the check after it can see the flag cleared.
            Find(Of Windows.Forms.Button)(gps, "StopButton").PerformClick()
        End Try
        Assert.False(m_isGpsInterpreteurOpen)
    End Sub

    <Fact>
    Public Sub TheDeviceTestScreenReadsTheDeviceItIsGiven()
        ' The screen gets the device directly, with no search and no GPS_NMEA_FILE.
        Dim screen As New DeviceTestOutils(New GeoFramework.Gps.IO.NmeaFileDevice(NmeaFile))
        Try
            ' The label shows "..." until the first altitude arrives.
            WaitFor(Function() Find(Of Windows.Forms.Label)(screen, "Altitude").Text <> "...")
            Assert.StartsWith("215", Find(Of Windows.Forms.Label)(screen, "Altitude").Text)
        Finally
            ' The interpreter is stopped first, and pending messages are pumped before the form
            ' closes.
            screen.NmeaInterpreter1.Stop()
            Windows.Forms.Application.DoEvents()
            screen.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TheCompassShowsTheBearingRead()
        Dim gps As frmParamGPS = StartGps()
        Try
            Dim compass As frmUtilitycompass = DefaultForm(Of frmUtilitycompass)()
            ' Both the bearing and the satellite list must be filled, since either one alone would
            ' let the assertions below run on partial data.
            WaitFor(Function() compass.Compass1.Value.DecimalDegrees > 0 AndAlso compass.SatelliteViewer1.Satellites.Count > 0)
            Assert.InRange(compass.Compass1.Value.DecimalDegrees, 45.0, 65.0)
            Assert.Equal(8, compass.SatelliteViewer1.Satellites.Count)
        Finally
            Find(Of Windows.Forms.Button)(gps, "StopButton").PerformClick()
        End Try
    End Sub

End Class
