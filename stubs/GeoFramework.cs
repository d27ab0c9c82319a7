// Stand-in for the GeoFramework GPS library (GPS.NET): the value types, event arguments,
// device detection, NMEA devices and the NMEA interpreter that frmParamGPS and DeviceTestOutils call.
// Written from the callers only. A device is a serial port or an NMEA text file (environment
// variable GPS_NMEA_FILE) replayed line by line in place of a real receiver.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.IO.Ports;
using System.Threading;
using GeoFramework.Gps;
using GeoFramework.Gps.IO;

namespace GeoFramework
{
    /// <summary>A distance, always kept in metres.</summary>
    public struct Distance
    {
        public Distance(double meters) { Value = meters; }
        public double Value { get; }
        public Distance ToMeters() { return this; }
        /// <summary>
        /// Returns the same metre value whatever the current culture's unit system, whereas
        /// GeoFramework converts the distance to the local culture's units, such as feet in a
        /// non-metric culture.
        /// </summary>
        public Distance ToLocalUnitType() { return this; }
        public override string ToString() { return Value.ToString("0.0", CultureInfo.CurrentCulture) + " m"; }
    }

    /// <summary>A speed, kept in kilometres per hour.</summary>
    public struct Speed
    {
        public Speed(double kilometersPerHour) { Value = kilometersPerHour; }
        public double Value { get; }
        public static Speed FromKnots(double knots) { return new Speed(knots * 1.852); }
        /// <summary>
        /// Returns the same kilometres-per-hour value whatever the current culture's unit system,
        /// whereas GeoFramework converts the speed to the local culture's units, such as miles per
        /// hour in a non-metric culture.
        /// </summary>
        public Speed ToLocalUnitType() { return this; }
        public override string ToString() { return Value.ToString("0.0", CultureInfo.CurrentCulture) + " km/h"; }
    }

    public struct Latitude
    {
        public Latitude(double decimalDegrees) { DecimalDegrees = decimalDegrees; }
        public double DecimalDegrees { get; }
        public override string ToString() { return Angles.Dms(DecimalDegrees, 'N', 'S'); }
    }

    public struct Longitude
    {
        public Longitude(double decimalDegrees) { DecimalDegrees = decimalDegrees; }
        public double DecimalDegrees { get; }
        public override string ToString() { return Angles.Dms(DecimalDegrees, 'E', 'W'); }
    }

    public struct Position
    {
        public Position(Latitude latitude, Longitude longitude) { Latitude = latitude; Longitude = longitude; }
        public Latitude Latitude { get; }
        public Longitude Longitude { get; }
        public override string ToString() { return Latitude + ", " + Longitude; }
    }

    /// <summary>A bearing in degrees clockwise from north.</summary>
    public struct Azimuth
    {
        static readonly string[] Points = { "N", "NNE", "NE", "ENE", "E", "ESE", "SE", "SSE",
                                            "S", "SSW", "SW", "WSW", "W", "WNW", "NW", "NNW" };
        public Azimuth(double decimalDegrees) { DecimalDegrees = decimalDegrees; }
        public double DecimalDegrees { get; }

        /// <summary>The nearest of the 16 compass points, e.g. "NE".</summary>
        public string CompassPoint
        {
            get
            {
                if (double.IsNaN(DecimalDegrees)) return "NaN";
                double d = ((DecimalDegrees % 360) + 360) % 360;
                return Points[(int)Math.Round(d / 22.5) % 16];
            }
        }

        public override string ToString()
        {
            if (double.IsNaN(DecimalDegrees)) return "NaN";
            return DecimalDegrees.ToString("0.0", CultureInfo.CurrentCulture) + "°";
        }

        /// <summary>"c" (any case) gives the compass point; any other format the degrees.</summary>
        public string ToString(string format)
        {
            return string.Equals(format, "c", StringComparison.OrdinalIgnoreCase) ? CompassPoint : ToString();
        }
    }

    static class Angles
    {
        /// <summary>Degrees, minutes, seconds and hemisphere; "NaN" when unknown.</summary>
        internal static string Dms(double value, char positive, char negative)
        {
            if (double.IsNaN(value)) return "NaN";
            double a = Math.Abs(value);
            int deg = (int)a;
            double minutes = (a - deg) * 60;
            int min = (int)minutes;
            double sec = (minutes - min) * 60;
            if (Math.Round(sec, 2) >= 60) { sec = 0; min++; }
            if (min >= 60) { min = 0; deg++; }
            return string.Format(CultureInfo.CurrentCulture, "{0}°{1:00}'{2:00.00}\"{3}",
                                 deg, min, sec, value < 0 ? negative : positive);
        }
    }

    public class DistanceEventArgs : EventArgs
    {
        public DistanceEventArgs(Distance distance) { Distance = distance; }
        public Distance Distance { get; }
    }

    public class SpeedEventArgs : EventArgs
    {
        public SpeedEventArgs(Speed speed) { Speed = speed; }
        public Speed Speed { get; }
    }

    public class PositionEventArgs : EventArgs
    {
        public PositionEventArgs(Position position) { Position = position; }
        public Position Position { get; }
    }

    public class DateTimeEventArgs : EventArgs
    {
        public DateTimeEventArgs(DateTime dateTime) { DateTime = dateTime; }
        public DateTime DateTime { get; }
    }

    public class AzimuthEventArgs : EventArgs
    {
        public AzimuthEventArgs(Azimuth azimuth) { Azimuth = azimuth; }
        public Azimuth Azimuth { get; }
    }
}

namespace GeoFramework.Gps
{
    /// <summary>Fix type from GSA: none, 2D or 3D.</summary>
    public enum FixMode { Unknown, NoFix, TwoDimensional, ThreeDimensional }

    /// <summary>Fix quality from GGA (field 6).</summary>
    public enum FixQuality
    {
        NoFix = 0, GpsFix = 1, DifferentialGpsFix = 2, PulsePerSecond = 3, FixedRealTimeKinematic = 4,
        FloatRealTimeKinematic = 5, Estimated = 6, ManualInput = 7, Simulated = 8, Unknown = 99
    }

    public struct DilutionOfPrecision
    {
        /// <summary>The value used when the receiver gives none (no fix): above the app's 49 limit.</summary>
        public static readonly DilutionOfPrecision Maximum = new DilutionOfPrecision(50);
        public DilutionOfPrecision(double value) { Value = value; }
        public double Value { get; }
        public override string ToString() { return Value.ToString("0.0", CultureInfo.CurrentCulture); }
    }

    /// <summary>One satellite as read from GSV.</summary>
    public class Satellite
    {
        public Satellite(int prn, double elevation, double azimuth, int snr)
        {
            PseudorandomNumber = prn; Elevation = elevation; Azimuth = new Azimuth(azimuth); SignalToNoiseRatio = snr;
        }
        public int PseudorandomNumber { get; }
        /// <summary>Degrees above the horizon (NaN when not given).</summary>
        public double Elevation { get; }
        public Azimuth Azimuth { get; }
        /// <summary>dB-Hz, 0 when not tracked.</summary>
        public int SignalToNoiseRatio { get; }
        public override string ToString()
        {
            return string.Format(CultureInfo.InvariantCulture, "PRN {0} el {1} az {2} snr {3}",
                                 PseudorandomNumber, Elevation, Azimuth.DecimalDegrees, SignalToNoiseRatio);
        }
    }

    public class FixModeEventArgs : EventArgs
    {
        public FixModeEventArgs(FixMode fixMode) { FixMode = fixMode; }
        public FixMode FixMode { get; }
    }

    public class FixQualityEventArgs : EventArgs
    {
        public FixQualityEventArgs(FixQuality fixQuality) { FixQuality = fixQuality; }
        public FixQuality FixQuality { get; }
    }

    public class DilutionOfPrecisionEventArgs : EventArgs
    {
        public DilutionOfPrecisionEventArgs(DilutionOfPrecision dop) { DilutionOfPrecision = dop; }
        public DilutionOfPrecision DilutionOfPrecision { get; }
    }

    public class SatelliteListEventArgs : EventArgs
    {
        public SatelliteListEventArgs(List<Satellite> satellites) { Satellites = satellites; }
        /// <summary>Always a List(Of Satellite), as the caller casts it to one.</summary>
        public IList<Satellite> Satellites { get; }
    }
}

namespace GeoFramework.Gps.IO
{
    /// <summary>A source of NMEA lines: a serial port or a replayed NMEA file.</summary>
    public abstract class Device
    {
        protected Device(string name) { Name = name; }
        public string Name { get; }
        public abstract bool IsOpen { get; }
        public event EventHandler Connecting;
        public event EventHandler Connected;

        public abstract void Open();
        public abstract void Close();
        /// <summary>The next line, or null when none came within the timeout. Throws once closed.</summary>
        public abstract string ReadLine(int timeoutMs);

        internal void RaiseConnecting() { Connecting?.Invoke(this, EventArgs.Empty); }
        internal void RaiseConnected() { Connected?.Invoke(this, EventArgs.Empty); }
        public override string ToString() { return Name; }
    }

    /// <summary>A GPS receiver on a serial port.</summary>
    public class SerialDevice : Device
    {
        readonly int baudRate;
        SerialPort port;
        public SerialDevice(string portName, int baudRate) : base(portName) { this.baudRate = baudRate; }
        public string PortName { get { return Name; } }
        public int BaudRate { get { return baudRate; } }
        public override bool IsOpen { get { var p = port; return p != null && p.IsOpen; } }

        public override void Open()
        {
            if (IsOpen) return;
            var p = new SerialPort(Name, baudRate) { NewLine = "\n", ReadTimeout = 1000 };
            p.Open();
            port = p;
        }

        public override void Close()
        {
            var p = port;
            port = null;
            if (p != null) { try { p.Close(); } catch (IOException) { } p.Dispose(); }
        }

        public override string ReadLine(int timeoutMs)
        {
            var p = port;
            if (p == null || !p.IsOpen) throw new InvalidOperationException(Name + " is closed.");
            p.ReadTimeout = timeoutMs;
            try { return p.ReadLine().TrimEnd('\r'); }
            catch (TimeoutException) { return null; }
        }
    }

    /// <summary>An NMEA text file replayed as a receiver would send it: one line per interval, looping.</summary>
    public class NmeaFileDevice : Device
    {
        string[] lines;
        int next;
        DateTime due;
        volatile bool open;
        public NmeaFileDevice(string path) : this(path, 200) { }
        public NmeaFileDevice(string path, int intervalMs) : base(path) { Path = path; IntervalMs = intervalMs; }
        public string Path { get; }
        public int IntervalMs { get; }
        public override bool IsOpen { get { return open; } }

        public override void Open()
        {
            lines = File.ReadAllLines(Path);
            next = 0;
            due = DateTime.UtcNow;
            open = true;
        }

        public override void Close() { open = false; }

        public override string ReadLine(int timeoutMs)
        {
            if (!open) throw new InvalidOperationException(Path + " is closed.");
            if (lines.Length == 0) { Thread.Sleep(timeoutMs); return null; }
            int wait = (int)(due - DateTime.UtcNow).TotalMilliseconds;
            if (wait > timeoutMs) { Thread.Sleep(timeoutMs); return null; }
            if (wait > 0) Thread.Sleep(wait);
            if (!open) throw new InvalidOperationException(Path + " is closed.");
            due = due.AddMilliseconds(IntervalMs);
            if (due < DateTime.UtcNow) due = DateTime.UtcNow;
            string line = lines[next];
            next = (next + 1) % lines.Length;
            return line;
        }
    }

    public class DeviceEventArgs : EventArgs
    {
        public DeviceEventArgs(Device device) { Device = device; }
        public Device Device { get; }
    }

    public class DeviceDetectionExceptionEventArgs : EventArgs
    {
        public DeviceDetectionExceptionEventArgs(Device device, Exception exception) { Device = device; Exception = exception; }
        public Device Device { get; }
        public Exception Exception { get; }
    }

    /// <summary>Finds GPS receivers on a background thread: the NMEA file named by
    /// GPS_NMEA_FILE, then every serial port that sends an NMEA "$G..." line in time.</summary>
    public static class Devices
    {
        public const string NmeaFileVariable = "GPS_NMEA_FILE";
        static readonly int[] BaudRates = { 4800, 9600 };
        const int ProbeTimeoutMs = 1500;
        static int detecting;

        public static event EventHandler DeviceDetectionStarted;
        public static event EventHandler<DeviceEventArgs> DeviceDetectionAttempted;
        public static event EventHandler<DeviceDetectionExceptionEventArgs> DeviceDetectionAttemptFailed;
        public static event EventHandler<DeviceEventArgs> DeviceDetected;
        public static event EventHandler DeviceDetectionCompleted;

        public static bool IsDetectionInProgress { get { return detecting != 0; } }

        /// <summary>Starts a search and returns at once; a call during a search does nothing.</summary>
        public static void BeginDetection()
        {
            if (Interlocked.Exchange(ref detecting, 1) != 0) return;
            new Thread(Detect) { IsBackground = true, Name = "GPS detection" }.Start();
        }

        static void Detect()
        {
            try
            {
                DeviceDetectionStarted?.Invoke(null, EventArgs.Empty);
                string file = Environment.GetEnvironmentVariable(NmeaFileVariable);
                if (!string.IsNullOrEmpty(file))
                {
                    var device = new NmeaFileDevice(file);
                    DeviceDetectionAttempted?.Invoke(null, new DeviceEventArgs(device));
                    if (File.Exists(file)) DeviceDetected?.Invoke(null, new DeviceEventArgs(device));
                    else Failed(device, new FileNotFoundException("NMEA file not found", file));
                }
                string[] names;
                try { names = SerialPort.GetPortNames(); } catch (Exception ex) { names = new string[0]; Failed(null, ex); }
                // Ports are probed side by side, so a machine with many ports still answers quickly.
                var threads = new List<Thread>();
                foreach (string name in names)
                {
                    string portName = name;
                    var t = new Thread(() => Probe(portName)) { IsBackground = true };
                    threads.Add(t);
                    t.Start();
                }
                foreach (var t in threads) t.Join();
            }
            finally
            {
                Interlocked.Exchange(ref detecting, 0);
                DeviceDetectionCompleted?.Invoke(null, EventArgs.Empty);
            }
        }

        static void Probe(string portName)
        {
            Exception last = null;
            foreach (int baud in BaudRates)
            {
                var device = new SerialDevice(portName, baud);
                DeviceDetectionAttempted?.Invoke(null, new DeviceEventArgs(device));
                try
                {
                    device.Open();
                    DateTime end = DateTime.UtcNow.AddMilliseconds(ProbeTimeoutMs);
                    while (DateTime.UtcNow < end)
                    {
                        string line = device.ReadLine(Math.Max(1, (int)(end - DateTime.UtcNow).TotalMilliseconds));
                        if (line != null && line.StartsWith("$G", StringComparison.Ordinal) && GeoFramework.Gps.Nmea.NmeaInterpreter.IsValid(line))
                        {
                            device.Close();
                            DeviceDetected?.Invoke(null, new DeviceEventArgs(device));
                            return;
                        }
                    }
                    last = new TimeoutException("No NMEA data on " + portName + " at " + baud + " baud.");
                }
                catch (Exception ex) { last = ex; }
                finally { device.Close(); }
            }
            Failed(new SerialDevice(portName, BaudRates[0]), last);
        }

        static void Failed(Device device, Exception ex)
        {
            DeviceDetectionAttemptFailed?.Invoke(null, new DeviceDetectionExceptionEventArgs(device, ex));
        }
    }
}

namespace GeoFramework.Gps.Nmea
{
    /// <summary>One NMEA sentence (type name only, for the caller's unwired handler).</summary>
    public class NmeaSentenceEventArgs : EventArgs
    {
        public NmeaSentenceEventArgs(string sentence) { Sentence = sentence; }
        public string Sentence { get; }
    }

    /// <summary>Reads NMEA sentences from a device on a background thread and raises an event for
    /// each value that changes. Events come on that thread, except Connecting and Connected, which
    /// are posted to the thread that called Start.</summary>
    public class NmeaInterpreter
    {
        const int PauseAfterMs = 5000;
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        public event EventHandler FixAcquired, FixLost, Paused, Resumed;
        public event EventHandler<PositionEventArgs> PositionChanged;
        public event EventHandler<DistanceEventArgs> AltitudeChanged;
        public event EventHandler<SpeedEventArgs> SpeedChanged;
        public event EventHandler<AzimuthEventArgs> BearingChanged;
        public event EventHandler<DateTimeEventArgs> UtcDateTimeChanged;
        public event EventHandler<FixModeEventArgs> FixModeChanged;
        public event EventHandler<FixQualityEventArgs> FixQualityChanged;
        public event EventHandler<DilutionOfPrecisionEventArgs> HorizontalDilutionOfPrecisionChanged, VerticalDilutionOfPrecisionChanged;
        public event EventHandler<SatelliteListEventArgs> SatellitesChanged;

        readonly object gate = new object();
        Device device;
        volatile Thread thread;
        volatile bool running;

        // Last values raised; NaN or Unknown means "not raised yet".
        double lat = double.NaN, lon = double.NaN, alt = double.NaN, speed = double.NaN, bearing = double.NaN;
        double hdop = double.NaN, vdop = double.NaN;
        DateTime utc;
        FixMode fixMode = FixMode.Unknown;
        FixQuality fixQuality = FixQuality.Unknown;
        bool hasFix;
        string satellitesKey = "";
        readonly Dictionary<string, List<Satellite>> gsvDone = new Dictionary<string, List<Satellite>>();
        readonly Dictionary<string, List<Satellite>> gsvPending = new Dictionary<string, List<Satellite>>();

        public Device Device { get { return device; } }
        public bool IsRunning { get { return running; } }

        /// <summary>Opens the device (throws if it cannot) and starts reading it.</summary>
        public void Start(Device device)
        {
            if (device == null) throw new ArgumentNullException(nameof(device));
            Stop();
            lock (gate)
            {
                ResetState();
                device.Open();
                this.device = device;
                running = true;
                var context = SynchronizationContext.Current;
                if (context != null)
                {
                    // Posted, so they run after Start has returned and the caller has attached its handlers.
                    context.Post(_ => device.RaiseConnecting(), null);
                    context.Post(_ => device.RaiseConnected(), null);
                }
                var t = new Thread(() => Run(device, context == null)) { IsBackground = true, Name = "NMEA " + device.Name };
                thread = t;
                t.Start();
            }
        }

        /// <summary>Stops reading and closes the device.</summary>
        public void Stop()
        {
            Thread t;
            lock (gate)
            {
                running = false;
                if (device != null) device.Close();
                t = thread;
                thread = null;
            }
            if (t != null && t != Thread.CurrentThread) t.Join(2000);
        }

        void ResetState()
        {
            lat = lon = alt = speed = bearing = hdop = vdop = double.NaN;
            utc = default(DateTime);
            fixMode = FixMode.Unknown;
            fixQuality = FixQuality.Unknown;
            hasFix = false;
            satellitesKey = "";
            gsvDone.Clear();
            gsvPending.Clear();
        }

        void Run(Device source, bool raiseConnection)
        {
            if (raiseConnection) { source.RaiseConnecting(); source.RaiseConnected(); }
            DateTime lastLine = DateTime.UtcNow;
            bool paused = false;
            while (running && thread == Thread.CurrentThread)
            {
                string line;
                try { line = source.ReadLine(1000); }
                catch (Exception) { if (!running || !source.IsOpen) break; Thread.Sleep(1000); continue; }
                if (!running || thread != Thread.CurrentThread) break;
                if (line == null)
                {
                    if (!paused && (DateTime.UtcNow - lastLine).TotalMilliseconds >= PauseAfterMs)
                    {
                        paused = true;
                        Paused?.Invoke(this, EventArgs.Empty);
                    }
                    continue;
                }
                lastLine = DateTime.UtcNow;
                if (paused) { paused = false; Resumed?.Invoke(this, EventArgs.Empty); }
                Parse(line);
            }
        }

        /// <summary>True for "$...*hh" with a matching checksum, or "$..." without one.</summary>
        public static bool IsValid(string sentence)
        {
            sentence = sentence.Trim();
            if (sentence.Length < 6 || sentence[0] != '$') return false;
            int star = sentence.IndexOf('*');
            if (star < 0) return true;
            int sum = 0;
            for (int i = 1; i < star; i++) sum ^= sentence[i];
            int given;
            return star + 3 == sentence.Length &&
                   int.TryParse(sentence.Substring(star + 1, 2), NumberStyles.HexNumber, Inv, out given) && given == sum;
        }

        /// <summary>Interprets one sentence; invalid ones and unknown types are ignored.</summary>
        public void Parse(string sentence)
        {
            if (sentence == null || !IsValid(sentence)) return;
            sentence = sentence.Trim();
            int star = sentence.IndexOf('*');
            string[] f = (star < 0 ? sentence.Substring(1) : sentence.Substring(1, star - 1)).Split(',');
            if (f[0].Length < 5) return;
            string talker = f[0].Substring(0, f[0].Length - 3);
            switch (f[0].Substring(f[0].Length - 3))
            {
                case "GGA": Gga(f); break;
                case "RMC": Rmc(f); break;
                case "GSA": Gsa(f); break;
                case "GSV": Gsv(talker, f); break;
                case "VTG": Vtg(f); break;
            }
        }

        static string Field(string[] f, int i) { return i < f.Length ? f[i].Trim() : ""; }

        static double Number(string[] f, int i)
        {
            double d;
            return double.TryParse(Field(f, i), NumberStyles.Float, Inv, out d) ? d : double.NaN;
        }

        /// <summary>NMEA "ddmm.mmmm" / "dddmm.mmmm" plus hemisphere, to signed decimal degrees.</summary>
        static double Coordinate(string[] f, int i, char negative)
        {
            double v = Number(f, i);
            if (double.IsNaN(v)) return double.NaN;
            double deg = Math.Floor(v / 100);
            double dd = deg + (v - deg * 100) / 60;
            return Field(f, i + 1) == negative.ToString() ? -dd : dd;
        }

        void Gga(string[] f)
        {
            int q;
            if (!int.TryParse(Field(f, 6), NumberStyles.Integer, Inv, out q)) return;
            var quality = Enum.IsDefined(typeof(FixQuality), q) ? (FixQuality)q : FixQuality.Unknown;
            if (quality != fixQuality) { fixQuality = quality; FixQualityChanged?.Invoke(this, new FixQualityEventArgs(quality)); }
            if (q == 0) { LoseFix(); return; }
            GainFix();
            SetPosition(Coordinate(f, 2, 'S'), Coordinate(f, 4, 'W'));
            double a = Number(f, 9);
            if (!double.IsNaN(a) && a != alt) { alt = a; AltitudeChanged?.Invoke(this, new DistanceEventArgs(new Distance(a))); }
            SetHdop(Number(f, 8));
        }

        void Rmc(string[] f)
        {
            DateTime t;
            if (DateTime.TryParseExact(Field(f, 9) + Field(f, 1).Split('.')[0], "ddMMyyHHmmss", Inv,
                                       DateTimeStyles.AdjustToUniversal | DateTimeStyles.AssumeUniversal, out t))
            {
                double frac = Number(f, 1);
                if (!double.IsNaN(frac)) t = t.AddMilliseconds(Math.Round((frac - Math.Floor(frac)) * 1000));
                t = DateTime.SpecifyKind(t, DateTimeKind.Utc);
                if (t != utc) { utc = t; UtcDateTimeChanged?.Invoke(this, new DateTimeEventArgs(t)); }
            }
            if (Field(f, 2) != "A") return;
            SetPosition(Coordinate(f, 3, 'S'), Coordinate(f, 5, 'W'));
            SetSpeed(Number(f, 7) * 1.852);
            SetBearing(Number(f, 8));
        }

        void Gsa(string[] f)
        {
            FixMode mode;
            switch (Field(f, 2))
            {
                case "1": mode = FixMode.NoFix; break;
                case "2": mode = FixMode.TwoDimensional; break;
                case "3": mode = FixMode.ThreeDimensional; break;
                default: return;
            }
            if (mode != fixMode) { fixMode = mode; FixModeChanged?.Invoke(this, new FixModeEventArgs(mode)); }
            if (mode == FixMode.NoFix) { SetHdop(double.NaN); SetVdop(double.NaN); return; }
            SetHdop(Number(f, 16));
            SetVdop(Number(f, 17));
        }

        void Gsv(string talker, string[] f)
        {
            int total, number;
            if (!int.TryParse(Field(f, 1), NumberStyles.Integer, Inv, out total) ||
                !int.TryParse(Field(f, 2), NumberStyles.Integer, Inv, out number)) return;
            List<Satellite> pending;
            if (number == 1 || !gsvPending.TryGetValue(talker, out pending)) gsvPending[talker] = pending = new List<Satellite>();
            for (int i = 4; i < f.Length; i += 4)
            {
                int prn;
                if (!int.TryParse(Field(f, i), NumberStyles.Integer, Inv, out prn)) continue;
                double snr = Number(f, i + 3);
                pending.Add(new Satellite(prn, Number(f, i + 1), Number(f, i + 2), double.IsNaN(snr) ? 0 : (int)snr));
            }
            if (number != total) return;
            gsvDone[talker] = pending;
            gsvPending.Remove(talker);
            var all = new List<Satellite>();
            foreach (var list in gsvDone.Values) all.AddRange(list);
            string key = string.Join(";", all.ConvertAll(s => s.ToString()).ToArray());
            if (key == satellitesKey) return;
            satellitesKey = key;
            SatellitesChanged?.Invoke(this, new SatelliteListEventArgs(all));
        }

        void Vtg(string[] f)
        {
            if (!hasFix) return;
            SetBearing(Number(f, 1));
            double kmh = Number(f, 7);
            SetSpeed(double.IsNaN(kmh) ? Number(f, 5) * 1.852 : kmh);
        }

        void GainFix()
        {
            if (hasFix) return;
            hasFix = true;
            FixAcquired?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Forgets the last fix values so that they are raised again once a fix returns.</summary>
        void LoseFix()
        {
            SetHdop(double.NaN);
            lat = lon = alt = speed = bearing = double.NaN;
            if (!hasFix) return;
            hasFix = false;
            FixLost?.Invoke(this, EventArgs.Empty);
        }

        void SetPosition(double newLat, double newLon)
        {
            if (double.IsNaN(newLat) || double.IsNaN(newLon) || (newLat == lat && newLon == lon)) return;
            lat = newLat; lon = newLon;
            PositionChanged?.Invoke(this, new PositionEventArgs(new Position(new Latitude(newLat), new Longitude(newLon))));
        }

        void SetSpeed(double kmh)
        {
            kmh = Math.Round(kmh, 2); // RMC (knots) and VTG (km/h) then agree
            if (double.IsNaN(kmh) || kmh == speed) return;
            speed = kmh;
            SpeedChanged?.Invoke(this, new SpeedEventArgs(new Speed(kmh)));
        }

        void SetBearing(double degrees)
        {
            if (double.IsNaN(degrees) || degrees == bearing) return;
            bearing = degrees;
            BearingChanged?.Invoke(this, new AzimuthEventArgs(new Azimuth(degrees)));
        }

        /// <summary>A missing HDOP (no fix) is raised as the maximum, 50.</summary>
        void SetHdop(double value)
        {
            if (double.IsNaN(value)) value = DilutionOfPrecision.Maximum.Value;
            if (value == hdop) return;
            hdop = value;
            HorizontalDilutionOfPrecisionChanged?.Invoke(this, new DilutionOfPrecisionEventArgs(new DilutionOfPrecision(value)));
        }

        void SetVdop(double value)
        {
            if (double.IsNaN(value)) value = DilutionOfPrecision.Maximum.Value;
            if (value == vdop) return;
            vdop = value;
            VerticalDilutionOfPrecisionChanged?.Invoke(this, new DilutionOfPrecisionEventArgs(new DilutionOfPrecision(value)));
        }
    }
}
