' Two IComparer classes order DataGridViewRow objects by a primary column, with column 2 breaking
' ties, using culture-aware comparison of cell values. They differ only in the primary column, 8
' or 11. The sort direction is fixed at construction.
Namespace IOL_Kanri
Public Class CustomComparer1
    Implements System.Collections.IComparer

    Private sOrder As Integer
    Private comparer As Collections.Comparer

    Public Sub New(ByVal order As SortOrder)
        ' Only Descending gives -1; any other order keeps the natural result.
        sOrder = IIf(order = SortOrder.Descending, -1, 1)
        comparer = New Collections.Comparer(System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim finalResult As Integer = 0
        Dim rowX As DataGridViewRow = CType(x, DataGridViewRow)
        Dim rowY As DataGridViewRow = CType(y, DataGridViewRow)
        ' Scanning from the last column down checks column 8 before column 2. With eight or fewer
        ' cells, only column 2 is compared.
        For col As Integer = rowX.Cells.Count - 1 To 0 Step -1
            If col = 8 OrElse col = 2 Then
                finalResult = comparer.Compare(rowX.Cells(col).Value, rowY.Cells(col).Value)
                If finalResult <> 0 Then
                    Exit For
                End If
            End If
        Next

        ' Equal keys stay 0 either way. Otherwise -1 reverses the order.
        Compare = finalResult * sOrder

    End Function

End Class

Public Class CustomComparer2
    Implements System.Collections.IComparer

    Private sOrder As Integer
    Private comparer As Collections.Comparer

    Public Sub New(ByVal order As SortOrder)
        sOrder = IIf(order = SortOrder.Descending, -1, 1)
        comparer = New Collections.Comparer(System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim finalResult As Integer = 0
        Dim rowX As DataGridViewRow = CType(x, DataGridViewRow)
        Dim rowY As DataGridViewRow = CType(y, DataGridViewRow)
        ' Same scan as CustomComparer1, but column 11 is the primary key.
        For col As Integer = rowX.Cells.Count - 1 To 0 Step -1
            If col = 11 OrElse col = 2 Then
                finalResult = comparer.Compare(rowX.Cells(col).Value, rowY.Cells(col).Value)
                If finalResult <> 0 Then
                    Exit For
                End If
            End If
        Next

        Compare = finalResult * sOrder

    End Function

End Class
End Namespace
