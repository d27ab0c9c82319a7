' Fills the combo box from a semicolon-separated string.
Namespace DeviceApplication1
Public Class CtlFieldList

    Public Sub insertComboboxValue(ByVal listeValues As String, ByVal startIndex As Integer)
        Dim valueTab() As String = listeValues.Split(";")
        ' For example, "x;a;;b" with startIndex 1 adds a and b.
        For i As Integer = startIndex To valueTab.Length - 1
            Dim value As String = valueTab(i)
            If value <> "" Then
                Me.CmbValue.Items.Add(value)
            End If
        Next
    End Sub

End Class
End Namespace
