Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeviceTestOutils
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.NmeaInterpreter1 = New GeoFramework.Gps.Nmea.NmeaInterpreter()
        Me.LocalTime = New System.Windows.Forms.Label()
        Me.LocalTimeLabel = New System.Windows.Forms.Label()
        Me.SatelliteTime = New System.Windows.Forms.Label()
        Me.SatelliteTimeLabel = New System.Windows.Forms.Label()
        Me.Direction = New System.Windows.Forms.Label()
        Me.DirectionLabel = New System.Windows.Forms.Label()
        Me.FixQuality = New System.Windows.Forms.Label()
        Me.FixQualityLabel = New System.Windows.Forms.Label()
        Me.FixMode = New System.Windows.Forms.Label()
        Me.Bearing = New System.Windows.Forms.Label()
        Me.BearingLabel = New System.Windows.Forms.Label()
        Me.FixStatus = New System.Windows.Forms.Label()
        Me.Speed = New System.Windows.Forms.Label()
        Me.Altitude = New System.Windows.Forms.Label()
        Me.Longitude = New System.Windows.Forms.Label()
        Me.Latitude = New System.Windows.Forms.Label()
        Me.FixModeLabel = New System.Windows.Forms.Label()
        Me.FixStatusLabel = New System.Windows.Forms.Label()
        Me.SpeedLabel = New System.Windows.Forms.Label()
        Me.AltitudeLabel = New System.Windows.Forms.Label()
        Me.LongitudeLabel = New System.Windows.Forms.Label()
        Me.LatitudeLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LocalTime
        '
        Me.LocalTime.Location = New System.Drawing.Point(104, 219)
        Me.LocalTime.Name = "LocalTime"
        Me.LocalTime.Size = New System.Drawing.Size(134, 20)
        Me.LocalTime.Text = "..."
        '
        'LocalTimeLabel
        '
        Me.LocalTimeLabel.Location = New System.Drawing.Point(13, 219)
        Me.LocalTimeLabel.Name = "LocalTimeLabel"
        Me.LocalTimeLabel.Size = New System.Drawing.Size(85, 20)
        Me.LocalTimeLabel.Text = "Local Time:"
        '
        'SatelliteTime
        '
        Me.SatelliteTime.Location = New System.Drawing.Point(104, 198)
        Me.SatelliteTime.Name = "SatelliteTime"
        Me.SatelliteTime.Size = New System.Drawing.Size(134, 20)
        Me.SatelliteTime.Text = "..."
        '
        'SatelliteTimeLabel
        '
        Me.SatelliteTimeLabel.Location = New System.Drawing.Point(13, 198)
        Me.SatelliteTimeLabel.Name = "SatelliteTimeLabel"
        Me.SatelliteTimeLabel.Size = New System.Drawing.Size(85, 20)
        Me.SatelliteTimeLabel.Text = "Satellite Time:"
        '
        'Direction
        '
        Me.Direction.Location = New System.Drawing.Point(104, 118)
        Me.Direction.Name = "Direction"
        Me.Direction.Size = New System.Drawing.Size(134, 20)
        Me.Direction.Text = "..."
        '
        'DirectionLabel
        '
        Me.DirectionLabel.Location = New System.Drawing.Point(13, 119)
        Me.DirectionLabel.Name = "DirectionLabel"
        Me.DirectionLabel.Size = New System.Drawing.Size(85, 20)
        Me.DirectionLabel.Text = "Direction:"
        '
        'FixQuality
        '
        Me.FixQuality.Location = New System.Drawing.Point(104, 178)
        Me.FixQuality.Name = "FixQuality"
        Me.FixQuality.Size = New System.Drawing.Size(134, 20)
        Me.FixQuality.Text = "..."
        '
        'FixQualityLabel
        '
        Me.FixQualityLabel.Location = New System.Drawing.Point(13, 178)
        Me.FixQualityLabel.Name = "FixQualityLabel"
        Me.FixQualityLabel.Size = New System.Drawing.Size(85, 20)
        Me.FixQualityLabel.Text = "Fix Quality:"
        '
        'FixMode
        '
        Me.FixMode.Location = New System.Drawing.Point(104, 158)
        Me.FixMode.Name = "FixMode"
        Me.FixMode.Size = New System.Drawing.Size(134, 20)
        Me.FixMode.Text = "..."
        '
        'Bearing
        '
        Me.Bearing.Location = New System.Drawing.Point(104, 98)
        Me.Bearing.Name = "Bearing"
        Me.Bearing.Size = New System.Drawing.Size(134, 20)
        Me.Bearing.Text = "..."
        '
        'BearingLabel
        '
        Me.BearingLabel.Location = New System.Drawing.Point(13, 99)
        Me.BearingLabel.Name = "BearingLabel"
        Me.BearingLabel.Size = New System.Drawing.Size(85, 20)
        Me.BearingLabel.Text = "Bearing:"
        '
        'FixStatus
        '
        Me.FixStatus.Location = New System.Drawing.Point(104, 138)
        Me.FixStatus.Name = "FixStatus"
        Me.FixStatus.Size = New System.Drawing.Size(134, 20)
        Me.FixStatus.Text = "..."
        '
        'Speed
        '
        Me.Speed.Location = New System.Drawing.Point(104, 78)
        Me.Speed.Name = "Speed"
        Me.Speed.Size = New System.Drawing.Size(134, 20)
        Me.Speed.Text = "..."
        '
        'Altitude
        '
        Me.Altitude.Location = New System.Drawing.Point(104, 59)
        Me.Altitude.Name = "Altitude"
        Me.Altitude.Size = New System.Drawing.Size(134, 20)
        Me.Altitude.Text = "..."
        '
        'Longitude
        '
        Me.Longitude.Location = New System.Drawing.Point(104, 39)
        Me.Longitude.Name = "Longitude"
        Me.Longitude.Size = New System.Drawing.Size(134, 20)
        Me.Longitude.Text = "..."
        '
        'Latitude
        '
        Me.Latitude.Location = New System.Drawing.Point(104, 19)
        Me.Latitude.Name = "Latitude"
        Me.Latitude.Size = New System.Drawing.Size(134, 20)
        Me.Latitude.Text = "..."
        '
        'FixModeLabel
        '
        Me.FixModeLabel.Location = New System.Drawing.Point(13, 159)
        Me.FixModeLabel.Name = "FixModeLabel"
        Me.FixModeLabel.Size = New System.Drawing.Size(85, 20)
        Me.FixModeLabel.Text = "Fix Mode:"
        '
        'FixStatusLabel
        '
        Me.FixStatusLabel.Location = New System.Drawing.Point(13, 139)
        Me.FixStatusLabel.Name = "FixStatusLabel"
        Me.FixStatusLabel.Size = New System.Drawing.Size(85, 20)
        Me.FixStatusLabel.Text = "Fix Status:"
        '
        'SpeedLabel
        '
        Me.SpeedLabel.Location = New System.Drawing.Point(13, 79)
        Me.SpeedLabel.Name = "SpeedLabel"
        Me.SpeedLabel.Size = New System.Drawing.Size(85, 20)
        Me.SpeedLabel.Text = "Speed:"
        '
        'AltitudeLabel
        '
        Me.AltitudeLabel.Location = New System.Drawing.Point(13, 59)
        Me.AltitudeLabel.Name = "AltitudeLabel"
        Me.AltitudeLabel.Size = New System.Drawing.Size(85, 20)
        Me.AltitudeLabel.Text = "Altitude:"
        '
        'LongitudeLabel
        '
        Me.LongitudeLabel.Location = New System.Drawing.Point(13, 39)
        Me.LongitudeLabel.Name = "LongitudeLabel"
        Me.LongitudeLabel.Size = New System.Drawing.Size(85, 20)
        Me.LongitudeLabel.Text = "Longitude:"
        '
        'LatitudeLabel
        '
        Me.LatitudeLabel.Location = New System.Drawing.Point(13, 19)
        Me.LatitudeLabel.Name = "LatitudeLabel"
        Me.LatitudeLabel.Size = New System.Drawing.Size(85, 20)
        Me.LatitudeLabel.Text = "Latitude:"
        '
        'DeviceTestOutils
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.LocalTime)
        Me.Controls.Add(Me.LocalTimeLabel)
        Me.Controls.Add(Me.SatelliteTime)
        Me.Controls.Add(Me.SatelliteTimeLabel)
        Me.Controls.Add(Me.Direction)
        Me.Controls.Add(Me.DirectionLabel)
        Me.Controls.Add(Me.FixQuality)
        Me.Controls.Add(Me.FixQualityLabel)
        Me.Controls.Add(Me.FixMode)
        Me.Controls.Add(Me.Bearing)
        Me.Controls.Add(Me.BearingLabel)
        Me.Controls.Add(Me.FixStatus)
        Me.Controls.Add(Me.Speed)
        Me.Controls.Add(Me.Altitude)
        Me.Controls.Add(Me.Longitude)
        Me.Controls.Add(Me.Latitude)
        Me.Controls.Add(Me.FixModeLabel)
        Me.Controls.Add(Me.FixStatusLabel)
        Me.Controls.Add(Me.SpeedLabel)
        Me.Controls.Add(Me.AltitudeLabel)
        Me.Controls.Add(Me.LongitudeLabel)
        Me.Controls.Add(Me.LatitudeLabel)
        Me.Name = "DeviceTestOutils"
        Me.Text = "DeviceTestOutils"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NmeaInterpreter1 As GeoFramework.Gps.Nmea.NmeaInterpreter
    Private WithEvents LocalTime As System.Windows.Forms.Label
    Private WithEvents LocalTimeLabel As System.Windows.Forms.Label
    Private WithEvents SatelliteTime As System.Windows.Forms.Label
    Private WithEvents SatelliteTimeLabel As System.Windows.Forms.Label
    Private WithEvents Direction As System.Windows.Forms.Label
    Private WithEvents DirectionLabel As System.Windows.Forms.Label
    Private WithEvents FixQuality As System.Windows.Forms.Label
    Private WithEvents FixQualityLabel As System.Windows.Forms.Label
    Private WithEvents FixMode As System.Windows.Forms.Label
    Private WithEvents Bearing As System.Windows.Forms.Label
    Private WithEvents BearingLabel As System.Windows.Forms.Label
    Private WithEvents FixStatus As System.Windows.Forms.Label
    Private WithEvents Speed As System.Windows.Forms.Label
    Private WithEvents Altitude As System.Windows.Forms.Label
    Private WithEvents Longitude As System.Windows.Forms.Label
    Private WithEvents Latitude As System.Windows.Forms.Label
    Private WithEvents FixModeLabel As System.Windows.Forms.Label
    Private WithEvents FixStatusLabel As System.Windows.Forms.Label
    Private WithEvents SpeedLabel As System.Windows.Forms.Label
    Private WithEvents AltitudeLabel As System.Windows.Forms.Label
    Private WithEvents LongitudeLabel As System.Windows.Forms.Label
    Private WithEvents LatitudeLabel As System.Windows.Forms.Label

End Class
End Namespace
