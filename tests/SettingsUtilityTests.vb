''' <summary>
''' J8 observers and projects, J10 track, J13 chronometer and J15 exit: what the settings and
''' utilities screens keep, and the files written at exit and read back at the next start.
''' </summary>
Public Class SettingsUtilityTests

    ''' <summary>
    ''' Reads the Linux /proc command line of a process. An IOException (for example, when the
    ''' process has already gone) yields an empty string, so the search loop skips that process.
    ''' </summary>
    Private Shared Function CommandLine(ByVal p As Process) As String
        Try
            Return File.ReadAllText("/proc/" & p.Id & "/cmdline")
        Catch ex As IOException
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Builds one trkpt fragment with a leading line feed, as lb_Track holds it. Only the latitude
    ''' and time vary, and the tests tell points apart by latitude.
    ''' </summary>
    Private Shared Function TrackPoint(ByVal lat As String, ByVal time As String) As String
        Return vbLf & "<trkpt lat=""" & lat & """  lon=""5.7321"" > <ele>215.5</ele> <time>" & time & "</time> </trkpt>"
    End Function

    <Fact>
    Public Sub TheChosenObserverAndProjectAreWrittenAtExitAndReadBackAtStart()
        Dim folder As String = NewDataFolder()
        ' The files are semicolon-separated with a header row. Index 1 below picks each file's
        ' second data row, with id 2 and id 11.
        File.WriteAllText(folder & "obs.txt", "id;Nom" & vbCrLf & "1;Alice Martin" & vbCrLf & "2;Bruno Petit" & vbCrLf)
        File.WriteAllText(folder & "proj.txt", "id;Nom" & vbCrLf & "10;Mares 2026" & vbCrLf & "11;Loutre Isère" & vbCrLf)
        Dim obs As frmParamObservateur = DefaultForm(Of frmParamObservateur)()
        ' What the two load buttons do with the chosen files.
        Fonctions.CreateDataTable(folder & "obs.txt", obs.dtObs)
        Fonctions.LoadFile(folder & "obs.txt", obs.CmbObs1)
        Fonctions.CreateDataTable(folder & "proj.txt", obs.dtProj)
        Fonctions.LoadFile(folder & "proj.txt", obs.CmbProj)
        obs.CmbObs1.SelectedIndex = 1
        obs.CmbProj.SelectedIndex = 1
        ' A fresh image list is set before the exit backup runs.
        oCurrentListImg = New Pocket_eRreleve.ClsListImageProperties()

        ' BackUpFinal writes the choices. The combos are then emptied, so anything they show after
        ' LoadMainForm can only come from the files read at start.
        DefaultForm(Of FormMain)().BackUpFinal()
        obs.CmbObs1.Items.Clear()
        obs.CmbProj.Items.Clear()
        LoadMainForm()

        Assert.Equal("Bruno Petit", obs.CmbObs1.Text)
        ' The expected value is cast to Integer? so both sides compare as nullable.
        Assert.Equal(CType(2, Integer?), obs.intIdObs1)
        ' The projects come back in file order.
        Assert.Equal({"Mares 2026", "Loutre Isère"}, obs.CmbProj.Items.Cast(Of String)())
        Assert.Equal("Loutre Isère", obs.CmbProj.Text)
        Assert.Equal(CType(11, Integer?), obs.intIdProj)
    End Sub

    <Fact>
    Public Sub ObserversStayOutOfTheProjectList()
        Dim folder As String = NewDataFolder()
        ' Only an observers file is written. The project combo is emptied first, so it must stay
        ' empty after start.
        File.WriteAllText(folder & "ListeObservateurs.txt", "id;Nom" & vbCrLf & "1;Alice Martin" & vbCrLf)
        Dim obs As frmParamObservateur = DefaultForm(Of frmParamObservateur)()
        obs.CmbProj.Items.Clear()
        LoadMainForm()
        Assert.Equal({"Alice Martin"}, obs.CmbObs1.Items.Cast(Of String)())
        Assert.Empty(obs.CmbProj.Items)
    End Sub

    <Fact>
    Public Sub ExitWritesTheDaysTrackAndObservations()
        Dim folder As String = NewDataFolder()
        ' This stamp names the files BackUpFinal writes, and the assertions build the same names.
        ' A run that crosses midnight would look for the wrong day.
        Dim day As String = Now.ToString("yyMMdd")
        Dim loutre As New ClsListObservations
        loutre.AddOneObjectStation(NewStation("WPT1"))
        oProtocolsCurrentListObs.Add("Loutre", loutre)
        oCurrentListImg = New Pocket_eRreleve.ClsListImageProperties()
        DefaultForm(Of frmUtilityTracks)().lb_Track.Text = TrackPoint("45.2104", "2026-12-15T10:00:00Z")
        Dim main As FormMain = DefaultForm(Of FormMain)()
        ' The observations type is set to "current" before the exit backup.
        main.obervationsType = "current"

        main.BackUpFinal()

        Assert.Contains("45.2104", File.ReadAllText(folder & "TrackGPS_" & day & ".gpx"))
        ' The summary's first line pairs the protocol with its observations file, separated by a
        ' semicolon.
        Assert.Equal("Loutre;RecupObs_Loutre_" & day & ".nsml", File.ReadAllLines(folder & "SummaryObs_" & day & ".txt")(0))
        Assert.Contains("WPT1", File.ReadAllText(folder & "RecupObs_Loutre_" & day & ".nsml"))
    End Sub

    <Fact>
    Public Sub SaveAsPutsTheDaysEarlierTrackBeforeTheCurrentOne()
        Dim folder As String = NewDataFolder()
        ' The earlier point is saved as the day's gpx file, and the later one sits in lb_Track.
        ' The saved file must hold 45.1 before 45.2.
        Fonctions.SaveString(folder & "TrackGPS_" & Now.ToString("yyMMdd") & ".gpx", Fonctions.TrackStringToGPX(TrackPoint("45.1", "2026-12-15T08:00:00Z")))
        DefaultForm(Of frmUtilityTracks)().lb_Track.Text = TrackPoint("45.2", "2026-12-15T10:00:00Z")

        Fonctions.SaveTrack(folder & "choisi.gpx", folder, False)

        Dim gpx As New Xml.XmlDocument
        gpx.Load(folder & "choisi.gpx")
        Dim points As Xml.XmlNodeList = gpx.SelectNodes("/gpx/trk/trkseg/trkpt")
        Assert.Equal({"45.1", "45.2"}, points.Cast(Of Xml.XmlNode)().Select(Function(p) p.Attributes("lat").Value))
    End Sub

    <Fact>
    Public Sub RecordingStartsAndStopsWithoutTheDevicePowerRegistry()
        Dim tracks As frmUtilityTracks = DefaultForm(Of frmUtilityTracks)()
        Dim gps As frmParamGPS = DefaultForm(Of frmParamGPS)()
        ' blGpsON is turned on for the test and off again in Finally, so later tests start with it
        ' off.
        gps.blGpsON = True
        Try
            ' Each tap on the same control toggles recording, which the status text shows as
            ' "true" or "false".
            Tap(tracks.BtnStopSaveTrack)
            Assert.Equal("true", tracks.Txt_TrackStatus.Text)
            Tap(tracks.BtnStopSaveTrack)
            Assert.Equal("false", tracks.Txt_TrackStatus.Text)
        Finally
            gps.blGpsON = False
        End Try
    End Sub

    <Fact>
    Public Sub WhileRecordingTheBatteryBoxKeepsTheDeviceAwake()
        Dim tracks As frmUtilityTracks = DefaultForm(Of frmUtilityTracks)()
        Dim gps As frmParamGPS = DefaultForm(Of frmParamGPS)()
        ' The power timeouts key is created under LocalMachine so the battery box has a key to
        ' write to. It is deleted in Finally.
        Dim timeouts As String = "System\CurrentControlSet\Control\Power\Timeouts"
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey(timeouts).Close()
        gps.blGpsON = True
        Try
            Tap(tracks.BtnStopSaveTrack)
            Tap(tracks.chbBatteryIddle)
            ' While recording with the box ticked, the battery suspend timeout is 0. After
            ' stopping it is back to 120.
            Assert.Equal(0, Microsoft.Win32.Registry.LocalMachine.OpenSubKey(timeouts).GetValue("BattSuspendTimeout"))
            Tap(tracks.BtnStopSaveTrack)
            Assert.Equal(120, Microsoft.Win32.Registry.LocalMachine.OpenSubKey(timeouts).GetValue("BattSuspendTimeout"))
        Finally
            gps.blGpsON = False
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(timeouts)
        End Try
    End Sub

    <Fact>
    Public Sub TheChronometerRunsFromStartToStopAndOnlyThenTheExitAsks()
        Dim chrono As frmUtilityChronometer = DefaultForm(Of frmUtilityChronometer)()
        chrono.Show()
        Try
            ' The form's timer and FormMain's chronoFonctionnel flag are checked together at each
            ' of the three steps.
            Assert.False(chrono.Timer.Enabled)
            Assert.False(DefaultForm(Of FormMain)().chronoFonctionnel)
            Tap(chrono.PctStart)
            Assert.True(chrono.Timer.Enabled)
            Assert.True(DefaultForm(Of FormMain)().chronoFonctionnel)
            Tap(chrono.PctStop)
            Assert.False(chrono.Timer.Enabled)
            Assert.False(DefaultForm(Of FormMain)().chronoFonctionnel)
        Finally
            chrono.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub ChronometerTimesAreAppendedUnderOneHeader()
        Dim folder As String = NewDataFolder()
        ' The language is set to "fr", which gives the French header asserted below.
        DefaultForm(Of FormMain)().strLangue = "fr"
        Assert.Equal("ok", ClsFunctions.saveChronometer("15/12/2026;10:00:00;00:01:30;Mare 3"))
        Assert.Equal("ok", ClsFunctions.saveChronometer("15/12/2026;10:05:00;00:00:45;"))
        ' The header appears once, and both times follow in save order. An empty comment keeps its
        ' trailing semicolon.
        Assert.Equal({"Date;heure debut;temps ecoulé;commentaire", "15/12/2026;10:00:00;00:01:30;Mare 3", "15/12/2026;10:05:00;00:00:45;"}, File.ReadAllLines(folder & "chronometer.txt"))
    End Sub

    <Fact>
    Public Sub TheMapProgramInstalledAsTheReadmeSaysIsStartedFromUtilities()
        ' The map program is compiled with mcs from a C# source shipped with the tests.
        ' WaitForExit makes sure the exe exists before the tap.
        Const map As String = "/Program Files/OpenMobileMaps/OpenMobileMaps.exe"
        Directory.CreateDirectory(Path.GetDirectoryName(map))
        Dim source As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OpenMobileMaps.cs")
        Process.Start("mcs", String.Format("-target:winexe -r:System.Windows.Forms -r:System.Drawing ""-out:{0}"" ""{1}""", map, source)).WaitForExit()
        ' The process ids are recorded before the tap, so only processes started after it are
        ' counted.
        Dim before As Integer() = Process.GetProcesses().Select(Function(p) p.Id).ToArray()

        ' The tap runs through Dialogs, so any message box fails the test here instead of
        ' blocking.
        Assert.Empty(Dialogs(Sub() Tap(DefaultForm(Of frmUtilityChoix)().PctCarte)))

        ' The child shows its own command line once it has left the fork.
        Dim started As Process() = {}
        ' The loop polls every 100 ms for up to 10 seconds.
        Dim limit As DateTime = Now.AddSeconds(10)
        While started.Length = 0 AndAlso Now < limit
            Threading.Thread.Sleep(100)
            started = Process.GetProcesses().Where(Function(p) Not before.Contains(p.Id) AndAlso CommandLine(p).Contains("OpenMobileMaps.exe")).ToArray()
        End While
        ' Exactly one new process must match. It is killed so it does not outlive the test.
        Assert.Single(started)
        started(0).Kill()
    End Sub

End Class
