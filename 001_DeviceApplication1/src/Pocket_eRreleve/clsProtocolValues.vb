Namespace Pocket_eRreleve
    ''' <summary>
    ''' The values collected on frmEntryProtocol for one observation.
    ''' </summary>
    Public Class clsProtocolValues
        Public fieldsValues As New List(Of clsProtocolFieldValue)
    End Class
End Namespace
