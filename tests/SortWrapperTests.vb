''' <summary>
''' Checks that objSortWrapperDate rows with a date in column 1, sorted with Array.Sort, come out in
''' time order by their DateTime, while each wrapped row's own column text stays its date's
''' ToString.
''' </summary>
Public Class SortWrapperTests
    <Fact>
    Public Sub DateWrappersSortRowsInTimeOrderAndLeaveTheirText()
        Dim Times As Date() = {#3/2/2024 9:05:00 AM#, #12/1/2023 11:00:00 PM#, #3/2/2024 8:30:15 AM#, #1/15/2024#}
        Dim Wrappers As New List(Of objSortWrapperDate)
        For Each Time In Times
            Wrappers.Add(New objSortWrapperDate(New ListViewItem({"row", Time.ToString()}), 1))
        Next
        Dim Sorted = Wrappers.ToArray()
        Array.Sort(Sorted)
        ' Indices 1, 3, 2, 0 are the four times in ascending order.
        Assert.Equal({Times(1), Times(3), Times(2), Times(0)}, Sorted.Select(Function(w) w.DateTime))
        Assert.Equal(Times.Select(Function(t) t.ToString()), Wrappers.Select(Function(w) w.Item.SubItems(1).Text))
    End Sub
End Class
