' A time entry field that shows the live clock as HH:mm:ss while its timer runs and keeps the last
' shown value once the timer stops. The constructor, setDefaultvalue, the OK button and focus loss
' all switch the same timer, so whether the text keeps updating depends on which of them ran last.
Namespace Pocket_eRreleve
Public Class CtlFieldTime

    Private _defaultValue As String


    ''' <summary>
    ''' Stopping the timer here leaves the time that was on screen when focus left.
    ''' </summary>
    Private Sub CtlFieldTime_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        Timer1.Enabled = False
    End Sub
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        If TxtTimeValue.Text <> "" Then
            Timer1.Enabled = False
        Else
            Timer1.Enabled = True
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            Dim hours, min, sec As String
            ' Each part is padded to two digits below, so 9 h 5 min 7 s becomes 09:05:07.
            hours = TimeOfDay.TimeOfDay.Hours.ToString
            min = TimeOfDay.TimeOfDay.Minutes.ToString
            sec = TimeOfDay.TimeOfDay.Seconds.ToString
            If CInt(hours) < 10 Then
                hours = "0" & hours
            End If
            If CInt(min) < 10 Then
                min = "0" & min
            End If
            If CInt(sec) < 10 Then
                sec = "0" & sec
            End If
            TxtTimeValue.Text = hours & ":" & min & ":" & sec
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        ' The OK button toggles the timer: one press freezes the shown time and the next resumes
        ' live updating.
        If Timer1.Enabled = False Then
            Timer1.Enabled = True
        Else
            Timer1.Enabled = False
        End If


    End Sub

    Public Sub setDefaultvalue()
        ' The text is cleared first. When a default value is set, the timer stops and the box
        ' stays blank. Otherwise the live clock starts again.
        TxtTimeValue.Text = ""
        If _defaultValue <> "" Then
            Timer1.Enabled = False
        Else
            Timer1.Enabled = True
        End If
    End Sub

    Public Property defaultValue() As String
        Get
            Return _defaultValue
        End Get
        Set(ByVal value As String)
            _defaultValue = value
        End Set
    End Property

End Class
End Namespace
