Imports ixnoviaUniversal
''' <summary>
''' Grid pieces shared by the screens frmWageBookings, frmPersonalNoMappings and frmCostCenterMappings.
''' </summary>
Partial Friend Class clsUniversal

    ''' <summary>
    ''' Binds the grid to the view without generated columns; AddGridColumn adds them afterwards. New rows
    ''' come from AddGridRow, not from the grid's own new row.
    ''' </summary>
    Friend Shared Sub BindGrid(Grid As DataGridView, View As DataView)
        With Grid
            .AutoGenerateColumns = False
            .DataSource = View
            .Columns.Clear()
            .MultiSelect = False
            .RowTemplate.MinimumHeight = 25
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = True
            .ShowRowErrors = True
            .ShowCellErrors = True
        End With
    End Sub

    ''' <summary>
    ''' Adds a column named after its field and bound to it: a check box for a Boolean field, else a
    ''' text box, numbers right-aligned. Width 0 hides the column.
    ''' </summary>
    Friend Shared Function AddGridColumn(Grid As DataGridView, FieldName As String, HeaderText As String, Width As Integer) As DataGridViewColumn
        Dim FieldType As Type = CType(Grid.DataSource, DataView).Table.Columns(FieldName).DataType
        Dim fc As DataGridViewColumn

        If FieldType Is GetType(Boolean) Then
            Dim CheckBoxColumn As New DataGridViewCheckBoxColumn()
            CheckBoxColumn.FlatStyle = FlatStyle.Flat
            fc = CheckBoxColumn
            fc.CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Else
            fc = New DataGridViewTextBoxColumn()
            fc.CellTemplate.Style.Alignment = If(FieldType Is GetType(String), DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleRight)
        End If

        fc.Name = FieldName
        fc.DataPropertyName = FieldName
        fc.HeaderText = HeaderText
        fc.ValueType = FieldType
        fc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        If Width > 0 Then fc.Width = Width
        fc.Visible = Width > 0
        Grid.Columns.Add(fc)

        Return fc
    End Function

    ''' <summary>
    ''' Adds a row with the column defaults to the table of the grid's view (unsorted and unfiltered, so
    ''' the row comes last) and makes its cell of FieldName the current one. Stands in for the grid's
    ''' own new row, which Mono's grid adds twice on a bound view and ends after the first edited cell.
    ''' </summary>
    Friend Shared Sub AddGridRow(Grid As DataGridView, FieldName As String)
        Dim Table As DataTable = CType(Grid.DataSource, DataView).Table

        Table.Rows.Add(Table.NewRow())
        Grid.CurrentCell = Grid.Rows(Grid.Rows.Count - 1).Cells(FieldName)
        Grid.Focus()
    End Sub

    ''' <summary>
    ''' Removes the data row of the selected (else the current) grid row from its table for good (so the checks and
    ''' counts that read the whole table meet no deleted row) and makes the cell of the same column
    ''' in the row that takes its place the current one; False without such a row. Stands in for
    ''' the grid's own deleting: Mono's grid moves the current cell off a row it removes while the
    ''' row is still there, so the row check ran on the row being removed, and its exception,
    ''' caught by the view, left the removal half done with a blank row in the grid.
    ''' </summary>
    Friend Shared Function DeleteGridRow(Grid As DataGridView) As Boolean
        ' A row marked by its header goes before the current one.
        Dim gRow As DataGridViewRow = If(Grid.SelectedRows.Count > 0, Grid.SelectedRows(0), Grid.CurrentRow)
        If gRow Is Nothing OrElse Not TypeOf gRow.DataBoundItem Is DataRowView Then Return False
        Dim Row As DataRow = CType(gRow.DataBoundItem, DataRowView).Row
        Dim RowIndex As Integer = gRow.Index
        Dim ColumnIndex As Integer = If(Grid.CurrentCell Is Nothing, Grid.Columns.GetFirstColumn(DataGridViewElementStates.Visible).Index, Grid.CurrentCell.ColumnIndex)

        ' The row is left before it goes, so no row check runs on it; an edit in it is dropped.
        Grid.CancelEdit()
        Grid.CurrentCell = Nothing
        Row.Table.Rows.Remove(Row)
        If Grid.Rows.Count > 0 Then Grid.CurrentCell = Grid.Rows(Math.Min(RowIndex, Grid.Rows.Count - 1)).Cells(ColumnIndex)
        Grid.Focus()

        Return True
    End Function

    ''' <summary>
    ''' To be called when the current cell has changed: returns the grid row it has just left, or
    ''' Nothing while it stays in its row. The new row and rows no longer in the grid are left out.
    ''' LastRow keeps the current row for the next call.
    ''' </summary>
    Friend Shared Function LeftRow(Grid As DataGridView, ByRef LastRow As DataGridViewRow) As DataGridViewRow
        Dim Result As DataGridViewRow = Nothing

        If Grid.CurrentRow IsNot Nothing Then
            If LastRow IsNot Nothing AndAlso LastRow IsNot Grid.CurrentRow AndAlso LastRow.DataGridView Is Grid AndAlso Not LastRow.IsNewRow Then Result = LastRow
            LastRow = Grid.CurrentRow
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Marks the bound data row with the message of a failed row check (the cell checks mark their
    ''' own), so the error stays visible after the message was shown.
    ''' </summary>
    Friend Shared Sub MarkRowError(Row As DataGridViewRow, Result As clsConverterBase.ValidateResult, Messenger As Messenger)
        Dim drv As DataRowView = TryCast(Row.DataBoundItem, DataRowView)

        If Result.MessageID >= 0 AndAlso drv IsNot Nothing Then
            Dim ErrorText As String = Messenger.Message(Result.MessageID).Text(Result.MsgParams)
            drv.Row.SetColumnError(Result.InvalidFieldName, ErrorText)
            If drv.Row.RowError = "" Then drv.Row.RowError = ErrorText
        End If
    End Sub

    ''' <summary>
    ''' For CellFormatting: copies the errors of the bound data row to the grid row and cell, so the
    ''' marks also show where the grid does not read them from the data row itself (Mono).
    ''' </summary>
    Friend Shared Sub ShowDataErrors(Grid As DataGridView, e As DataGridViewCellFormattingEventArgs)
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex >= Grid.Rows.Count Then Exit Sub

        Dim gRow As DataGridViewRow = Grid.Rows(e.RowIndex)
        Dim drv As DataRowView = TryCast(gRow.DataBoundItem, DataRowView)
        If drv Is Nothing OrElse drv.Row.RowState = DataRowState.Deleted Then Exit Sub

        gRow.ErrorText = drv.Row.RowError
        gRow.Cells(e.ColumnIndex).ErrorText = drv.Row.GetColumnError(Grid.Columns(e.ColumnIndex).DataPropertyName)
    End Sub

End Class
