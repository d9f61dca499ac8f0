Namespace IOL_Kanri
''' <summary>
''' Checks the ordering rules of the two row comparers against rows from an in-memory grid that is
''' never shown.
''' </summary>
Public Class CustomComparerTests

    ' Rows of a grid with the given number of columns; each row's values go in cell order.
    Private Shared Function MakeRows(ByVal columns As Integer, ParamArray values()() As String) As DataGridViewRow()
        Dim grid As New DataGridView()
        ' Without this the grid keeps a blank new-row placeholder, which would become an extra
        ' element in the returned array.
        grid.AllowUserToAddRows = False
        grid.ColumnCount = columns
        For Each v In values
            grid.Rows.Add(v)
        Next
        Return grid.Rows.Cast(Of DataGridViewRow)().ToArray()
    End Function

    ''' <summary>
    ''' Only the model (cell 2), cell 8 and cell 11 vary, so any difference in ordering must come
    ''' from those three cells.
    ''' </summary>
    Private Shared Function Row(ByVal model As String, ByVal col8 As String, ByVal col11 As String) As String()
        Return {"1", "maker", model, "S1", "+21.0", "1234", "name", "R", col8, "2026/10/01", "", col11}
    End Function

    <Fact>
    Public Sub CustomComparer1_SortsByUseDateThenModel()
        ' Cell 8 holds 12/01, 12/02 and 12/01, so r(1)'s model A would sort first if the model
        ' led.
        Dim r = MakeRows(12, Row("B", "2026/12/01", "2030/01/01"), Row("A", "2026/12/02", "2029/01/01"), Row("A", "2026/12/01", "2031/01/01"))
        Dim asc As New CustomComparer1(SortOrder.Ascending)
        Assert.True(asc.Compare(r(0), r(1)) < 0)  ' the use date leads, whatever the model says
        Assert.True(asc.Compare(r(2), r(0)) < 0)  ' same date: the model breaks the tie
        Assert.Equal(0, asc.Compare(r(0), r(0)))
        Dim desc As New CustomComparer1(SortOrder.Descending)
        ' Descending flips the sign of each ascending result, tie-break included.
        Assert.True(desc.Compare(r(0), r(1)) > 0)
        Assert.True(desc.Compare(r(2), r(0)) > 0)
        Assert.Equal(0, desc.Compare(r(0), r(0)))
    End Sub

    <Fact>
    Public Sub CustomComparer2_SortsByColumn11ThenModel()
        ' Between r(0) and r(1), cell 8 runs opposite to cell 11, so a negative result shows cell
        ' 8 is ignored.
        Dim r = MakeRows(12, Row("B", "2026/12/02", "2030/01/01"), Row("A", "2026/12/01", "2031/01/01"), Row("A", "2026/12/03", "2030/01/01"))
        Dim asc As New CustomComparer2(SortOrder.Ascending)
        Assert.True(asc.Compare(r(0), r(1)) < 0)  ' column 11 leads; column 8 plays no part
        Assert.True(asc.Compare(r(2), r(0)) < 0)  ' same column 11: the model breaks the tie
        Dim desc As New CustomComparer2(SortOrder.Descending)
        Assert.True(desc.Compare(r(0), r(1)) > 0)
        Assert.True(desc.Compare(r(2), r(0)) > 0)
    End Sub

    <Fact>
    Public Sub RowsWithFewerCells_SortByModelAlone()
        ' Eight cells end at index 7, so cells 8 and 11 are absent. Cell 7 dates would put B
        ' first, yet both comparers put A first.
        Dim r = MakeRows(8, {"1", "m", "B", "x", "x", "x", "x", "2026/12/01"}, {"1", "m", "A", "x", "x", "x", "x", "2026/12/09"})
        Assert.True(New CustomComparer1(SortOrder.Ascending).Compare(r(0), r(1)) > 0)
        Assert.True(New CustomComparer2(SortOrder.Ascending).Compare(r(0), r(1)) > 0)
    End Sub

End Class
End Namespace
