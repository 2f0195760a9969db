' Shows the entries of a clsLog object in a grid inside a borderless child form that fills its
' host, and lets the user act on the selected entry. The constructor takes the log, finds its
' session and messenger through the Parent chain, and binds the grid to the log's DataView. The
' toolbar buttons and the F1/F4 keys work on that same view and on the grid's current row: they
' filter for open problems, open the entry's worksheet, request wage bookings from the session,
' and mark entries done. CellFormatting turns numeric log types into German labels.
Imports System.Data
Imports ixnoviaUniversal
Friend Class frmLog


    Private _Session As clsSession = Nothing
    Private _Log As clsLog = Nothing
    ''' <summary>
    ''' The view the grid is bound to. The filter buttons change its RowFilter, so the grid follows
    ''' without being rebound, and it stays Nothing until SetDataBindings has run.
    ''' </summary>
    Private _LogView As DataView = Nothing
    Private _Messenger As Messenger = Nothing
    Private _HasShown As Boolean = False

    Friend Sub New(ByVal LogicObject As clsLog)
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        'Added by Programmer
        TopLevel = False
        Dock = DockStyle.Fill
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' KeyPreview passes F1/F4 to the form's KeyDown even while the grid has focus.
        KeyPreview = True

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _Log = LogicObject
        _Session = _Log.Parent
        _Messenger = _Session.Parent.Messenger
        ' This must run after _Log is assigned, because binding reads the view from it.
        SetDataBindings()
    End Sub

    Private Sub SetDataBindings()

        _LogView = _Log.LogView(String.Empty)

        With DataGridview1
            ' With automatic columns off and the collection cleared, only the columns defined
            ' below appear, and each DataPropertyName must match a column of the view's table.
            .AutoGenerateColumns = False
            .DataSource = _LogView
            .Columns.Clear()
            .MultiSelect = False
            .RowTemplate.MinimumHeight = 25
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells

            Dim c As DataGridViewTextBoxColumn
            Dim cb As DataGridViewCheckBoxColumn
            Dim fc As DataGridViewColumn

            c = New DataGridViewTextBoxColumn()
            c.Name = "LogID"
            c.DataPropertyName = "LogID"

            c.HeaderText = "Eintrag-Nr."
            ' fc is a base-class alias, so the header, alignment, width and read-only settings use
            ' the same code for text and check-box columns.
            fc = c

            fc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            fc.CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            fc.Width = 80
            fc.ReadOnly = True
            .Columns.Add(c)


            ' Done is the only editable column, and ticking it writes through the view into the
            ' underlying row.
            cb = New DataGridViewCheckBoxColumn()
            cb.HeaderText = "Erledigt"
            cb.Name = "Done"
            cb.DataPropertyName = "Done"
            cb.FlatStyle = FlatStyle.Flat
            fc = cb

            fc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            fc.CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            fc.Width = 60
            fc.ReadOnly = False
            .Columns.Add(cb)


            c = New DataGridViewTextBoxColumn()
            c.Name = "LogType"
            c.DataPropertyName = "LogType"

            c.HeaderText = "Art"
            fc = c

            fc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            fc.CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            fc.Width = 90
            fc.ReadOnly = True
            .Columns.Add(c)


            c = New DataGridViewTextBoxColumn()
            c.Name = "XLSFileName"
            c.DataPropertyName = "XLSFileName"

            c.HeaderText = "Arbeitsmappe"
            fc = c

            fc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            fc.CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            fc.Width = 350
            fc.ReadOnly = True
            .Columns.Add(c)


            c = New DataGridViewTextBoxColumn()
            c.Name = "XLSWorkSheetName"
            c.DataPropertyName = "XLSWorkSheetName"

            c.HeaderText = "Tabellenblatt"
            fc = c

            fc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            fc.CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            fc.Width = 190
            fc.ReadOnly = True
            .Columns.Add(c)

            ' This column is hidden but must stay in the grid, because the worksheet and set-done
            ' handlers read the full path from it by name.
            c = New DataGridViewTextBoxColumn()
            c.Name = "XLSFullFileName"
            c.DataPropertyName = "XLSFullFileName"

            c.HeaderText = "Pfad + Arbeitsmappe"
            fc = c

            fc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            fc.CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            fc.Width = 10
            fc.ReadOnly = True
            fc.Visible = False
            .Columns.Add(c)


            c = New DataGridViewTextBoxColumn()
            c.Name = "LogEntry"
            c.DataPropertyName = "LogEntry"

            c.HeaderText = "Meldung"
            fc = c

            fc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            fc.CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            fc.Width = 450
            fc.ReadOnly = True
            .Columns.Add(c)
        End With
    End Sub

    Friend ReadOnly Property LogicObject As clsLog
        Get
            Return _Log
        End Get
    End Property

    ''' <summary>
    ''' Runs on both Shown and VisibleChanged, and moves focus to the grid when the form is visible
    ''' or while _HasShown is False.
    ''' </summary>
    Private Sub frmLog_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.Shown, Me.VisibleChanged
        Dim SetFocus As Boolean

        SetFocus = False

        If _HasShown = False Then SetFocus = True
        If Visible Then SetFocus = True

        If SetFocus Then DataGridview1.Focus()
    End Sub

    ''' <summary>
    ''' The click handlers ignore sender and e, so they can be called with Nothing here.
    ''' </summary>
    Private Sub frmLog_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e Is Nothing Then Exit Sub
        If e.KeyCode = Keys.F1 Then ToolStripButtonShowWorkSheet_Click(Nothing, Nothing)
        If e.KeyCode = Keys.F4 Then ToolStripButtonShowWageBookings_Click(Nothing, Nothing)
    End Sub

    Private Sub ToolStripButtonSetFilter_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSetFilter.Click
        Dim NewFilter As String

        If _LogView Is Nothing Then Exit Sub

        ' The filter string is built from the enum's integer values as "(LogType=w OR  LogType=f)
        ' AND Done=False", keeping only warnings and failures that are not yet ticked. The doubled
        ' space is harmless to the DataView expression parser.
        NewFilter = "(LogType=" + Convert.ToInt32(clsLog.LogTypeID.Warning).ToString + " OR " + " LogType=" + Convert.ToInt32(clsLog.LogTypeID.Failure).ToString + ") AND Done=False"
        _LogView.RowFilter = NewFilter

    End Sub

    Private Sub ToolStripButtonRemoveFilter_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRemoveFilter.Click
        If _LogView Is Nothing Then Exit Sub
        ' An empty RowFilter shows every row again.
        _LogView.RowFilter = ""
    End Sub

    ''' <summary>
    ''' Each check runs only if the previous one passed. No current row shows message 842, and an
    ''' empty path or sheet shows 843. Otherwise the session opens the sheet. Its exceptions are
    ''' mapped by type to 844–846, and anything else goes to 824 with the exception text.
    ''' </summary>
    Private Sub ToolStripButtonShowWorkSheet_Click(sender As Object, e As EventArgs) Handles ToolStripButtonShowWorkSheet.Click
        Dim DataOK As Boolean = True
        Dim XLSFileName As String = ""
        Dim WorkSheetName As String = ""
        Dim gRow As DataGridViewRow

        Try
            gRow = DataGridview1.CurrentRow
            If gRow Is Nothing Then
                DataOK = False
                _Messenger.Message(842).Show()
            End If

            If DataOK Then
                ' A DBNull cell becomes an empty string here and fails the 843 check. A Nothing
                ' value throws instead and ends up in the generic 824 branch.
                XLSFileName = gRow.Cells("XLSFullFileName").Value.ToString.Trim
                WorkSheetName = gRow.Cells("XLSWorksheetName").Value.ToString.Trim

                ' Or evaluates both sides, which is harmless because both strings are already
                ' non-null.
                If XLSFileName.Length = 0 Or WorkSheetName.Length = 0 Then
                    DataOK = False
                    _Messenger.Message(843).Show()
                End If

            End If

            If DataOK Then
                _Session.ShowWorkSheet(XLSFileName, WorkSheetName)
            End If

        Catch ex As Exception
            Dim Handled As Boolean = False

            If TypeOf ex Is clsSession.XLSFileNotFoundException Then
                Handled = True
                ' XLSFileName is the full path here, so the message shows the whole path.
                _Messenger.Message(844).Show(XLSFileName)
            End If

            If TypeOf ex Is clsSession.CanNotOpenXLSFileException Then
                Handled = True
                _Messenger.Message(845).Show(XLSFileName)
            End If

            If TypeOf ex Is clsSession.WorkSheetNotFoundException Then
                Handled = True
                _Messenger.Message(846).Show(WorkSheetName)
            End If

            If Handled = False Then
                _Session.Parent.Messenger.Message(824).Show(ex.Message)
            End If

        End Try
    End Sub

    Friend Event ShowWageBookings(ByVal XLSFileName As String)
    ''' <summary>
    ''' Validates the current row (855 if there is none) and the short file name (856 if empty),
    ''' then hands the name to the session. There is no Try, so exceptions from the session
    ''' propagate to the caller.
    ''' </summary>
    Private Sub ToolStripButtonShowWageBookings_Click(sender As Object, e As EventArgs) Handles ToolStripButtonShowWageBookings.Click
        Dim DataOK As Boolean = True
        Dim XLSFileName As String = ""

        If DataGridview1.CurrentRow Is Nothing Then
            DataOK = False
            _Messenger.Message(855).Show()
        End If

        'Dateiname Lesen
        If DataOK Then
            ' EditedFormattedValue gives the displayed text, including any pending edit, rather
            ' than the stored value.
            XLSFileName = DataGridview1.CurrentRow.Cells("XLSFileName").EditedFormattedValue.ToString.Trim
            If XLSFileName.Length = 0 Then
                DataOK = False
                _Messenger.Message(856).Show()
            End If
        End If

        If DataOK Then
            Me._Session.OnSourceFileWageBookingsNeeded(XLSFileName)
        End If

    End Sub

    ''' <summary>
    ''' Needs a current row (842) and a non-empty full path (843), then asks for confirmation with
    ''' 852 showing the short name. Any exception, including one from SetDone, shows 853 with its
    ''' text.
    ''' </summary>
    Private Sub ToolStripButtonSetDone_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSetDone.Click
        Dim DataOK As Boolean = True
        Dim XLSFullFileName As String = ""
        Dim XLSFileName As String = ""
        Dim gRow As DataGridViewRow
        Dim Answer As MsgBoxResult

        Try
            gRow = DataGridview1.CurrentRow
            If gRow Is Nothing Then
                DataOK = False
                _Messenger.Message(842).Show()
            End If

            If DataOK Then
                XLSFullFileName = gRow.Cells("XLSFullFileName").Value.ToString.Trim
                XLSFileName = gRow.Cells("XLSFileName").Value.ToString.Trim

                If XLSFullFileName.Length = 0 Then
                    DataOK = False
                    _Messenger.Message(843).Show()
                End If

            End If

            If DataOK Then
                Answer = _Messenger.Message(852).Show(XLSFileName)
                ' Any answer other than Yes, such as No or Cancel, aborts without changes.
                If Not Answer = MsgBoxResult.Yes Then
                    DataOK = False
                End If
            End If

            If DataOK Then
                ' Passes the workbook's full path rather than the row's LogID, so clsLog decides
                ' which entries that path covers.
                _Log.SetDone(XLSFullFileName)
            End If

        Catch ex As Exception
            _Messenger.Message(853).Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Only the LogType column is translated. Other columns, and log types outside the three cases,
    ''' leave FormattingApplied False, so the grid uses its default formatting.
    ''' </summary>
    Private Sub DataGridview1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridview1.CellFormatting
        Dim DataOK As Boolean = True
        Dim gCell As DataGridViewCell = Nothing
        e.FormattingApplied = False

        ' Header cells have an index of -1 and are skipped, as are null values.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then DataOK = False
        If DataOK Then
            If e.Value Is Nothing Then DataOK = False
        End If

        If DataOK Then
            Try
                ' If the lookup fails, the empty Catch leaves gCell Nothing, and the next line
                ' stops formatting.
                gCell = DataGridview1.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Catch ex As Exception

            End Try
            If gCell Is Nothing Then DataOK = False
        End If

        If DataOK Then
            Select Case gCell.OwningColumn.Name
                Case "LogType"
                    ' The raw cell value is cast to the enum, so a stored Warning value is
                    ' displayed as "Warnung" instead of its number.
                    Select Case CType(e.Value, clsLog.LogTypeID)
                        Case clsLog.LogTypeID.Info
                            e.Value = "Information"
                            e.FormattingApplied = True
                        Case clsLog.LogTypeID.Warning
                            e.Value = "Warnung"
                            e.FormattingApplied = True
                        Case clsLog.LogTypeID.Failure
                            e.Value = "Fehler"
                            e.FormattingApplied = True
                    End Select
                Case Else
            End Select

        End If
    End Sub
End Class
