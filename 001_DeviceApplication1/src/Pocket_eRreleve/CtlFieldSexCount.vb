' Tracks male, female and unknown counts in three text boxes that plus and minus buttons adjust.
' Each button handler first passes its box to checkTextValue so the text can be read as an
' Integer, then adds one or subtracts one, stopping at zero. ctlSummaryValue reads the three boxes
' as they stand and wraps them in SexCount XML.
Namespace Pocket_eRreleve
Public Class CtlFieldSexCount
    Private _summary As String
    Public Property ctlSummaryValue() As String
        Get
            ' The getter rebuilds the string from the boxes on every read, so a value stored
            ' through the setter is replaced. Box text is used as typed: with 2, 1 and an empty
            ' box it gives
            ' <SexCount><male>2</male><female>1</female><unknown></unknown></SexCount>.
            _summary = "<SexCount><male>" & TxtMaleValue.Text & "</male><female>" & TxtFemaleValue.Text & "</female><unknown>" & _
                            TxtUnknownValue.Text & "</unknown></SexCount>"
            Return _summary
        End Get
        Set(ByVal m_summary As String)
            _summary = m_summary
        End Set
    End Property


    Private Sub BtnPlus1Male_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlus1Male.Click
        checkTextValue(TxtMaleValue)
        TxtMaleValue.Text = CType(TxtMaleValue.Text, Integer) + 1
    End Sub

    Private Sub BtnMinus1Male_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMinus1Male.Click
        checkTextValue(TxtMaleValue)
        ' Any value below 1, including a typed negative such as -3, becomes 0, so a decrement
        ' never leaves a negative count.
        If CType(TxtMaleValue.Text, Integer) >= 1 Then
            TxtMaleValue.Text = CType(TxtMaleValue.Text, Integer) - 1
        Else
            TxtMaleValue.Text = 0
        End If
    End Sub

    Private Sub BtnPlus1Female_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlus1Female.Click

        checkTextValue(TxtFemaleValue)
        TxtFemaleValue.Text = CType(TxtFemaleValue.Text, Integer) + 1

    End Sub

    Private Sub BtnMinus1Female_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMinus1Female.Click
        checkTextValue(TxtFemaleValue)
        If CType(TxtFemaleValue.Text, Integer) >= 1 Then
            TxtFemaleValue.Text = CType(TxtFemaleValue.Text, Integer) - 1
        Else
            TxtFemaleValue.Text = 0
        End If
    End Sub

    Private Sub BtnPlus1Unknown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlus1Unknown.Click
        checkTextValue(TxtUnknownValue)
        TxtUnknownValue.Text = CType(TxtUnknownValue.Text, Integer) + 1
    End Sub

    Private Sub BtnMinus1Unknown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMinus1Unknown.Click
        checkTextValue(TxtUnknownValue)
        If CType(TxtUnknownValue.Text, Integer) >= 1 Then
            TxtUnknownValue.Text = CType(TxtUnknownValue.Text, Integer) - 1
        Else
            TxtUnknownValue.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Empty or non-integer text such as "abc" becomes 0, so the callers' CType to Integer after
    ''' this call does not throw.
    ''' </summary>
    Private Sub checkTextValue(ByRef Clt As TextBox)
        If Clt.Text = "" Then
            Clt.Text = 0
        End If
        Try
            Dim testValue As Object = CType(Clt.Text, Integer)
        Catch ex As Exception
            Clt.Text = 0
        End Try
    End Sub
End Class
End Namespace
