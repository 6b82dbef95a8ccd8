''' <summary>
''' Wraps a list row for sorting by one column: Item is the row itself, sortItem a copy whose
''' column text a subclass may rewrite into a sortable form without touching the row shown.
''' </summary>
Public Class SortWrapper
    Implements IComparable

    Public Item As ListViewItem
    Public sortItem As ListViewItem
    Public sortColumn As Integer

    Public Sub New(ByVal MyItem As ListViewItem, ByVal MyColumn As Integer)
        Item = MyItem
        sortItem = DirectCast(MyItem.Clone(), ListViewItem)
        sortColumn = MyColumn
    End Sub

    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Dim other As SortWrapper = DirectCast(obj, SortWrapper)
        Return String.CompareOrdinal(sortItem.SubItems(sortColumn).Text, other.sortItem.SubItems(other.sortColumn).Text)
    End Function
End Class
