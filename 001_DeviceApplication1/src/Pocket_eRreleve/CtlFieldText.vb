' Holds a text field's default value and copies it into TxtValue when set, unless lastValue is
' true, in which case the box keeps its current text.
Namespace Pocket_eRreleve
Public Class CtlFieldText
    Private _defaultValue As String
    Private _lastValue As Boolean

    Public Property lastValue() As Boolean
        Get
            Return _lastValue
        End Get
        Set(ByVal m_lastValue As Boolean)
            _lastValue = m_lastValue
        End Set
    End Property

    Public Sub setDefaultvalue()
        If Not lastValue Then
            Me.TxtValue.Text = _defaultValue
        End If
    End Sub

    Public Property defaultValue() As String
        Get
            Return _defaultValue
        End Get
        Set(ByVal m_defaultValue As String)
            _defaultValue = m_defaultValue
            ' Setting the default writes it to the box at once, subject to lastValue.
            setDefaultvalue()
        End Set
    End Property

End Class
End Namespace
