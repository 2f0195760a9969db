Imports ixnoviaUniversal
Friend Class frmWageBookings

    Private _WageBookings As clsWageBookings = Nothing
    Private WithEvents _WageBookingsView As DataView = Nothing
    Private _WagePeriods As DataView = Nothing
    Private _Messenger As Messenger = Nothing
    Private _LastRow As DataGridViewRow = Nothing
    Private _OnlyFaulty As Boolean = False

    Friend Sub New(ByVal LogicObject As clsWageBookings)
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        'Added by Programmer
        TopLevel = False
        Dock = DockStyle.Fill
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        KeyPreview = True

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _WageBookings = LogicObject
        _Messenger = _WageBookings.Parent.Parent.Messenger
        SetDataBindings()
    End Sub

    Private Sub SetDataBindings()
        _WageBookingsView = _WageBookings.WageBookingsView("")
        ' Bookings come from the import only, so the grid adds no rows.
        clsUniversal.BindGrid(DataGridview1, _WageBookingsView)

        clsUniversal.AddGridColumn(DataGridview1, "WageBookingID", "Nr.", 0)
        clsUniversal.AddGridColumn(DataGridview1, "PeriodMonth", "Monat", 50)
        clsUniversal.AddGridColumn(DataGridview1, "PeriodYear", "Jahr", 50)
        clsUniversal.AddGridColumn(DataGridview1, "PersonalNo", "Pers.-Nr.", 70)
        clsUniversal.AddGridColumn(DataGridview1, "CoworkerName", "Mitarbeiter", 180)
        clsUniversal.AddGridColumn(DataGridview1, "IsTemporaryCoworker", "Aushilfe", 60)
        clsUniversal.AddGridColumn(DataGridview1, "CostCenter", "Kostenstelle", 80)
        clsUniversal.AddGridColumn(DataGridview1, "LANo", "Lohnart", 60)
        clsUniversal.AddGridColumn(DataGridview1, "Amount", "Betrag", 80)
        clsUniversal.AddGridColumn(DataGridview1, "Hours", "Stunden", 70)
        clsUniversal.AddGridColumn(DataGridview1, "Days", "Tage", 60)
        clsUniversal.AddGridColumn(DataGridview1, "Remarks", "Bemerkungen", 250)
        clsUniversal.AddGridColumn(DataGridview1, "NoWageMapping", "Ohne Lohnart-Überltg.", 90).ReadOnly = True
        clsUniversal.AddGridColumn(DataGridview1, "SourceFile", "Arbeitsmappe", 200).ReadOnly = True
        clsUniversal.AddGridColumn(DataGridview1, "SourceWorksheet", "Tabellenblatt", 150).ReadOnly = True
        clsUniversal.AddGridColumn(DataGridview1, "HoldInView", "Festgehalten", 0)

        ' The blank first workbook entry stands for all workbooks; without a workbook the list stays
        ' empty. The first period entry stands for all periods.
        Dim XLSFiles As DataView = _WageBookings.XLSFileList()
        If XLSFiles IsNot Nothing Then
            For Each drv As DataRowView In XLSFiles
                ToolStripComboBoxSourceFile.Items.Add(drv("SourceFile").ToString)
            Next
            ToolStripComboBoxSourceFile.SelectedIndex = 0
        End If

        _WagePeriods = _WageBookings.WagePeriods
        ToolStripComboBoxPeriod.Items.Add("alle")
        For Each drv As DataRowView In _WagePeriods
            ToolStripComboBoxPeriod.Items.Add(drv("PeriodInfo").ToString)
        Next
        ToolStripComboBoxPeriod.SelectedIndex = 0

        RefreshCounts()
    End Sub

    Friend ReadOnly Property LogicObject As clsWageBookings
        Get
            Return _WageBookings
        End Get
    End Property

    ''' <summary>
    ''' Selects the workbook in the filter, for all periods. The main window calls it when the log
    ''' asks for a workbook's bookings.
    ''' </summary>
    Friend Sub ShowSourceFile(SourceFile As String)
        ToolStripComboBoxPeriod.SelectedIndex = 0
        ToolStripComboBoxSourceFile.SelectedIndex = ToolStripComboBoxSourceFile.Items.IndexOf(SourceFile)
    End Sub

    ''' <summary>
    ''' Combines the workbook, the period and "Fehlerhafte anzeigen" in the filter of the view.
    ''' </summary>
    Private Sub SetFilter()
        Dim Filter As New List(Of String)
        Dim SourceFile As String

        If _WagePeriods Is Nothing Then Exit Sub

        SourceFile = If(ToolStripComboBoxSourceFile.SelectedItem, "").ToString
        If SourceFile.Length > 0 Then Filter.Add("SourceFile='" & SourceFile.Replace("'", "''") & "'")

        If ToolStripComboBoxPeriod.SelectedIndex > 0 Then
            With _WagePeriods(ToolStripComboBoxPeriod.SelectedIndex - 1)
                Filter.Add("PeriodMonth=" & .Item("PeriodMonth").ToString & " AND PeriodYear=" & .Item("PeriodYear").ToString)
            End With
        End If

        If _OnlyFaulty Then Filter.Add("HoldInView=True")

        _WageBookingsView.RowFilter = String.Join(" AND ", Filter)
    End Sub

    Private Sub RefreshCounts()
        ToolStripLabelCounts.Text = "Lohnbuchungen: " & _WageBookings.WageBookingsCount.ToString &
            "   nachzuarbeiten: " & _WageBookings.WageBookingsToRework.ToString &
            "   nur mit Bemerkung: " & _WageBookings.WageBookingWithRemarks.ToString
    End Sub

    Private Sub WageBookingsView_ListChanged(sender As Object, e As System.ComponentModel.ListChangedEventArgs) Handles _WageBookingsView.ListChanged
        RefreshCounts()
    End Sub

    Private Sub ToolStripComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripComboBoxSourceFile.SelectedIndexChanged, ToolStripComboBoxPeriod.SelectedIndexChanged
        SetFilter()
    End Sub

    Private Sub DataGridview1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridview1.CellValidating
        _WageBookings.Validate(DataGridview1.Rows(e.RowIndex).Cells(e.ColumnIndex), False)
    End Sub

    ''' <summary>
    ''' A row that has been left is checked with its message; a failed row check stays as a mark on it.
    ''' </summary>
    Private Sub DataGridview1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DataGridview1.CurrentCellChanged
        Dim gRow As DataGridViewRow = clsUniversal.LeftRow(DataGridview1, _LastRow)
        If gRow IsNot Nothing Then clsUniversal.MarkRowError(gRow, _WageBookings.Validate(gRow, True), _Messenger)
    End Sub

    Private Sub DataGridview1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridview1.CellFormatting
        clsUniversal.ShowDataErrors(DataGridview1, e)
    End Sub

    Private Sub ToolStripButtonDeleteRow_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDeleteRow.Click
        ' The view reports the deletion while the row is still counted in its table.
        If clsUniversal.DeleteGridRow(DataGridview1) Then RefreshCounts()
    End Sub

    ''' <summary>
    ''' Delete on a selected row deletes it as the grid would, whose own deleting fails under Mono.
    ''' </summary>
    Private Sub frmWageBookings_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete AndAlso DataGridview1.Focused AndAlso DataGridview1.SelectedRows.Count > 0 Then
            e.Handled = True
            ToolStripButtonDeleteRow_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub ToolStripButtonSetFilter_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSetFilter.Click
        DataGridview1.EndEdit()
        _WageBookings.SetHoldInView()
        _OnlyFaulty = True
        SetFilter()
    End Sub

    Private Sub ToolStripButtonRemoveFilter_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRemoveFilter.Click
        DataGridview1.EndEdit()
        _WageBookings.ResetHoldInView()
        _OnlyFaulty = False
        If ToolStripComboBoxSourceFile.Items.Count > 0 Then ToolStripComboBoxSourceFile.SelectedIndex = 0
        ToolStripComboBoxPeriod.SelectedIndex = 0
        SetFilter()
    End Sub

    Private Sub ToolStripButtonToExcel_Click(sender As Object, e As EventArgs) Handles ToolStripButtonToExcel.Click
        Try
            clsUniversal.DataGridViewToExcel(DataGridview1, True)
        Catch ex As Exception
            _Messenger.Message(824).Show(ex.Message)
        End Try
    End Sub
End Class
