' Compares ListView rows by the text of one column, as an IComparer whose column index and
' direction are fixed at construction; Compare casts both items to ListViewItem, reads that
' column's text, then compares as numbers, else as dates, else as strings, swapping the operands
' for any order other than ascending.
Imports System
Imports System.Collections
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
''' <summary>
''' Класс для сортировки объектов ListView по значению в колонке
''' </summary>
''' 
Public Class ColumnComparer
    Implements IComparer

    ''' <summary>
    ''' Zero-based index into SubItems, where index 0 is the item's own text.
    ''' </summary>
    Private column_to_sort As Integer
    Private order_of_sort As SortOrder
    Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
        ' Инициализация переменных
        column_to_sort = column_number
        order_of_sort = sort_order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        ' Получаем объекты для сравнения.
        Dim l_item_x As ListViewItem = CType(x, ListViewItem)
        Dim l_item_y As ListViewItem = CType(y, ListViewItem)

        ' Получаем значение, по которому будем делать сортировку
        Dim item_x_text As String
        ' A row with too few subitems sorts as if that cell were empty.
        If (l_item_x.SubItems.Count <= column_to_sort) Then
            item_x_text = ""
        Else
            item_x_text = l_item_x.SubItems(column_to_sort).Text
        End If
        Dim item_y_text As String
        If (l_item_y.SubItems.Count <= column_to_sort) Then
            item_y_text = ""
        Else
            item_y_text = l_item_y.SubItems(column_to_sort).Text
        End If

        ' Выводим результат сравнения.
        If (order_of_sort = SortOrder.Ascending) Then
            ' Numeric order beats text order: "10" against "9" gives a positive result here, while
            ' a string compare would put "10" first.
            If (IsNumeric(item_x_text) And IsNumeric(item_y_text)) Then
                Return CDbl(item_x_text).CompareTo(CDbl(item_y_text))
            ElseIf (IsDate(item_x_text) And IsDate(item_y_text)) Then
                Return Date.Parse(item_x_text).CompareTo(Date.Parse(item_y_text))
            Else
                ' Reached when either side fails both checks, so a number and a non-number compare
                ' as text.
                Return String.Compare(item_x_text, item_y_text)
            End If
        Else
            If (IsNumeric(item_x_text) And IsNumeric(item_y_text)) Then
                Return CDbl(item_y_text).CompareTo(CDbl(item_x_text))
            ElseIf (IsDate(item_x_text) And IsDate(item_y_text)) Then
                Return Date.Parse(item_y_text).CompareTo(Date.Parse(item_x_text))
            Else
                Return String.Compare(item_y_text, item_x_text)
            End If
        End If
    End Function

End Class
