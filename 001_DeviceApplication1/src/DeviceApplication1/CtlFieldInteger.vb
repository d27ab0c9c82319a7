' A numeric spinner over a text box: six buttons add or subtract 100, 10 or 1. The number lives
' only in TxtValue.Text, is parsed with CInt on each click and is written back as text. Every
' handler first calls checkTextValue so that parsing cannot fail. Subtractions stop at zero
' instead of going negative.
Namespace DeviceApplication1
Public Class CtlFieldInteger

    ''' <summary>
    ''' Resets empty or unparsable text to 0, so the handlers' later CInt calls work on a valid
    ''' number.
    ''' </summary>
    Private Sub checkTextValue()
        If Me.TxtValue.Text = "" Then
            Me.TxtValue.Text = 0
        End If
        ' The conversion is only a test; any failure, including a number out of Integer range,
        ' lands in the Catch.
        Try
            Dim nbr As Integer = CInt(Me.TxtValue.Text)
        Catch ex As Exception
            Me.TxtValue.Text = 0
        End Try
    End Sub

    Private Sub BtnPlus100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlus100.Click
        Me.checkTextValue()
        Me.TxtValue.Text = CInt(Me.TxtValue.Text) + 100
    End Sub
    Private Sub BtnPlus10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlus10.Click
        Me.checkTextValue()
        Me.TxtValue.Text = CInt(Me.TxtValue.Text) + 10
    End Sub
    Private Sub BtnPlus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlus1.Click
        Me.checkTextValue()
        Me.TxtValue.Text = CInt(Me.TxtValue.Text) + 1
    End Sub
    Private Sub BtnMinus100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMinus100.Click
        Me.checkTextValue()
        ' For example, with "57" shown, 57 is below 100, so the result is 0 rather than -43.
        If CInt(Me.TxtValue.Text) >= 100 Then
            Me.TxtValue.Text = CInt(Me.TxtValue.Text) - 100
        Else
            Me.TxtValue.Text = 0
        End If
    End Sub
    Private Sub BtnMinus10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMinus10.Click
        Me.checkTextValue()
        If CInt(Me.TxtValue.Text) >= 10 Then
            Me.TxtValue.Text = CInt(Me.TxtValue.Text) - 10
        Else
            Me.TxtValue.Text = 0
        End If
    End Sub
    Private Sub BtnMinus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMinus1.Click
        Me.checkTextValue()
        If CInt(Me.TxtValue.Text) >= 1 Then
            Me.TxtValue.Text = CInt(Me.TxtValue.Text) - 1
        Else
            Me.TxtValue.Text = 0
        End If
    End Sub

End Class
End Namespace
