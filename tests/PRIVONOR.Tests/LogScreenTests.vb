Imports System.IO
Imports System.Reflection

Public Class LogScreenTests

    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so every test gets its own converter,
    ''' session and log.
    ''' </summary>
    Private ReadOnly _Converter As clsConverterBase = NewSession()
    Private ReadOnly _Log As clsLog = _Converter.Session.Log

    Private Function Open() As frmLog
        Return OpenScreen(Of frmLog)(_Converter.Session)
    End Function

    ''' <summary>
    ''' Setting CurrentCell moves the grid's current row to Index; the toolbar buttons in these
    ''' tests act on that row.
    ''' </summary>
    Private Shared Sub SelectRow(Screen As frmLog, Index As Integer)
        Screen.DataGridview1.CurrentCell = Screen.DataGridview1.Rows(Index).Cells("LogID")
    End Sub

    ''' <summary>
    ''' Reads the LogEntry text of each grid row in display order, so the asserts see what the
    ''' filter leaves visible.
    ''' </summary>
    Private Shared Function ShownEntries(Screen As frmLog) As String()
        Return Screen.DataGridview1.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells("LogEntry").Value.ToString).ToArray
    End Function

    ''' <summary>
    ''' Of the five entries, SetDone marks the two logged for the February workbook. The filter must
    ''' then keep only the warning and the failure that are still open, dropping the info line and
    ''' the done ones. Removing the filter restores all five in the order they were added.
    ''' </summary>
    <Fact>
    Public Sub FilterShowsOpenWarningsAndFailures_RemoveShowsAll()
        _Log.AddLogEntry(clsLog.LogTypeID.Info, "Import gestartet", "", "", "")
        _Log.AddLogEntry(clsLog.LogTypeID.Warning, "offen", "/m/Januar.xlsx", "Januar.xlsx", "Meier")
        _Log.AddLogEntry(clsLog.LogTypeID.Warning, "erledigt", "/m/Februar.xlsx", "Februar.xlsx", "Meier")
        _Log.AddLogEntry(clsLog.LogTypeID.Failure, "Fehler", "/m/Januar.xlsx", "Januar.xlsx", "Schulz")
        _Log.AddLogEntry(clsLog.LogTypeID.Failure, "Fehler erledigt", "/m/Februar.xlsx", "Februar.xlsx", "Schulz")
        _Log.SetDone("/m/Februar.xlsx")
        Dim Screen As frmLog = Open()

        Screen.ToolStripButtonSetFilter.PerformClick()
        Assert.Equal({"offen", "Fehler"}, ShownEntries(Screen))

        Screen.ToolStripButtonRemoveFilter.PerformClick()
        Assert.Equal({"Import gestartet", "offen", "erledigt", "Fehler", "Fehler erledigt"}, ShownEntries(Screen))
    End Sub

    ''' <summary>
    ''' Row 2 is the failure logged for the January workbook. Answering No to message 852 must
    ''' change nothing. Answering Yes must mark both January entries (rows 0 and 2) as done and
    ''' leave the February warning open.
    ''' </summary>
    <Fact>
    Public Sub DoneMarksEveryEntryOfTheSelectedWorkbookOnlyAfterYes()
        _Log.AddLogEntry(clsLog.LogTypeID.Warning, "w1", "/m/Januar.xlsx", "Januar.xlsx", "Meier")
        _Log.AddLogEntry(clsLog.LogTypeID.Warning, "w2", "/m/Februar.xlsx", "Februar.xlsx", "Meier")
        _Log.AddLogEntry(clsLog.LogTypeID.Failure, "f1", "/m/Januar.xlsx", "Januar.xlsx", "Schulz")
        Dim DoneFlags = Function() _Converter.Session.DataSet.tabLog.OrderBy(Function(R) R.LogID).Select(Function(R) R.Done).ToArray
        Dim Screen As frmLog = Open()
        SelectRow(Screen, 2)

        Dim Shown As List(Of Integer) = RecordMessages(MsgBoxResult.No)
        Screen.ToolStripButtonSetDone.PerformClick()
        Assert.Equal({852}, Shown)
        Assert.Equal({False, False, False}, DoneFlags())

        ' Here only the answer, Yes, matters; the message that is asked is not checked again.
        RecordMessages(MsgBoxResult.Yes)
        Screen.ToolStripButtonSetDone.PerformClick()
        Assert.Equal({True, False, True}, DoneFlags())
    End Sub

    ''' <summary>
    ''' Rows 0 to 3 cover an existing sheet, a missing workbook, a missing sheet in an existing
    ''' workbook and an entry with an empty sheet name. Row 0 opens the sheet without a message,
    ''' while rows 1, 2 and 3 give 844, 846 and 843 in that order.
    ''' </summary>
    <Fact>
    Public Sub ShowWorksheetOpensTheLoggedSheetOnce_MissingFileOrSheetAndEmptyRowAreReported()
        Dim Book As String = Path.Combine(NewFolder(), "Januar.xlsx")
        Workbooks.Make(Book, "Meier", New Object(,) {{"Lohnabrechnung 01/2024"}})
        _Log.AddLogEntry(clsLog.LogTypeID.Warning, "Blatt vorhanden", Book, "Januar.xlsx", "Meier")
        _Log.AddLogEntry(clsLog.LogTypeID.Warning, "Mappe fehlt", Book.Replace("Januar", "Februar"), "Februar.xlsx", "Meier")
        _Log.AddLogEntry(clsLog.LogTypeID.Warning, "Blatt fehlt", Book, "Januar.xlsx", "Schulz")
        _Log.AddLogEntry(clsLog.LogTypeID.Info, "ohne Blatt", Book, "Januar.xlsx", "")
        Dim Screen As frmLog = Open()

        Dim Shown As List(Of Integer) = RecordMessages()
        For Row As Integer = 0 To 3
            SelectRow(Screen, Row)
            Screen.ToolStripButtonShowWorkSheet.PerformClick()
        Next

        Assert.Equal({844, 846, 843}, Shown)
        ' The Excel instance is held in the session's private _Excel field, so it is read by
        ' reflection to check that it is visible and holds exactly one workbook.
        Dim Excel As Microsoft.Office.Interop.Excel.Application = CType(GetType(clsSession).GetField("_Excel", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(_Converter.Session), Microsoft.Office.Interop.Excel.Application)
        Assert.True(Excel.Visible)
        ' The workbook opened for the first entry is used again for the third
        Assert.Equal(1, Excel.Workbooks.Count)
        Assert.Equal(Book, Excel.Workbooks(1).FullName)
    End Sub

    ''' <summary>
    ''' Row 0 must raise SourceFileWageBookingsNeeded once, with the workbook's file name rather
    ''' than its full path. Row 1 has no workbook, so it raises nothing and gives message 856.
    ''' </summary>
    <Fact>
    Public Sub ShowWageBookingsAsksForTheWorkbookByName_EntryWithoutWorkbookIsReported()
        _Log.AddLogEntry(clsLog.LogTypeID.Warning, "Wert ungültig", "/m/Januar.xlsx", "Januar.xlsx", "Meier")
        _Log.AddLogEntry(clsLog.LogTypeID.Info, "Zusammenfassung", "", "", "")
        Dim Asked As New List(Of String)
        AddHandler _Converter.Session.SourceFileWageBookingsNeeded, Sub(Name) Asked.Add(Name)
        Dim Screen As frmLog = Open()

        Dim Shown As List(Of Integer) = RecordMessages()
        For Row As Integer = 0 To 1
            SelectRow(Screen, Row)
            Screen.ToolStripButtonShowWageBookings.PerformClick()
        Next

        Assert.Equal({"Januar.xlsx"}, Asked)
        Assert.Equal({856}, Shown)
    End Sub

End Class
