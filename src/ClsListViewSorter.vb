' Orders ListView rows by the text of one column, as an IComparer over ListViewItem objects. The
' constructor fixes the column index and the direction. Compare reads that column from each row
' and treats a missing subitem as empty text. It compares the values as numbers when both parse as
' numbers, else as dates when both parse as dates, else as strings, and it swaps the operands to
' reverse the order.
Imports System.Collections
Imports System.Windows.Forms
Public Class ClsListViewSorter
    Implements IComparer
    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder

    Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub

    ' Compare the items in the appropriate column
    ' for objects x and y.
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        ' Get the column values.

        Dim item_x As ListViewItem = DirectCast(x, ListViewItem)
        Dim item_y As ListViewItem = DirectCast(y, ListViewItem)

        Dim string_x As String
        ' Index 0 is the item's own text. A row with fewer subitems than the index needs, for
        ' example 2 subitems with column 3, compares as empty text.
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

        ' Compare them.
        If m_SortOrder = SortOrder.Ascending Then
            If IsNumeric(string_x) And IsNumeric(string_y) Then
                ' CDbl reads every form IsNumeric accepts (separators, currency), so "9" sorts before
                ' "10" and "1,500" after "200", whereas text order puts "10" first.
                Return CDbl(string_x).CompareTo(CDbl(string_y))

            ElseIf IsDate(string_x) And IsDate(string_y) Then
                ' This is reached only when at least one value is not numeric, and both values
                ' must pass IsDate before either is parsed.
                Return Date.Parse(string_x).CompareTo(Date.Parse(string_y))

            Else
                ' Mixed kinds, such as one number and one word, fall through to text order.
                Return String.Compare(string_x, string_y)

            End If

        Else
            ' Every order other than Ascending lands here, SortOrder.None included, and repeats
            ' the three tests with the operands swapped so the sign flips.
            If IsNumeric(string_x) And IsNumeric(string_y) Then
                Return CDbl(string_y).CompareTo(CDbl(string_x))

            ElseIf IsDate(string_x) And IsDate(string_y) Then
                Return Date.Parse(string_y).CompareTo(Date.Parse(string_x))

            Else
                Return String.Compare(string_y, string_x)

            End If

        End If
    End Function

End Class
