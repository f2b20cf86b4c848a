''' <summary>
''' Row helpers shared by the program's grids: numbering, selecting, moving and deleting rows.
''' </summary>
Module ModulStroki
    ''' <summary>
    ''' Writes 1..n into the given column, one number per row.
    ''' </summary>
    Public Sub SubPereNumerovatStolbec(ByVal Grid As DataGridView, ByVal Stolbec As Integer)
        On Error Resume Next
        For i As Integer = 0 To Grid.Rows.Count - 1
            Grid.Item(Stolbec, i).Value = CStr(i + 1)
        Next
    End Sub

    ''' <summary>
    ''' Makes the row the current, selected one. A row outside the grid is ignored.
    ''' </summary>
    Public Sub SubVidelitStroku(ByVal Grid As DataGridView, ByVal Stroka As Integer)
        On Error Resume Next
        If Stroka < 0 Or Stroka > Grid.Rows.Count - 1 Then Exit Sub
        Dim Stolbec As Integer = 0
        If Grid.CurrentCell IsNot Nothing Then Stolbec = Grid.CurrentCell.ColumnIndex
        If Not Grid.Columns(Stolbec).Visible Then Stolbec = Grid.Columns.GetFirstColumn(DataGridViewElementStates.Visible).Index
        Grid.CurrentCell = Grid.Item(Stolbec, Stroka)
        Grid.ClearSelection()
        Grid.Rows(Stroka).Selected = True
    End Sub

    Public Sub SubUpRows(ByVal Grid As DataGridView)
        On Error Resume Next
        SubPeremestitStroku(Grid, Grid.CurrentRow.Index - 1)
    End Sub

    Public Sub SubDownRows(ByVal Grid As DataGridView)
        On Error Resume Next
        SubPeremestitStroku(Grid, Grid.CurrentRow.Index + 1)
    End Sub

    Public Sub SubFullUpRows(ByVal Grid As DataGridView)
        On Error Resume Next
        SubPeremestitStroku(Grid, 0)
    End Sub

    Public Sub SubFullDownRows(ByVal Grid As DataGridView)
        On Error Resume Next
        SubPeremestitStroku(Grid, Grid.Rows.Count - 1)
    End Sub

    ''' <summary>
    ''' Moves the current row to NewIndex and keeps it current. An index outside the grid leaves
    ''' the rows as they are.
    ''' </summary>
    Private Sub SubPeremestitStroku(ByVal Grid As DataGridView, ByVal NewIndex As Integer)
        On Error Resume Next
        If Grid.CurrentRow Is Nothing Then Exit Sub
        If NewIndex < 0 Or NewIndex > Grid.Rows.Count - 1 Then Exit Sub
        Dim Stroka As DataGridViewRow = Grid.CurrentRow
        If Stroka.Index = NewIndex Then Exit Sub
        Grid.Rows.Remove(Stroka)
        Grid.Rows.Insert(NewIndex, Stroka)
        SubVidelitStroku(Grid, NewIndex)
    End Sub

    ''' <summary>
    ''' Deletes every row that has a selected cell, or the current row when nothing is selected,
    ''' then selects the row that took the first deleted one's place.
    ''' </summary>
    Public Sub SubDeleteRows(ByVal Grid As DataGridView)
        On Error Resume Next
        Dim Stroki As New List(Of Integer)
        For Each Cell As DataGridViewCell In Grid.SelectedCells
            If Not Stroki.Contains(Cell.RowIndex) Then Stroki.Add(Cell.RowIndex)
        Next
        For Each Stroka As DataGridViewRow In Grid.SelectedRows
            If Not Stroki.Contains(Stroka.Index) Then Stroki.Add(Stroka.Index)
        Next
        If Stroki.Count = 0 And Grid.CurrentRow IsNot Nothing Then Stroki.Add(Grid.CurrentRow.Index)
        If Stroki.Count = 0 Then Exit Sub
        Stroki.Sort()
        For i As Integer = Stroki.Count - 1 To 0 Step -1
            Grid.Rows.RemoveAt(Stroki(i))
        Next
        SubVidelitStroku(Grid, Math.Min(Stroki(0), Grid.Rows.Count - 1))
    End Sub
End Module
