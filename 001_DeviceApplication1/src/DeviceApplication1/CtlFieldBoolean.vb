' A two-button true/false picker. The click handlers swap the highlighted images and write the
' backing field directly, so a click never changes the recorded default; only the first property
' assignment records it. setDefaultvalue replays one of those handlers to restore the default,
' unless lastValue is True.
Namespace DeviceApplication1
Public Class CtlFieldBoolean

    Private _ctlvalue As Boolean
    Public Property ctlvalue() As Boolean
        Get
            Return Me._ctlvalue
        End Get
        Set(ByVal Value As Boolean)
            Me._ctlvalue = Value
            ' The first value given, when the form builds the control, is the field's default.
            If Not _defaultValue.HasValue Then _defaultValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Nullable so that "no default yet" can be told apart from a False default.
    ''' </summary>
    Private _defaultValue As Nullable(Of Boolean)
    Private _lastValue As Boolean

    Public Property lastValue() As Boolean
        Get
            Return _lastValue
        End Get
        Set(ByVal value As Boolean)
            _lastValue = value
        End Set
    End Property

    ''' <summary>
    ''' Unless the field keeps its last value, selects the default again (False when none was given).
    ''' </summary>
    Public Sub setDefaultvalue()
        ' A True lastValue means the current choice is kept between entries, so nothing is reset.
        If Not _lastValue Then
            If _defaultValue.GetValueOrDefault Then
                ' Calling the handlers keeps the images and the value in step.
                BtnTrue_Click(Me, EventArgs.Empty)
            Else
                BtnFalse_Click(Me, EventArgs.Empty)
            End If
        End If
    End Sub


    Private Sub BtnTrue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTrue.Click
        Me.BtnTrue.Image = My.Resources.Images.Resources.bout_true_red
        Me.BtnFalse.Image = My.Resources.Images.Resources.bout_false
        Me.BtnTrue.Refresh()
        Me.BtnFalse.Refresh()
        Me._ctlvalue = True
    End Sub
    Private Sub BtnFalse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFalse.Click
        Me.BtnTrue.Image = My.Resources.Images.Resources.bout_true
        Me.BtnFalse.Image = My.Resources.Images.Resources.bout_false_red
        Me.BtnTrue.Refresh()
        Me.BtnFalse.Refresh()
        Me._ctlvalue = False
    End Sub

End Class
End Namespace
