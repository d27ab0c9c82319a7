' Holds one GPS fix as nullable latitude, longitude, altitude and horizontal DOP, each of which
' may be Nothing independently. Values are set together through InitWhat or one by one through the
' properties. The round functions return display-ready values, or Nothing for an unset field.
Namespace DeviceApplication1
Public Class ClsGpsPosition
    Private m_dblLat As Nullable(Of Double)
    Private m_dblLon As Nullable(Of Double)
    Private m_dblAlti As Nullable(Of Double)
    Private m_dblDopH As Nullable(Of Double)
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Overwrites all four values at once; passing Nothing clears a field.
    ''' </summary>
    Public Sub InitWhat(ByVal dblLat As Nullable(Of Double), ByVal dblLon As Nullable(Of Double), ByVal dblAlti As Nullable(Of Double), ByVal dblDopH As Nullable(Of Double))
        m_dblLat = dblLat
        m_dblLon = dblLon
        m_dblAlti = dblAlti
        m_dblDopH = dblDopH
    End Sub
    Public Property latitude() As Nullable(Of Double)
        Get
            Return m_dblLat
        End Get
        Set(ByVal value As Nullable(Of Double))
            m_dblLat = value
        End Set
    End Property
    Public Property longitude() As Nullable(Of Double)
        Get
            Return m_dblLon
        End Get
        Set(ByVal value As Nullable(Of Double))
            m_dblLon = value
        End Set
    End Property
    Public Property altitude() As Nullable(Of Double)
        Get
            Return m_dblAlti
        End Get
        Set(ByVal value As Nullable(Of Double))
            m_dblAlti = value
        End Set
    End Property
    Public Property dopH() As Nullable(Of Double)
        Get
            Return m_dblDopH
        End Get
        Set(ByVal value As Nullable(Of Double))
            m_dblDopH = value
        End Set
    End Property
    ''' <summary>
    ''' A null Nullable boxes to Nothing, so IsNothing is true, the If is skipped, and the function
    ''' falls off the end, returning Nothing. Otherwise the result is rounded to 7 decimals.
    ''' </summary>
    Public Function roundLatitude() As Nullable(Of Double)
        If Not IsNothing(m_dblLat) Then
            Return Math.Round(m_dblLat.Value, 7)
        End If
    End Function
    Public Function roundLongitude() As Nullable(Of Double)
        If Not IsNothing(m_dblLon) Then
            Return Math.Round(m_dblLon.Value, 7)
        End If
    End Function
    Public Function roundAltitude() As Nullable(Of Double)
        If Not IsNothing(m_dblAlti) Then
            Return Math.Round(m_dblAlti.Value, 3)
        End If
    End Function
    ''' <summary>
    ''' Horizontal precision in metres, taken as 7 times the HDOP, with 3 decimals.
    ''' </summary>
    Public Function roundPrecisionH() As Nullable(Of Double)
        If Not IsNothing(m_dblDopH) Then
            Return Math.Round(7 * m_dblDopH.Value, 3)
        End If
    End Function
End Class
End Namespace
