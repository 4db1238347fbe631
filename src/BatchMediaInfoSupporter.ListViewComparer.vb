Partial Public Class BatchMediaInfoSupporter
    Inherits System.Windows.Forms.Form

#Region " List View Sort "
    ' implement a class for this method to compare.
    Public Class ListViewComparer
        Implements IComparer

        ''' <summary>
        ''' Index into SubItems; index 0 is the item's own text.
        ''' </summary>
        Private m_ColumnNumber As Integer
        Private m_SortOrder As SortOrder

        ' the constructor
        Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
            m_ColumnNumber = column_number
            m_SortOrder = sort_order
        End Sub

        ' compare the items
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim item_x As ListViewItem = DirectCast(x, ListViewItem)
            Dim item_y As ListViewItem = DirectCast(y, ListViewItem)

            ' Get the sub-item values
            Dim string_x As String
            ' A row with fewer sub-items than this column compares as empty text. Empty text is
            ' neither numeric nor a date, so such rows use text order and come first when
            ' ascending.
            If item_x.SubItems.Count <= m_ColumnNumber Then
                string_x = ""
            Else
                string_x = item_x.SubItems(m_ColumnNumber).Text
            End If

            Dim string_y As String
            If item_y.SubItems.Count <= m_ColumnNumber Then
                string_y = ""
            Else
                string_y = item_y.SubItems(m_ColumnNumber).Text
            End If

            ' Compare the sub-item values
            If m_SortOrder = SortOrder.Ascending Then
                ' Both values must pass a test for that mode to apply. Numbers are tried before
                ' dates, so a cell that passes both compares as a number. CDbl makes "9" sort
                ' before "10", where text order would put "10" first.
                If IsNumeric(string_x) And IsNumeric(string_y) Then
                    Return CDbl(string_x).CompareTo(CDbl(string_y))
                ElseIf IsDate(string_x) And IsDate(string_y) Then
                    Return DateTime.Parse(string_x).CompareTo(DateTime.Parse(string_y))
                Else
                    Return String.Compare(string_x, string_y)
                End If
            Else
                ' Descending order swaps the two operands instead of negating the result.
                If IsNumeric(string_x) And IsNumeric(string_y) Then
                    Return CDbl(string_y).CompareTo(CDbl(string_x))
                ElseIf IsDate(string_x) And IsDate(string_y) Then
                    Return DateTime.Parse(string_y).CompareTo(DateTime.Parse(string_x))
                Else
                    Return String.Compare(string_y, string_x)
                End If
            End If
        End Function
    End Class
#End Region

End Class
