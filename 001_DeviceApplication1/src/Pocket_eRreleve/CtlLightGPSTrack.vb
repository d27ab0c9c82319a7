' A custom control that paints two stacked round status lights, the track light on top and the GPS
' light below it. Setting GpsStatus or TrackStatus stores the value, raises the matching change
' event and invalidates the control, so OnPaint redraws both lights through DrawLight. The two
' states are linked: turning GPS off also forces the track light off, and while GPS is off the
' track light cannot be set on. The ShouldSerialize functions tell the designer to skip saving
' either status while it is off.
Imports Microsoft.WindowsCE.Forms

Namespace Pocket_eRreleve
Public Class CtlLightGPSTrack

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Enums"
    Public Enum GpsLightStatus
        statusOff = 0
        statusOn = 1
        statusOnWithoutSignal = 2
    End Enum

    Public Enum TrackLightStatus
        statusOn = 1
        statusOff = 0
    End Enum

#End Region

#Region "Properties"
    Public Event GpsStatusChanged(ByVal NewStatus As GpsLightStatus)
    
    Private mGpsStatus As GpsLightStatus
    Public Property GpsStatus() As GpsLightStatus
        Get
            Return mGpsStatus
        End Get
        Set(ByVal value As GpsLightStatus)
            If mGpsStatus <> value Then
                mGpsStatus = value
                ' This writes the field directly, so the forced track change raises no
                ' TrackStatusChanged event and is only seen on the next paint.
                If value = GpsLightStatus.statusOff Then mTrackStatus = TrackLightStatus.statusOff
                RaiseEvent GpsStatusChanged(mGpsStatus)
                Me.Invalidate()
            End If
        End Set
    End Property

    Public Event TrackStatusChanged(ByVal NewStatus As TrackLightStatus)
    
    Private mTrackStatus As TrackLightStatus = TrackLightStatus.statusOff
    Public Property TrackStatus() As TrackLightStatus
        Get
            Return mTrackStatus
        End Get
        Set(ByVal Value As TrackLightStatus)
            If mTrackStatus <> Value Then

                ' While GPS is off, any requested track value is stored as off.
                If mGpsStatus = GpsLightStatus.statusOff Then
                    mTrackStatus = TrackLightStatus.statusOff

                Else
                    mTrackStatus = Value
                End If
                RaiseEvent TrackStatusChanged(mTrackStatus)
                Me.Invalidate()
            End If
        End Set
    End Property
#End Region

#Region "Methods"
    Public Sub ResetStatus()
        Me.GpsStatus = Pocket_eRreleve.CtlLightGPSTrack.GpsLightStatus.statusOff
        ' Turning GPS off on the line above already forces the track light off. This assignment
        ' therefore normally finds nothing to change and raises no event.
        Me.TrackStatus = Pocket_eRreleve.CtlLightGPSTrack.TrackLightStatus.statusOff
    End Sub

    'Changing defaults in property window does not change the rendering of the control
    'methods created by hand to insure the control draws with the correct default
    Public Function ShouldSerializeGpsStatus() As Boolean
        ' Off is the field's starting value, so returning False keeps the designer from persisting
        ' the default.
        If mGpsStatus = GpsLightStatus.statusOff Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function ShouldSerializeTrackStatus() As Boolean
        If mTrackStatus = TrackLightStatus.statusOff Then
            Return False
        Else
            Return True
        End If
    End Function

#End Region

#Region "Overridden Methods"
    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pe)

        Dim grfGraphics As Graphics = pe.Graphics
        DrawLight(mGpsStatus, mTrackStatus, grfGraphics)

    End Sub
#End Region

#Region "Private Methods"
    Private Sub DrawLight(ByVal GPSLightToDraw As GpsLightStatus, ByVal TrackLightToDraw As TrackLightStatus, ByVal grfGraphics As Graphics)
        Dim lightColor As System.Drawing.Color
        Dim bdrPen As New System.Drawing.Pen(System.Drawing.Color.Black, 1.5)
        Dim bdrBrush As Brush
        Dim myX As Integer = 0
        Dim myHeight As Integer = 0
        Dim myWidth As Integer = 0
        Dim YoffSet As Integer

        ' Each light is a circle whose diameter is 80% of the control width. For example, a width
        ' of 50 gives 40 x 40 circles.
        myWidth = CInt(Me.Size.Width - (Me.Size.Width * 0.2))
        myHeight = myWidth
        myX = 0

        If GPSLightToDraw = GpsLightStatus.statusOff Then
            lightColor = Color.Red
        ElseIf GPSLightToDraw = GpsLightStatus.statusOnWithoutSignal Then
            lightColor = Color.Orange
        Else
            lightColor = Color.Green
        End If
        ' The GPS light starts at 1.1 times the width and the track light at 0.1 times the width.
        ' With a width of 50 they start at y=55 and y=5, so the control needs about 95 pixels of
        ' height to show both.
        YoffSet = CInt(Me.Size.Width + (Me.Size.Width * 0.1))

        bdrBrush = New SolidBrush(lightColor)
        ' The outline is drawn before the fill, so the fill paints over the inner part of the
        ' 1.5-wide border.
        grfGraphics.DrawEllipse(bdrPen, myX, YoffSet, myWidth, myHeight)
        grfGraphics.FillEllipse(bdrBrush, myX, YoffSet, myWidth, myHeight)

        If TrackLightToDraw = TrackLightStatus.statusOff Then
            lightColor = Color.Red
        Else
            lightColor = Color.Green
        End If
        YoffSet = 0 + CInt(Me.Size.Width * 0.1)

        ' The first brush is disposed before the variable is reused, so each light's brush is
        ' released once it has been drawn.
        bdrBrush.Dispose()
        bdrBrush = New SolidBrush(lightColor)
        grfGraphics.DrawEllipse(bdrPen, myX, YoffSet, myWidth, myHeight)
        grfGraphics.FillEllipse(bdrBrush, myX, YoffSet, myWidth, myHeight)
        bdrBrush.Dispose()
        bdrPen.Dispose()
    End Sub
#End Region

End Class
End Namespace
