' A list column header that takes its caption, width and alignment in one constructor call and
' carries a flag for its sort direction.
Imports Microsoft.WindowsCE.Forms

Namespace Pocket_eRreleve
Public Class ColHeader
    Inherits ColumnHeader

    Public ascending As Boolean
    Public Sub New(ByVal text As String, ByVal width As Integer, ByVal align As HorizontalAlignment, ByVal asc As Boolean)
        MyBase.New()

        Me.Text = text
        Me.Width = width
        Me.TextAlign = align
        ascending = asc
    End Sub
End Class
End Namespace
