' Provides an integer entry field that the user changes with buttons adding or subtracting 1, 10
' or 100. Each click first repairs the text box so it holds a convertible number. It then checks
' the would-be result against the optional min and max bounds and writes it back only if the
' result stays inside them. Setting defaultValue copies it into the text box at once unless
' lastValue is already True, so lastValue must be set first to have effect. On paint, step buttons
' too large for the bounds are hidden.
Namespace Pocket_eRreleve
Public Class CtlFieldInteger
    ''' <summary>
    ''' Inclusive bounds; Nothing means no limit on that side.
    ''' </summary>
    Private m_min As Nullable(Of Decimal)
    Private m_max As Nullable(Of Decimal)

    ''' <summary>
    ''' Falls back to 0 when the text is empty or CInt cannot convert it, and the converted value is
    ''' discarded. Text with decimals still passes and is rounded when a step is applied, e.g. "2.6"
    ''' becomes 3 before 1 is added.
    ''' </summary>
    Private Sub checkTextValue()
        If TxtValue.Text = "" Then
            TxtValue.Text = 0
        End If

        Try
            Dim i As Object = CInt(TxtValue.Text)
        Catch ex As Exception
            TxtValue.Text = 0
        End Try
    End Sub

    ''' <summary>
    ''' Bounds are inclusive: with text "95" and max 100, +10 gives 105 and is refused, while +1
    ''' gives 96 and is allowed. This relies on checkTextValue having run first, since CInt throws
    ''' on unconvertible text.
    ''' </summary>
    Private Function checkBoundValidity(ByVal valAdd As Integer) As Boolean
        Dim ret As Boolean = True

        Dim tmp As Integer = CInt(TxtValue.Text) + valAdd

        If Not IsNothing(m_max) Then
            If tmp > m_max Then
                ret = False
            End If
        End If

        If Not IsNothing(m_min) Then
            If tmp < m_min Then
                ret = False
            End If
        End If

        Return ret
    End Function

    Private Sub BtnPlus100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlus100.Click
        checkTextValue()

        If checkBoundValidity(100) Then
            TxtValue.Text = CInt(TxtValue.Text) + 100
        End If
    End Sub

    Private Sub BtnPlus10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlus10.Click
        checkTextValue()
        If checkBoundValidity(10) Then
            TxtValue.Text = CInt(TxtValue.Text) + 10
        End If
    End Sub

    Private Sub BtnPlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlus1.Click
        checkTextValue()
        If checkBoundValidity(1) Then
            TxtValue.Text = CInt(TxtValue.Text) + 1
        End If
    End Sub

    Private Sub BtnMinus100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMinus100.Click
        checkTextValue()
        If checkBoundValidity(-100) Then
            TxtValue.Text = CInt(TxtValue.Text) - 100
        End If
    End Sub

    Private Sub BtnMinus10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMinus10.Click
        checkTextValue()
        If checkBoundValidity(-10) Then
            TxtValue.Text = CInt(TxtValue.Text) - 10
        End If
    End Sub

    Private Sub BtnMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMinus1.Click
        checkTextValue()
        If checkBoundValidity(-1) Then
            TxtValue.Text = CInt(TxtValue.Text) - 1
        End If
    End Sub
    Private _defaultValue As String
    Private _lastValue As Boolean

    ''' <summary>
    ''' Does nothing when lastValue is True or no default is set, so the current text is kept.
    ''' </summary>
    Public Sub setDefaultvalue()
        If Not lastValue And Not (defaultValue = "") Then
            TxtValue.Text = defaultValue
        End If
    End Sub


    Public Property defaultValue() As String
        Get
            Return _defaultValue
        End Get
        Set(ByVal value As String)
            _defaultValue = value
            setDefaultvalue()
        End Set
    End Property
    Public Property lastValue() As Boolean
        Get
            Return _lastValue
        End Get
        Set(ByVal value As Boolean)
            _lastValue = value
        End Set
    End Property
    Public WriteOnly Property min() As Nullable(Of Decimal)
        Set(ByVal value As Nullable(Of Decimal))
            m_min = value
        End Set
    End Property
    Public WriteOnly Property max() As Nullable(Of Decimal)
        Set(ByVal value As Nullable(Of Decimal))
            m_max = value
        End Set
    End Property

    Private Sub CtlFieldInteger_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' A bound left as Nothing makes the comparison Nothing, which If treats as false, so those
        ' buttons stay visible. The minus buttons are hidden only when both bounds are set.
        If m_max < 10 Then
            BtnPlus10.Visible = False
        End If
        If m_max < 100 Then
            BtnPlus100.Visible = False
        End If

        If m_max < 10 And m_min > -10 Then
            BtnMinus10.Visible = False
        End If
        If m_max < 100 And m_min > -100 Then
            BtnMinus100.Visible = False
        End If
    End Sub
End Class
End Namespace
