''' <summary>
''' Sorts list view rows by one column, and the column number picks the comparison: 1 and 2 as
''' dates, 3 as text, 4 as times and 5 as numbers. Any other column returns 0, so its rows compare
''' as equal.
''' </summary>
Friend Class ListViewComparer
    Implements IComparer

    ' The column number to use for comparisons.
    Private m_ColumnNumber As Integer

    ' The sort order to use ascending or decending.
    Private m_SortOrder As SortOrder

    ' Constructor.
    Public Sub New(ByVal column_number As Integer, _
        ByVal sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub

    ' Compare the items using the appropriate comparer
    ' for the specified column.
    Public Function Compare(ByVal x As Object, _
        ByVal y As Object) As Integer _
            Implements System.Collections.IComparer.Compare

        Dim item_x As ListViewItem
        Dim item_y As ListViewItem

        ' Get the objects as ListViewItems.
        item_x = DirectCast(x, ListViewItem)
        item_y = DirectCast(y, ListViewItem)

        ' Get the corresponding sub-item values.
        Dim string_x As String
        Dim string_y As String
        ' A row with fewer sub-items than the column number compares as empty text.
        If item_x.SubItems.Count <= m_ColumnNumber Then
            string_x = ""
        Else
            string_x = item_x.SubItems(m_ColumnNumber).Text
        End If
        If item_y.SubItems.Count <= m_ColumnNumber Then
            string_y = ""
        Else
            string_y = item_y.SubItems(m_ColumnNumber).Text
        End If

        ' In the date, time and number columns an empty cell sorts before any filled cell.
        If m_ColumnNumber >= 1 AndAlso m_ColumnNumber <= 5 AndAlso m_ColumnNumber <> 3 _
            AndAlso (string_x = "" OrElse string_y = "") Then
            If m_SortOrder = SortOrder.Ascending Then
                Return String.Compare(string_x, string_y)
            Else
                Return String.Compare(string_y, string_x)
            End If
        End If

        ' Compare them.
        Select Case m_ColumnNumber
            'Date
            Case 1, 2
                ' Descending order swaps the arguments rather than negating the result.
                If m_SortOrder = SortOrder.Ascending Then
                    Return DateTime.Compare(CDate(string_x), CDate(string_y))
                Else
                    Return DateTime.Compare(CDate(string_y), CDate(string_x))
                End If

            Case 3
                If m_SortOrder = SortOrder.Ascending Then
                    Return String.Compare(string_x, string_y)
                Else
                    Return String.Compare(string_y, string_x)
                End If
                'Time column
            Case 4
                Dim Time1 As Integer
                Dim Time2 As Integer

                ' Colons are dropped so the time compares as one integer, e.g. "12:34" becomes
                ' 1234.
                Time1 = CInt(Replace(string_x, ":", ""))
                Time2 = CInt(Replace(string_y, ":", ""))

                If m_SortOrder = SortOrder.Ascending Then
                    Return Decimal.Compare(Time1, Time2)
                Else
                    Return Decimal.Compare(Time2, Time1)
                End If

            Case 5
                If m_SortOrder = SortOrder.Ascending Then
                    Return CDec(string_x).CompareTo(CDec(string_y))
                Else
                    Return CDec(string_y).CompareTo(CDec(string_x))
                End If

        End Select
    End Function
End Class
