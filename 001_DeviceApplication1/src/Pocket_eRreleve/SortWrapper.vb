' Pairs a ListView row with the index of the column to sort by, and supplies a non-generic
' comparer that orders such pairs by that column's text. A caller wraps each row in a SortWrapper
' and sorts the wrappers with a SortComparer, whose constructor flag fixes ascending or descending
' order.
Imports System.Collections
Namespace Pocket_eRreleve
    Public Class SortWrapper
        Friend sortItem As ListViewItem
        Friend sortColumn As Integer
        Public Sub New(ByVal Item As ListViewItem, ByVal iColumn As Integer)
            sortItem = Item
            sortColumn = iColumn
        End Sub

        Public ReadOnly Property Text() As String
            Get
                Return sortItem.SubItems(sortColumn).Text
            End Get
        End Property
#Region " nested class SortComparer "
        Public Class SortComparer
            Implements IComparer
            Private ascending As Boolean

            Public Sub New(ByVal asc As Boolean)
                ascending = asc
            End Sub

            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Dim SortX As SortWrapper = CType(x, SortWrapper)
                Dim psX As String

                Dim SortY As SortWrapper = CType(y, SortWrapper)
                psX = SortX.sortItem.SubItems(SortX.sortColumn).Text
                Dim psY As String = SortY.sortItem.SubItems(SortY.sortColumn).Text

                ' String.CompareTo gives the text order and the factor flips its sign for
                ' descending, e.g. "a" against "b" gives -1 ascending and 1 descending.
                Return psX.CompareTo(psY) * IIf(ascending, 1, -1)
            End Function
        End Class
#End Region

    End Class
End Namespace
