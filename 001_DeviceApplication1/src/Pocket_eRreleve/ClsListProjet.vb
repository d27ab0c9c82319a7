Namespace Pocket_eRreleve
    ''' <summary>
    ''' Type of MainModule.oCurrentListProj; nothing reads a member of it yet.
    ''' </summary>
    Public Class ClsListProjet
    End Class
End Namespace
