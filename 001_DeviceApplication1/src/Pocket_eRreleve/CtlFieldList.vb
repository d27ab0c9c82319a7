' Fills the CmbValue combo box from a semicolon-separated list and then selects a default entry.
' Items are added from startIndex onward, and empty pieces are skipped. The default is applied
' after filling and again whenever defaultValue is assigned, but only while lastValue is False.
Namespace Pocket_eRreleve
Public Class CtlFieldList
    Dim _defaultValue As String
    Dim _lastValue As Boolean


    Public Sub insertComboboxValue(ByVal listeValues As String, ByVal startIndex As Integer, Optional ByVal defaultvalue As String = "")
        Dim i As Integer = 0
        Dim tableauValeurs() As String = listeValues.Split(CChar(";"))
        _defaultValue = defaultvalue
        ' With "a;;b;" and startIndex 0, Split gives "a", "", "b", "", so only "a" and "b" are
        ' added.
        For i = startIndex To tableauValeurs.Length - 1
            If Not tableauValeurs(i) = "" Then
                Me.CmbValue.Items.Add(tableauValeurs(i))
            End If
        Next
        setDefaultvalue()
    End Sub

    Public Sub setDefaultvalue()
        ' A default that matches no item gives IndexOf -1, which leaves the current selection
        ' unchanged.
        If Not _lastValue And Not (defaultValue = "") Then
            Dim itemIndex As Integer = Me.CmbValue.Items.IndexOf(defaultValue)
            If itemIndex >= 0 Then
                Me.CmbValue.SelectedItem = Me.CmbValue.Items(itemIndex)
            End If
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


End Class
End Namespace
