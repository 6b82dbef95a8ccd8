''' <summary>
''' Wraps a list row for sorting; when the column is 1, its date text is rewritten as a fixed-width
''' year-to-second digit string.
''' </summary>
Public Class objSortWrapperDate
    Inherits ObriRio.SortWrapper

    Public DateTime As Date
    Public Sub New(ByVal MyItem As ListViewItem, ByVal MyColumn As Integer)
        MyBase.New(MyItem, MyColumn)
        If MyColumn = 1 Then
            DateTime = MyItem.SubItems(MyColumn).Text
            ' Zero-padding makes text comparison match time order, e.g. hour 9, minute 5 gives
            ' "0905", sorting before "1000".
            sortItem.SubItems(MyColumn).Text = Format(DateTime.Year, "0000") & Format(DateTime.Month, "00") & Format(DateTime.Day, "00") & Format(DateTime.Hour, "00") & Format(DateTime.Minute, "00") & Format(DateTime.Second, "00")
        End If
    End Sub
End Class
