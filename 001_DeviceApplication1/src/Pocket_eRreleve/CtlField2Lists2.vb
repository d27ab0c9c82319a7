Namespace Pocket_eRreleve
Public Class CtlField2Lists2
    Dim _defaultValue As String

    ''' <summary>
    ''' Fills the two lists from ';'-separated labels, skipping empty ones, then selects the
    ''' default, written "label1 label2".
    ''' </summary>
    Public Sub insertComboboxValue(ByVal listeValues1 As String, ByVal listeValues2 As String, Optional ByVal defaultvalue As String = "")
        For Each valeur As String In listeValues1.Split(CChar(";"))
            If Not valeur = "" Then Me.CmbValue1.Items.Add(valeur)
        Next
        For Each valeur As String In listeValues2.Split(CChar(";"))
            If Not valeur = "" Then Me.CmbValue2.Items.Add(valeur)
        Next
        _defaultValue = defaultvalue
        setDefaultvalue()
    End Sub

    ''' <summary>
    ''' Selects the pair of labels that makes up the default; a default matching no pair leaves the
    ''' selection as is.
    ''' </summary>
    Public Sub setDefaultvalue()
        If _defaultValue = "" Then Exit Sub
        For Each valeur1 As String In Me.CmbValue1.Items
            If _defaultValue.StartsWith(valeur1 & " ") Then
                Dim itemIndex As Integer = Me.CmbValue2.Items.IndexOf(_defaultValue.Substring(valeur1.Length + 1))
                If itemIndex >= 0 Then
                    Me.CmbValue1.SelectedItem = valeur1
                    Me.CmbValue2.SelectedIndex = itemIndex
                    Exit Sub
                End If
            End If
        Next
    End Sub

End Class
End Namespace
