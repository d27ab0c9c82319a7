Namespace Pocket_eRreleve
    ''' <summary>
    ''' Type of MainModule.oCurrentListObs; nothing reads a member of it yet.
    ''' </summary>
    Public Class ClsListObservateur
    End Class
End Namespace
