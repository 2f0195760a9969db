Imports ixnoviaUniversal
Friend Class frmPersonalNoMappings

    Private _PersonalNoMappings As clsPersonalNoMappings = Nothing
    Private _PersonalNoMappingsView As DataView = Nothing
    Private _Messenger As Messenger = Nothing
    Private _LastRow As DataGridViewRow = Nothing

    Friend Sub New(ByVal LogicObject As clsPersonalNoMappings)
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        'Added by Programmer
        TopLevel = False
        Dock = DockStyle.Fill
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        KeyPreview = True

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _PersonalNoMappings = LogicObject
        _Messenger = _PersonalNoMappings.Parent.Parent.Messenger
        SetDataBindings()
    End Sub

    Private Sub SetDataBindings()
        _PersonalNoMappingsView = _PersonalNoMappings.PersonalNoMappingsView
        ' Unsorted: Mono's grid rebuilds its rows when an edited row moves in a sorted view, which
        ' breaks the move to the next cell.
        _PersonalNoMappingsView.Sort = ""
        ' New rows come from "Neue Zeile" (AddGridRow) with the defaults of the table's columns
        ' (see clsPersonalNoMappings.New).
        clsUniversal.BindGrid(DataGridview1, _PersonalNoMappingsView)

        clsUniversal.AddGridColumn(DataGridview1, "PersonalNoMappingID", "Nr.", 0)
        clsUniversal.AddGridColumn(DataGridview1, "PersonalNoOrigin", "Pers.-Nr. Ursprung", 120)
        clsUniversal.AddGridColumn(DataGridview1, "CoworkerName", "Mitarbeiter", 220)
        clsUniversal.AddGridColumn(DataGridview1, "PersonalNoAddison", "Addison-Pers.-Nr.", 120)
        clsUniversal.AddGridColumn(DataGridview1, "TemporaryCoworker", "Aushilfe", 70)
        clsUniversal.AddGridColumn(DataGridview1, "Ignore", "Aus Berechnung ausklammern", 110)
        clsUniversal.AddGridColumn(DataGridview1, "ValidFromMonth", "Gültig ab Monat", 90)
        clsUniversal.AddGridColumn(DataGridview1, "ValidFromYear", "Gültig ab Jahr", 90)
        clsUniversal.AddGridColumn(DataGridview1, "HoldInView", "Festgehalten", 0)
    End Sub

    Friend ReadOnly Property LogicObject As clsPersonalNoMappings
        Get
            Return _PersonalNoMappings
        End Get
    End Property

    Private Sub DataGridview1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridview1.CellValidating
        _PersonalNoMappings.Validate(DataGridview1.Rows(e.RowIndex).Cells(e.ColumnIndex), False)
    End Sub

    ''' <summary>
    ''' A row that has been left is checked with its message; a failed row check stays as a mark on it.
    ''' </summary>
    Private Sub DataGridview1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DataGridview1.CurrentCellChanged
        Dim gRow As DataGridViewRow = clsUniversal.LeftRow(DataGridview1, _LastRow)
        If gRow IsNot Nothing Then clsUniversal.MarkRowError(gRow, _PersonalNoMappings.Validate(gRow, True), _Messenger)
    End Sub

    Private Sub DataGridview1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridview1.CellFormatting
        clsUniversal.ShowDataErrors(DataGridview1, e)
    End Sub

    Private Sub ToolStripButtonAddRow_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddRow.Click
        clsUniversal.AddGridRow(DataGridview1, "PersonalNoOrigin")
    End Sub

    Private Sub ToolStripButtonDeleteRow_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDeleteRow.Click
        clsUniversal.DeleteGridRow(DataGridview1)
    End Sub

    ''' <summary>
    ''' Delete on a selected row deletes it as the grid would, whose own deleting fails under Mono.
    ''' </summary>
    Private Sub frmPersonalNoMappings_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete AndAlso DataGridview1.Focused AndAlso DataGridview1.SelectedRows.Count > 0 Then
            e.Handled = True
            ToolStripButtonDeleteRow_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub ToolStripButtonSetFilter_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSetFilter.Click
        DataGridview1.EndEdit()
        _PersonalNoMappings.SetHoldInView()
        ' A row added here would leave the filtered view at once, so none can be added meanwhile.
        ToolStripButtonAddRow.Enabled = False
        _PersonalNoMappingsView.RowFilter = "HoldInView=True"
    End Sub

    Private Sub ToolStripButtonRemoveFilter_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRemoveFilter.Click
        DataGridview1.EndEdit()
        ' The filter goes first, so the held rows stay in the grid while their flags are reset.
        _PersonalNoMappingsView.RowFilter = ""
        _PersonalNoMappings.ResetHoldInView()
        ToolStripButtonAddRow.Enabled = True
    End Sub

    Private Sub ToolStripButtonToExcel_Click(sender As Object, e As EventArgs) Handles ToolStripButtonToExcel.Click
        Try
            clsUniversal.DataGridViewToExcel(DataGridview1, True)
        Catch ex As Exception
            _Messenger.Message(824).Show(ex.Message)
        End Try
    End Sub
End Class
