' Base export template whose exportAsString gives an empty string; ClsPrExpTemplateCsv overrides
' it.
Namespace Pocket_eRreleve
Public Class ClsPrExpTemplate
    Public Overridable Function exportAsString(ByRef odataObs As ClsListObservations, ByVal booIsMultiSp As Boolean) As String
        Dim strRet As String = ""
        Return strRet
    End Function
End Class
End Namespace
