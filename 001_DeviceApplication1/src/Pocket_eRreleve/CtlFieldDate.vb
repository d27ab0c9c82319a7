' Declares the CtlFieldDate class in the Pocket_eRreleve namespace, with no members.
Namespace Pocket_eRreleve
Public Class CtlFieldDate

End Class
End Namespace
