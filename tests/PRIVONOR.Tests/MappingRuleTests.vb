''' <summary>
''' Die Regeln der Personal-Nrn.- und Kostenstellen-Überleitung (clsPersonalNoMappings,
''' clsCostCenterMappings): Suche nach Zeitraum, Platzhalter und die Prüfung der ganzen Tabelle.
''' </summary>
Public Class MappingRuleTests
    Inherits PayrollTestBase

    <Fact>
    Public Sub PersonalNoLookup_TakesTheApplicableEntry_WarnsOnRename_AddsAPlaceholderWhenNoneApplies()
        With Session.DataSet.tabPersonalNoMappings
            ' Arguments are origin number, Addison number, name, temporary-coworker flag, ignore
            ' flag, valid-from month and year; 0/0 marks the undated entry.
            .AddtabPersonalNoMappingsRow("1234", 100, "Max Muster", True, False, 0, 0, False)
            .AddtabPersonalNoMappingsRow("1234", 150, "Max Muster", False, False, 1, 2020, False)
            .AddtabPersonalNoMappingsRow("55", 201, "Erika Muster", False, False, 5, 2019, False)
            .AddtabPersonalNoMappingsRow("55", 202, "Erika Muster", False, False, 2, 2020, False)
            .AddtabPersonalNoMappingsRow("55", 203, "Erika Muster", False, False, 4, 2020, False)
            .AddtabPersonalNoMappingsRow("77", 0, "Hans Meier", False, True, 0, 0, False)
            ' AcceptChanges makes every row Unchanged, so the later RowState checks show whether a
            ' lookup leaves its change committed.
            .AcceptChanges()
        End With
        ' Lookup joins the result fields into one string so that a single assert compares success,
        ' added, Addison number, ignore and temporary flags; the path, file and worksheet
        ' arguments key the log that Log reads back.
        Dim Lookup = Function(Month As Integer, Year As Integer, No As String, Name As String) As String
                         Dim R = Session.PersonalNoMappings.GetAddisonPersonalNo(Month, Year, No, Name, "/i/Lohn.XLSX", "Lohn.XLSX", "Max")
                         Return String.Join(" ", R.Success, R.Added, R.PersonalNoAddison, R.Ignore, R.IsTemporaryCoworker)
                     End Function

        ' The latest entry not after the period; the 0/0 entry only when no dated one applies.
        Assert.Equal("True False 202 False False", Lookup(3, 2020, " 55 ", "Erika Muster"))
        ' For 6/2021 the only dated entry of 1234 is 1/2020, so 150 wins over the undated 100.
        Assert.Equal("True False 150 False False", Lookup(6, 2021, "1234", "Max Muster"))
        ' 12/2019 is before 1/2020, so only the undated entry applies, and its temporary flag is
        ' passed on.
        Assert.Equal("True False 100 False True", Lookup(12, 2019, "1234", "Max Muster"))
        ' Found without an Addison number: not successful, and nothing is added.
        Assert.Equal("False False 0 True False", Lookup(3, 2020, "77", "Hans Meier"))
        ' The hits so far, the ignored one included, write nothing to the log.
        Assert.Empty(Log("Lohn.XLSX", "Max"))

        ' For 4/2020 the entries of 55 not after the period are 5/2019, 2/2020 and 4/2020, so 203
        ' is taken; the differing name is written onto that entry.
        Assert.Equal("True False 203 False False", Lookup(4, 2020, "55", "Erika Schmidt"))
        Dim Renamed = Session.DataSet.tabPersonalNoMappings.Single(Function(M) M.PersonalNoAddison = 203)
        ' The rename is committed at once: the row stays Unchanged.
        Assert.Equal("Erika Schmidt Unchanged", Renamed.CoworkerName & " " & Renamed.RowState.ToString)

        ' None applies yet (before 5/2019): an undated placeholder is added.
        Assert.Equal("False True 0 False False", Lookup(4, 2019, "55", "Erika Schmidt"))
        ' The placeholder is appended at the end of the table.
        Dim Added = Session.DataSet.tabPersonalNoMappings.Last
        Assert.Equal("55 0 Erika Schmidt 0/0 Unchanged", String.Join(" ", Added.PersonalNoOrigin, Added.PersonalNoAddison, Added.CoworkerName,
                                                                      Added.ValidFromMonth & "/" & Added.ValidFromYear, Added.RowState))
        ' The log holds the rename warning first and the placeholder notice second, in the order
        ' the lookups ran.
        Assert.Equal({"1:Der Name des Mitarbeiters mit der Personal-Nr.55 wurde von Erika Muster in Erika Schmidt geändert." & vbCrLf &
                      "Bitte prüfen Sie die Personal-Nr. Evtl. wird die Personal-Nr. mehrfach verwendet!",
                      "2:Für den Mitarbeiter Erika Schmidt, Personal-Nr.: 55 ist keine Personal-Nrn.-Überleitung vorhanden." & vbCrLf &
                      "Die Überleitung wurde angelegt, muss aber um die Addison-Personal-Nr. ergänzt werden."}, Log("Lohn.XLSX", "Max"))
    End Sub

    <Fact>
    Public Sub CostCentreLookup_ComparesNormalisedOrigins_ByPeriod()
        With Session.DataSet.tabCostCenterMappings
            ' Arguments are origin, Addison number, ignore flag, valid-from month and year; the
            ' lookups below match " Kst 10 " to both "KST 10" and "kst10", so origins are compared
            ' trimmed, in lower case and without inner spaces.
            .AddtabCostCenterMappingsRow("KST 10", 10, False, 0, 0, False)
            .AddtabCostCenterMappingsRow("kst10", 11, False, 1, 2020, False)
            .AddtabCostCenterMappingsRow("20", 21, False, 3, 2020, False)
            .AddtabCostCenterMappingsRow("20", 22, False, 1, 2021, False)
            .AddtabCostCenterMappingsRow("30", 0, True, 0, 0, False)
        End With
        Dim Lookup = Function(Month As Integer, Year As Integer, Origin As String) As String
                         Dim R = Session.CostCenterMappings.GetAddisonCostCenter(Month, Year, Origin, "/i/Lohn.XLSX", "Lohn.XLSX", "Max")
                         Return String.Join(" ", R.Success, R.Added, R.CostCenterAddison, R.Ignore)
                     End Function

        ' The dated "kst10" entry of 1/2020 applies in 6/2021, so 11 is taken.
        Assert.Equal("True False 11 False", Lookup(6, 2021, " Kst 10 "))
        ' 12/2019 is before 1/2020, which leaves only the undated entry, 10.
        Assert.Equal("True False 10 False", Lookup(12, 2019, " Kst 10 "))
        ' Both dated entries of "20" apply in 6/2021, and the later one, 1/2021, gives 22.
        Assert.Equal("True False 22 False", Lookup(6, 2021, "20"))
        ' "20" has no undated entry and none dated by 2/2020, so nothing applies and a placeholder
        ' is added.
        Assert.Equal("False True 0 False", Lookup(2, 2020, "20"))
        ' An origin with no entry at all also gets a placeholder.
        Assert.Equal("False True 0 False", Lookup(5, 2024, "Nord 5"))
        ' Neither added placeholder wrote to the log.
        Assert.Empty(Log("Lohn.XLSX", "Max"))
        ' An entry without an Addison number fails and is logged, even when it is ignored.
        Assert.Equal("False False 0 True", Lookup(5, 2024, "30"))

        ' Skip(5) passes over the five rows set up above, which leaves the two placeholders: "20"
        ' and "Nord 5" stored as "nord5", both undated.
        Assert.Equal({"20 0/0", "nord5 0/0"}, From M In Session.DataSet.tabCostCenterMappings.Skip(5)
                                              Select M.CostCenterOrigin & " " & M.ValidFromMonth & "/" & M.ValidFromYear)
        ' The single log line is the one written by the "30" lookup.
        Assert.Equal({"2:Für die Kostenstelle 30 ist keine Kostenstellen-Überleitung vorhanden." & vbCrLf &
                      "Die Überleitung wurde angelegt, muss aber um die Addison-Kostenstellen-Nr. ergänzt werden."}, Log("Lohn.XLSX", "Max"))
    End Sub

    <Fact>
    Public Sub PersonalNoTableCheck_MarksFaultyRows_WhichAreHeldInView()
        With Session.DataSet.tabPersonalNoMappings
            ' " a1" and "A1" both at 0/0 clash after trimming and lower-casing, while "a1" at
            ' 1/2024 has a different period; the rows after them each carry one other fault, and
            ' "g7" carries none.
            .AddtabPersonalNoMappingsRow(" a1", 501, "Anna", False, False, 0, 0, False)
            .AddtabPersonalNoMappingsRow("A1", 502, "Bert", False, False, 0, 0, False)
            .AddtabPersonalNoMappingsRow("a1", 503, "Anna", False, False, 1, 2024, False)
            .AddtabPersonalNoMappingsRow("c3", 504, "Carl", False, False, 4, 0, False)
            .AddtabPersonalNoMappingsRow("d4", 0, "Dora", False, False, 0, 0, False)
            .AddtabPersonalNoMappingsRow("e5", 506, " ", False, False, 0, 0, False)
            .AddtabPersonalNoMappingsRow("f6", 507, "Fritz", False, False, 13, 2012, False)
            .AddtabPersonalNoMappingsRow("g7", 508, "Gina", False, False, 1, 2030, False)
        End With

        ' The table check at Save level reports 790, the row-level message, rather than one of the
        ' column messages.
        Assert.Equal(790, Session.PersonalNoMappings.Validate(clsConverterBase.ValidationLevels.Save).MessageID)

        ' Each expected string gives the column marks before the bar and the row mark after it,
        ' using only these message IDs.
        Dim IDs As Integer() = {789, 790, 791, 793, 808, 809, 810}
        ' Examples: the duplicate puts 791 on ValidFromMonth, month 4 without a year gives 810,
        ' Addison 0 gives 789, a blank name gives 793, month 13 of 2012 marks both month and year;
        ' every marked row also gets 790.
        Assert.Equal({"ValidFromMonth=791|790", "ValidFromMonth=791|790", "|", "ValidFromMonth=810|790", "PersonalNoAddison=789|790",
                      "CoworkerName=793|790", "ValidFromMonth=808,ValidFromYear=809|790", "|"},
                     From M In Session.DataSet.tabPersonalNoMappings Select Marks(M, IDs))

        ' Holding in view also commits the pending rows.
        Session.PersonalNoMappings.SetHoldInView()
        ' Only the six marked rows are held; rows 3 and 8 passed the check.
        Assert.Equal({True, True, False, True, True, True, True, False}, From M In Session.DataSet.tabPersonalNoMappings Select M.HoldInView)
        Assert.All(Session.DataSet.tabPersonalNoMappings, Sub(M) Assert.Equal(DataRowState.Unchanged, M.RowState))
        ' ResetHoldInView clears the flag on every row.
        Session.PersonalNoMappings.ResetHoldInView()
        Assert.DoesNotContain(Session.DataSet.tabPersonalNoMappings, Function(M) M.HoldInView)
    End Sub

    <Fact>
    Public Sub PersonalNoGridRowCheck_ReportsPairingThenDuplicate_WhenTheRowIsLeft()
        Session.DataSet.tabPersonalNoMappings.AddtabPersonalNoMappingsRow("A1", 501, "Anna", False, False, 0, 0, False)
        Session.DataSet.tabPersonalNoMappings.AddtabPersonalNoMappingsRow("B2", 502, "Bert", False, False, 0, 0, False)
        ' The grid is reached through the tree, as in the main window.
        Dim Grid As DataGridView = OpenScreen(Of frmPersonalNoMappings)(Session).DataGridview1
        Dim Shown As List(Of Integer) = RecordMessages()
        ' Moving the current cell to row 0 after typing commits the edit and leaves row 1, which
        ' is where its row check runs.
        Dim EditAndLeave = Sub(Field As String, Text As String)
                               Grid.CurrentCell = Grid.Rows(1).Cells(Field)
                               Grid.BeginEdit(True)
                               Grid.EditingControl.Text = Text
                               Grid.CurrentCell = Grid.Rows(0).Cells(Field)
                           End Sub

        ' Month 4 with year 0 raises 810.
        EditAndLeave("ValidFromMonth", "4")
        ' Setting the month back to 0 makes the row undated again and raises nothing.
        EditAndLeave("ValidFromMonth", "0")
        ' Compared trimmed and in lower case; the edit keeps the row's place in the sorted view.
        EditAndLeave("PersonalNoOrigin", "a1 ")

        ' Exactly two messages: 810 for the month without a year, then 791 for the duplicate
        ' origin.
        Assert.Equal({810, 791}, Shown)
    End Sub

    <Fact>
    Public Sub CostCentreTableCheck_MarksFaultyRows()
        With Session.DataSet.tabCostCenterMappings
            ' "KST 1" and " kst 1" clash once trimmed and lower-cased; "kst1" differs by the inner
            ' space.
            .AddtabCostCenterMappingsRow("KST 1", 1, False, 0, 0, False)
            .AddtabCostCenterMappingsRow(" kst 1", 2, False, 0, 0, False)
            .AddtabCostCenterMappingsRow("kst1", 3, False, 0, 0, False)
            .AddtabCostCenterMappingsRow("k4", 4, False, 5, 0, False)
            .AddtabCostCenterMappingsRow("k5", 0, False, 0, 0, False)
            .AddtabCostCenterMappingsRow(" ", 6, False, 0, 0, False)
            .AddtabCostCenterMappingsRow("k7", 7, False, 1, 2030, False)
        End With

        ' As with personnel numbers, Save level reports 795, the row-level message.
        Assert.Equal(795, Session.CostCenterMappings.Validate(clsConverterBase.ValidationLevels.Save).MessageID)

        ' Inner spaces count in the duplicate check ("kst1" is no duplicate of "KST 1").
        Dim IDs As Integer() = {794, 795, 796, 797, 810}
        ' Duplicates put 796 on ValidFromMonth, month 5 without a year gives 810, Addison 0 gives
        ' 794 and a blank origin gives 797; each marked row also gets 795.
        Assert.Equal({"ValidFromMonth=796|795", "ValidFromMonth=796|795", "|", "ValidFromMonth=810|795", "CostCenterAddison=794|795",
                      "CostCenterOrigin=797|795", "|"},
                     From M In Session.DataSet.tabCostCenterMappings Select Marks(M, IDs))
    End Sub

End Class
