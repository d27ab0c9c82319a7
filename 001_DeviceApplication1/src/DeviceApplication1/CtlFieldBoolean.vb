Namespace DeviceApplication1
Public Class CtlFieldBoolean

    Private _ctlvalue As Boolean
    ''' <summary>
    ''' Setting this stores the value only; the images change only when a button is tapped.
    ''' </summary>
    Public Property ctlvalue() As Boolean
        Get
            Return Me._ctlvalue
        End Get
        Set(ByVal Value As Boolean)
            Me._ctlvalue = Value
        End Set
    End Property


    Private Sub BtnTrue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTrue.Click
        ' The red image marks the chosen answer; refreshing both boxes redraws them at once.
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
