Namespace Pocket_eRreleve
    ''' <summary>
    ''' One value collected for a protocol field: the field id, its display label and the value.
    ''' </summary>
    Public Class clsProtocolFieldValue
        Public fieldId As Short
        Public fieldName As String
        Public fieldValue As String

        Public Sub New(ByVal fieldId As Short, ByVal fieldName As String, ByVal fieldValue As String)
            Me.fieldId = fieldId
            Me.fieldName = fieldName
            Me.fieldValue = fieldValue
        End Sub
    End Class
End Namespace
