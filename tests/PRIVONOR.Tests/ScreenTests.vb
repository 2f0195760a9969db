''' <summary>
''' The screens of the wage bookings and of the two mappings, opened through clsMainTreeview.Build.
''' </summary>
Public Class ScreenTests

    ''' <summary>
    ''' Each test gets its own converter with an open session; its data set is filled before the
    ''' screen is opened, so the grid binds to those rows.
    ''' </summary>
    Private ReadOnly _Converter As clsConverterBase = NewSession()
    Private ReadOnly _Data As dtsSession = _Converter.Session.DataSet

    ''' <summary>
    ''' Values come back in display order, without the grid's new-row line, so the asserts see the
    ''' rows after sorting and filtering.
    ''' </summary>
    Private Shared Function Shown(Grid As DataGridView, Field As String) As String()
        Return Grid.Rows.Cast(Of DataGridViewRow).Where(Function(R) Not R.IsNewRow).Select(Function(R) R.Cells(Field).Value.ToString).ToArray
    End Function

    ''' <summary>
    ''' Types Text into the cell, then moves to the same column of the other row: the cell and the row
    ''' are left.
    ''' </summary>
    Private Shared Sub Edit(Grid As DataGridView, Row As Integer, Field As String, Text As String)
        ' Only two rows are assumed: 1 - Row switches between 0 and 1.
        Grid.CurrentCell = Grid.Rows(Row).Cells(Field)
        Grid.BeginEdit(True)
        Grid.EditingControl.Text = Text
        ' Moving to the other row commits the edit and leaves the row, which runs the cell and row
        ' checks.
        Grid.CurrentCell = Grid.Rows(1 - Row).Cells(Field)
    End Sub

    Private Function MessageText(ID As Integer) As String
        Return _Converter.Messenger.Message(ID).Text()
    End Function

    <Fact>
    Public Sub PersonalNoMappings_InvalidAddisonNoIsMarkedAndShown_FaultyRowsAloneAreHeldInView()
        _Data.tabPersonalNoMappings.AddtabPersonalNoMappingsRow("A1", 1001, "Max Muster", False, False, 0, 0, False)
        _Data.tabPersonalNoMappings.AddtabPersonalNoMappingsRow("B2", 1002, "Eva Muster", False, False, 0, 0, False)
        Dim Screen As frmPersonalNoMappings = OpenScreen(Of frmPersonalNoMappings)(_Converter.Session)
        Dim Grid As DataGridView = Screen.DataGridview1
        Assert.Equal({"A1", "B2"}, Shown(Grid, "PersonalNoOrigin"))

        Dim Messages As List(Of Integer) = RecordMessages()
        ' Addison number 0 on row A1 shows message 789 once, as the row is left.
        Edit(Grid, 0, "PersonalNoAddison", "0")

        Assert.Equal({789}, Messages)
        ' Refresh makes the grid pick up the marks before their texts are read.
        Grid.Refresh()
        Assert.Equal(MessageText(789), Grid.Rows(0).Cells("PersonalNoAddison").ErrorText)
        ' The cell carries 789 and the row carries 790.
        Assert.Equal(MessageText(790), Grid.Rows(0).ErrorText)

        ' The filter leaves only the held row, A1; removing it brings B2 back.
        Screen.ToolStripButtonSetFilter.PerformClick()
        Assert.Equal({"A1"}, Shown(Grid, "PersonalNoOrigin"))
        Screen.ToolStripButtonRemoveFilter.PerformClick()
        Assert.Equal({"A1", "B2"}, Shown(Grid, "PersonalNoOrigin"))
    End Sub

    <Fact>
    Public Sub CostCenterMappings_DuplicateOriginFailsTheRowCheck_RowIsMarkedAndHeldInView()
        _Data.tabCostCenterMappings.AddtabCostCenterMappingsRow("kst10", 10, False, 0, 0, False)
        _Data.tabCostCenterMappings.AddtabCostCenterMappingsRow("kst20", 20, False, 0, 0, False)
        Dim Screen As frmCostCenterMappings = OpenScreen(Of frmCostCenterMappings)(_Converter.Session)
        Dim Grid As DataGridView = Screen.DataGridview1
        Assert.Equal({"kst10", "kst20"}, Shown(Grid, "CostCenterOrigin"))

        Dim Messages As List(Of Integer) = RecordMessages()
        ' "KST10" on row 1 clashes with "kst10" at 0/0 once lower-cased.
        Edit(Grid, 1, "CostCenterOrigin", "KST10")

        Assert.Equal({796}, Messages)
        Dim Row As dtsSession.tabCostCenterMappingsRow = _Data.tabCostCenterMappings.First(Function(R) R.CostCenterAddison = 20)
        ' The duplicate mark is put on ValidFromMonth, not on the origin column, and the row error
        ' carries the same text.
        Assert.Equal(MessageText(796), Row.GetColumnError("ValidFromMonth"))
        Assert.Equal(MessageText(796), Row.RowError)

        Screen.ToolStripButtonSetFilter.PerformClick()
        ' Only the edited row is held, so the filter drops the "kst10" row that it duplicates.
        Assert.Equal({"KST10"}, Shown(Grid, "CostCenterOrigin"))
    End Sub

    <Fact>
    Public Sub CostCenterMappings_RowAddedAndItsSortColumnsTyped_RowsStayInPlaceAndPassTheChecks()
        _Data.tabCostCenterMappings.AddtabCostCenterMappingsRow("kst20", 20, False, 1, 2019, False)
        Dim Screen As frmCostCenterMappings = OpenScreen(Of frmCostCenterMappings)(_Converter.Session)
        Dim Grid As DataGridView = Screen.DataGridview1
        Dim Messages As List(Of Integer) = RecordMessages()

        ' Cell by cell as with Tab; in a sorted view the new row would move while the next cell is entered.
        Screen.ToolStripButtonAddRow.PerformClick()
        For Each Typed As String() In {({"CostCenterOrigin", "kst10"}), ({"CostCenterAddison", "10"}), ({"ValidFromMonth", "3"}), ({"ValidFromYear", "2020"})}
            Grid.CurrentCell = Grid.Rows(1).Cells(Typed(0))
            Grid.BeginEdit(True)
            Grid.EditingControl.Text = Typed(1)
        Next
        ' Leaving the new row through Edit also sets row 0's year to 2021, so the sort columns of
        ' both rows have changed.
        Edit(Grid, 0, "ValidFromYear", "2021")

        Assert.Empty(Messages)
        ' Both rows stay in place: kst20 first, kst10 second.
        Assert.Equal({"kst20", "kst10"}, Shown(Grid, "CostCenterOrigin"))
        Assert.Equal({"2021", "2020"}, Shown(Grid, "ValidFromYear"))
        Dim Added As dtsSession.tabCostCenterMappingsRow = _Data.tabCostCenterMappings.Single(Function(R) R.CostCenterOrigin = "kst10")
        ' The new row kept the Addison number and month typed into it.
        Assert.Equal({10, 3}, {Added.CostCenterAddison, Added.ValidFromMonth})
    End Sub

    <Fact>
    Public Sub CostCenterMappings_CurrentRowDeleted_LeavesGridAndTable_RowChecksGoOn()
        With _Data.tabCostCenterMappings
            .AddtabCostCenterMappingsRow("kst10", 10, False, 0, 0, False)
            .AddtabCostCenterMappingsRow("kst20", 20, False, 0, 0, False)
            .AddtabCostCenterMappingsRow("kst30", 30, False, 0, 0, False)
            ' Committed rows are not removed by a plain Delete but kept as Deleted, so the table
            ' assert below shows that the button also takes the row out of the table.
            .AcceptChanges()
        End With
        Dim Screen As frmCostCenterMappings = OpenScreen(Of frmCostCenterMappings)(_Converter.Session)
        Dim Grid As DataGridView = Screen.DataGridview1
        Dim Messages As List(Of Integer) = RecordMessages()

        ' The kst20 row is current when the delete button is clicked.
        Grid.CurrentCell = Grid.Rows(1).Cells("CostCenterAddison")
        Screen.ToolStripButtonDeleteRow.PerformClick()

        ' Under Mono the grid kept a blank row when the row check ran on the row being removed.
        Assert.Equal({"kst10", "kst30"}, Shown(Grid, "CostCenterOrigin"))
        ' The current cell stays on index 1, now the kst30 row.
        Assert.Equal(1, Grid.CurrentCell.RowIndex)
        Assert.Equal({"kst10", "kst30"}, _Data.tabCostCenterMappings.Select(Function(R) R.CostCenterOrigin))
        Assert.Empty(Messages)

        ' The duplicate check reads the whole table, which holds no deleted row.
        Edit(Grid, 1, "CostCenterOrigin", "KST10")
        ' Editing after the delete still raises the duplicate message exactly once.
        Assert.Equal({796}, Messages)
    End Sub

    <Fact>
    Public Sub WageBookings_FiltersCombine_ShowSourceFile_LANoWithoutAmountIsMarked_Counts()
        With _Data.tabWageBookings
            ' Only Max2 has a remark, and only Eva2 has the last flag set; the label starts at
            ' four bookings, one to rework and one with a remark only.
            .AddtabWageBookingsRow(1001, "Max Muster", False, 100, 50D, 0D, 0D, 12, "", "/m/Januar.xlsx", "Januar.xlsx", "Max1", 1, 2024, False, False)
            .AddtabWageBookingsRow(1001, "Max Muster", False, 0, 0D, 0D, 0D, 12, "krank", "/m/Januar.xlsx", "Januar.xlsx", "Max2", 1, 2024, False, False)
            .AddtabWageBookingsRow(1002, "Eva Muster", False, 100, 70D, 0D, 0D, 12, "", "/m/Februar.xlsx", "Februar.xlsx", "Eva1", 2, 2024, False, False)
            .AddtabWageBookingsRow(1002, "Eva Muster", False, 0, 0D, 0D, 0D, 12, "", "/m/Februar.xlsx", "Februar.xlsx", "Eva2", 1, 2024, False, True)
        End With
        Dim Screen As frmWageBookings = OpenScreen(Of frmWageBookings)(_Converter.Session)
        Dim Grid As DataGridView = Screen.DataGridview1
        Assert.Equal({"Max1", "Max2", "Eva1", "Eva2"}, Shown(Grid, "SourceWorksheet"))
        Assert.Equal("Lohnbuchungen: 4   nachzuarbeiten: 1   nur mit Bemerkung: 1", Screen.ToolStripLabelCounts.Text)

        ' Workbooks: all, Februar, Januar; periods: all, 1/2024, 2/2024
        Screen.ToolStripComboBoxSourceFile.SelectedIndex = 1
        ' Februar plus 1/2024 leaves only Eva2.
        Screen.ToolStripComboBoxPeriod.SelectedIndex = 1
        Assert.Equal("1 / 2024", Screen.ToolStripComboBoxPeriod.Text)
        Assert.Equal({"Eva2"}, Shown(Grid, "SourceWorksheet"))

        ' ShowSourceFile selects the Januar workbook in the combo box, which gives its two
        ' bookings.
        Screen.ShowSourceFile("Januar.xlsx")
        Assert.Equal("Januar.xlsx", Screen.ToolStripComboBoxSourceFile.Text)
        Assert.Equal({"Max1", "Max2"}, Shown(Grid, "SourceWorksheet"))

        Dim Messages As List(Of Integer) = RecordMessages()
        ' LA number 200 on Max2, which has amount 0, raises 822 on Amount, and Max2 no longer
        ' counts as a booking with a remark only.
        Edit(Grid, 1, "LANo", "200")

        Assert.Equal({822}, Messages)
        Dim Row As dtsSession.tabWageBookingsRow = _Data.tabWageBookings.First(Function(R) R.SourceWorksheet = "Max2")
        Assert.Equal(MessageText(822), Row.GetColumnError("Amount"))
        Assert.Equal("Lohnbuchungen: 4   nachzuarbeiten: 1   nur mit Bemerkung: 0", Screen.ToolStripLabelCounts.Text)

        ' The filter leaves only the marked Max2; removing it brings back all four, so the
        ' workbook and period selections are cleared too.
        Screen.ToolStripButtonSetFilter.PerformClick()
        Assert.Equal({"Max2"}, Shown(Grid, "SourceWorksheet"))
        Screen.ToolStripButtonRemoveFilter.PerformClick()
        Assert.Equal(4, Shown(Grid, "SourceWorksheet").Length)
    End Sub

    <Fact>
    Public Sub CostCenterMappings_NachExcel_ShowsTheVisibleColumnsInExcel()
        _Data.tabCostCenterMappings.AddtabCostCenterMappingsRow("kst10", 10, False, 0, 0, False)
        Dim Screen As frmCostCenterMappings = OpenScreen(Of frmCostCenterMappings)(_Converter.Session)
        Dim Messages As List(Of Integer) = RecordMessages()
        Dim Output As New IO.StringWriter
        Dim StandardOutput As IO.TextWriter = Console.Out
        ' The export's output is read from the console, where "kst10" and "10" must appear
        ' tab-separated and no message may be shown.
        Console.SetOut(Output)
        Try
            Screen.ToolStripButtonToExcel.PerformClick()
        Finally
            ' The real console writer is put back in Finally, so later tests write to it even if
            ' the click throws.
            Console.SetOut(StandardOutput)
        End Try

        Assert.Empty(Messages)
        Assert.Contains("kst10" & vbTab & "10", Output.ToString)
    End Sub

End Class
