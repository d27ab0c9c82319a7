Option Explicit On

Namespace Pocket_eRreleve
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParamGPS
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParamGPS))
        Me.Timer1 = New System.Windows.Forms.Timer()
        Me.StatusBar2 = New System.Windows.Forms.Label()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.DevicesTab = New System.Windows.Forms.TabPage()
        Me.txt_currentprecisionH = New System.Windows.Forms.Label()
        Me.LabelTxtSignalQuality = New System.Windows.Forms.Label()
        Me.Preci = New System.Windows.Forms.Label()
        Me.preci_cadre = New System.Windows.Forms.Label()
        Me.LabelGpsSignalQuality = New System.Windows.Forms.Label()
        Me.labelGpsDevices = New System.Windows.Forms.Label()
        Me.StopButton = New System.Windows.Forms.Button()
        Me.StartButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.DevicesListView = New System.Windows.Forms.ListView()
        Me.LocationTab = New System.Windows.Forms.TabPage()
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
        Me.DeviceColumn = New System.Windows.Forms.ColumnHeader()
        Me.LocationColumn = New System.Windows.Forms.ColumnHeader()
        Me.ProtocolColumn = New System.Windows.Forms.ColumnHeader()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnRetourMenu = New System.Windows.Forms.PictureBox()
        Me.btnRetour = New System.Windows.Forms.PictureBox()
        Me.tabControl1.SuspendLayout()
        Me.DevicesTab.SuspendLayout()
        Me.LocationTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'StatusBar2
        '
        resources.ApplyResources(Me.StatusBar2, "StatusBar2")
        Me.StatusBar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StatusBar2.Name = "StatusBar2"
        '
        'tabControl1
        '
        resources.ApplyResources(Me.tabControl1, "tabControl1")
        Me.tabControl1.Controls.Add(Me.DevicesTab)
        Me.tabControl1.Controls.Add(Me.LocationTab)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        '
        'DevicesTab
        '
        Me.DevicesTab.Controls.Add(Me.txt_currentprecisionH)
        Me.DevicesTab.Controls.Add(Me.LabelTxtSignalQuality)
        Me.DevicesTab.Controls.Add(Me.Preci)
        Me.DevicesTab.Controls.Add(Me.preci_cadre)
        Me.DevicesTab.Controls.Add(Me.LabelGpsSignalQuality)
        Me.DevicesTab.Controls.Add(Me.labelGpsDevices)
        Me.DevicesTab.Controls.Add(Me.StatusBar2)
        Me.DevicesTab.Controls.Add(Me.StopButton)
        Me.DevicesTab.Controls.Add(Me.StartButton)
        Me.DevicesTab.Controls.Add(Me.SearchButton)
        Me.DevicesTab.Controls.Add(Me.DevicesListView)
        resources.ApplyResources(Me.DevicesTab, "DevicesTab")
        Me.DevicesTab.Name = "DevicesTab"
        '
        'txt_currentprecisionH
        '
        resources.ApplyResources(Me.txt_currentprecisionH, "txt_currentprecisionH")
        Me.txt_currentprecisionH.Name = "txt_currentprecisionH"
        '
        'LabelTxtSignalQuality
        '
        resources.ApplyResources(Me.LabelTxtSignalQuality, "LabelTxtSignalQuality")
        Me.LabelTxtSignalQuality.ForeColor = System.Drawing.Color.Red
        Me.LabelTxtSignalQuality.Name = "LabelTxtSignalQuality"
        '
        'Preci
        '
        resources.ApplyResources(Me.Preci, "Preci")
        Me.Preci.BackColor = System.Drawing.Color.DimGray
        Me.Preci.Name = "Preci"
        '
        'preci_cadre
        '
        resources.ApplyResources(Me.preci_cadre, "preci_cadre")
        Me.preci_cadre.BackColor = System.Drawing.Color.LightGray
        Me.preci_cadre.Name = "preci_cadre"
        '
        'LabelGpsSignalQuality
        '
        resources.ApplyResources(Me.LabelGpsSignalQuality, "LabelGpsSignalQuality")
        Me.LabelGpsSignalQuality.Name = "LabelGpsSignalQuality"
        '
        'labelGpsDevices
        '
        resources.ApplyResources(Me.labelGpsDevices, "labelGpsDevices")
        Me.labelGpsDevices.Name = "labelGpsDevices"
        '
        'StopButton
        '
        Me.StopButton.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.StopButton, "StopButton")
        Me.StopButton.Name = "StopButton"
        '
        'StartButton
        '
        Me.StartButton.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.StartButton, "StartButton")
        Me.StartButton.Name = "StartButton"
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.Color.Silver
        Me.SearchButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.SearchButton, "SearchButton")
        Me.SearchButton.Name = "SearchButton"
        '
        'DevicesListView
        '
        Me.DevicesListView.FullRowSelect = True
        resources.ApplyResources(Me.DevicesListView, "DevicesListView")
        Me.DevicesListView.Name = "DevicesListView"
        Me.DevicesListView.View = System.Windows.Forms.View.SmallIcon
        '
        'LocationTab
        '
        Me.LocationTab.Controls.Add(Me.LocalTime)
        Me.LocationTab.Controls.Add(Me.LocalTimeLabel)
        Me.LocationTab.Controls.Add(Me.SatelliteTime)
        Me.LocationTab.Controls.Add(Me.SatelliteTimeLabel)
        Me.LocationTab.Controls.Add(Me.Direction)
        Me.LocationTab.Controls.Add(Me.DirectionLabel)
        Me.LocationTab.Controls.Add(Me.FixQuality)
        Me.LocationTab.Controls.Add(Me.FixQualityLabel)
        Me.LocationTab.Controls.Add(Me.FixMode)
        Me.LocationTab.Controls.Add(Me.Bearing)
        Me.LocationTab.Controls.Add(Me.BearingLabel)
        Me.LocationTab.Controls.Add(Me.FixStatus)
        Me.LocationTab.Controls.Add(Me.Speed)
        Me.LocationTab.Controls.Add(Me.Altitude)
        Me.LocationTab.Controls.Add(Me.Longitude)
        Me.LocationTab.Controls.Add(Me.Latitude)
        Me.LocationTab.Controls.Add(Me.FixModeLabel)
        Me.LocationTab.Controls.Add(Me.FixStatusLabel)
        Me.LocationTab.Controls.Add(Me.SpeedLabel)
        Me.LocationTab.Controls.Add(Me.AltitudeLabel)
        Me.LocationTab.Controls.Add(Me.LongitudeLabel)
        Me.LocationTab.Controls.Add(Me.LatitudeLabel)
        resources.ApplyResources(Me.LocationTab, "LocationTab")
        Me.LocationTab.Name = "LocationTab"
        '
        'LocalTime
        '
        resources.ApplyResources(Me.LocalTime, "LocalTime")
        Me.LocalTime.Name = "LocalTime"
        '
        'LocalTimeLabel
        '
        resources.ApplyResources(Me.LocalTimeLabel, "LocalTimeLabel")
        Me.LocalTimeLabel.Name = "LocalTimeLabel"
        '
        'SatelliteTime
        '
        resources.ApplyResources(Me.SatelliteTime, "SatelliteTime")
        Me.SatelliteTime.Name = "SatelliteTime"
        '
        'SatelliteTimeLabel
        '
        resources.ApplyResources(Me.SatelliteTimeLabel, "SatelliteTimeLabel")
        Me.SatelliteTimeLabel.Name = "SatelliteTimeLabel"
        '
        'Direction
        '
        resources.ApplyResources(Me.Direction, "Direction")
        Me.Direction.Name = "Direction"
        '
        'DirectionLabel
        '
        resources.ApplyResources(Me.DirectionLabel, "DirectionLabel")
        Me.DirectionLabel.Name = "DirectionLabel"
        '
        'FixQuality
        '
        resources.ApplyResources(Me.FixQuality, "FixQuality")
        Me.FixQuality.Name = "FixQuality"
        '
        'FixQualityLabel
        '
        resources.ApplyResources(Me.FixQualityLabel, "FixQualityLabel")
        Me.FixQualityLabel.Name = "FixQualityLabel"
        '
        'FixMode
        '
        resources.ApplyResources(Me.FixMode, "FixMode")
        Me.FixMode.Name = "FixMode"
        '
        'Bearing
        '
        resources.ApplyResources(Me.Bearing, "Bearing")
        Me.Bearing.Name = "Bearing"
        '
        'BearingLabel
        '
        resources.ApplyResources(Me.BearingLabel, "BearingLabel")
        Me.BearingLabel.Name = "BearingLabel"
        '
        'FixStatus
        '
        resources.ApplyResources(Me.FixStatus, "FixStatus")
        Me.FixStatus.Name = "FixStatus"
        '
        'Speed
        '
        resources.ApplyResources(Me.Speed, "Speed")
        Me.Speed.Name = "Speed"
        '
        'Altitude
        '
        resources.ApplyResources(Me.Altitude, "Altitude")
        Me.Altitude.Name = "Altitude"
        '
        'Longitude
        '
        resources.ApplyResources(Me.Longitude, "Longitude")
        Me.Longitude.Name = "Longitude"
        '
        'Latitude
        '
        resources.ApplyResources(Me.Latitude, "Latitude")
        Me.Latitude.Name = "Latitude"
        '
        'FixModeLabel
        '
        resources.ApplyResources(Me.FixModeLabel, "FixModeLabel")
        Me.FixModeLabel.Name = "FixModeLabel"
        '
        'FixStatusLabel
        '
        resources.ApplyResources(Me.FixStatusLabel, "FixStatusLabel")
        Me.FixStatusLabel.Name = "FixStatusLabel"
        '
        'SpeedLabel
        '
        resources.ApplyResources(Me.SpeedLabel, "SpeedLabel")
        Me.SpeedLabel.Name = "SpeedLabel"
        '
        'AltitudeLabel
        '
        resources.ApplyResources(Me.AltitudeLabel, "AltitudeLabel")
        Me.AltitudeLabel.Name = "AltitudeLabel"
        '
        'LongitudeLabel
        '
        resources.ApplyResources(Me.LongitudeLabel, "LongitudeLabel")
        Me.LongitudeLabel.Name = "LongitudeLabel"
        '
        'LatitudeLabel
        '
        resources.ApplyResources(Me.LatitudeLabel, "LatitudeLabel")
        Me.LatitudeLabel.Name = "LatitudeLabel"
        '
        'DeviceColumn
        '
        resources.ApplyResources(Me.DeviceColumn, "DeviceColumn")
        '
        'LocationColumn
        '
        resources.ApplyResources(Me.LocationColumn, "LocationColumn")
        '
        'ProtocolColumn
        '
        resources.ApplyResources(Me.ProtocolColumn, "ProtocolColumn")
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        '
        'btnRetourMenu
        '
        resources.ApplyResources(Me.btnRetourMenu, "btnRetourMenu")
        Me.btnRetourMenu.Name = "btnRetourMenu"
        '
        'btnRetour
        '
        resources.ApplyResources(Me.btnRetour, "btnRetour")
        Me.btnRetour.Name = "btnRetour"
        '
        'frmParamGPS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRetourMenu)
        Me.Controls.Add(Me.btnRetour)
        Me.Controls.Add(Me.tabControl1)
        Me.Controls.Add(Me.PictureBox2)
        Me.KeyPreview = True
        Me.Name = "frmParamGPS"
        Me.tabControl1.ResumeLayout(False)
        Me.DevicesTab.ResumeLayout(False)
        Me.LocationTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents StatusBar2 As System.Windows.Forms.Label
    Private WithEvents tabControl1 As System.Windows.Forms.TabControl
    Private WithEvents LocationTab As System.Windows.Forms.TabPage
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
    Private WithEvents DeviceColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents LocationColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents ProtocolColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents DevicesTab As System.Windows.Forms.TabPage
    Friend WithEvents Preci As System.Windows.Forms.Label
    Friend WithEvents preci_cadre As System.Windows.Forms.Label
    Private WithEvents LabelGpsSignalQuality As System.Windows.Forms.Label
    Private WithEvents labelGpsDevices As System.Windows.Forms.Label
    Private WithEvents StopButton As System.Windows.Forms.Button
    Private WithEvents StartButton As System.Windows.Forms.Button
    Private WithEvents SearchButton As System.Windows.Forms.Button
    Private WithEvents DevicesListView As System.Windows.Forms.ListView
    Private WithEvents LabelTxtSignalQuality As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnRetourMenu As System.Windows.Forms.PictureBox
    Friend WithEvents btnRetour As System.Windows.Forms.PictureBox
    Friend WithEvents txt_currentprecisionH As System.Windows.Forms.Label
End Class
End Namespace
