Namespace Global.SortRoutines

    ''' <summary>
    ''' Orders a schedule list by the clicked column: the name as text, the begin time and the
    ''' duration (or end time) as times of day; descending when the list's Sorting says so.
    ''' </summary>
    Public Class CompareListViewItems
        Implements IComparer

        Private m_column As Integer
        Private m_listView As ListView

        Public Sub New(ByVal column As Integer, ByVal listView As ListView)
            m_column = column
            m_listView = listView
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim textX As String = CType(x, ListViewItem).SubItems(m_column).Text
            Dim textY As String = CType(y, ListViewItem).SubItems(m_column).Text
            Dim result As Integer
            If m_column = 0 Then
                result = String.Compare(textX, textY)
            Else
                result = DateTime.Parse(textX).TimeOfDay.CompareTo(DateTime.Parse(textY).TimeOfDay)
            End If
            If m_listView.Sorting = SortOrder.Descending Then Return -result
            Return result
        End Function
    End Class

End Namespace
