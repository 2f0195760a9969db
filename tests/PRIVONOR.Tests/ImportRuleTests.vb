Imports System.Globalization
Imports System.Threading

''' <summary>
''' Gemeinsame Grundlage der Regeltests für Import, Überleitungen und Lohnbuchungen: eine neue Session
''' auf einem frischen Datenordner, ein Importordner und kurze Hilfen für Lohnblätter und Protokoll.
''' </summary>
Public MustInherit Class PayrollTestBase
    Implements IDisposable

    ''' <summary>
    ''' Log entries are compared as log type and text joined by a colon, the form Log returns. This
    ''' entry closes every sheet that was not booked.
    ''' </summary>
    Friend Const Failed As String = "2:Das Tabellenblatt wurde nicht verbucht."
    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so these initializers give every
    ''' test its own session and its own import folder.
    ''' </summary>
    Friend ReadOnly Converter As clsConverterBase = TestEnvironment.NewSession()
    ''' <summary>
    ''' VB runs field initializers in declaration order, so Converter is already set when its
    ''' session is read here.
    ''' </summary>
    Friend ReadOnly Session As clsSession = Converter.Session
    Friend ReadOnly Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "privonor-tests", Guid.NewGuid.ToString("N"))).FullName

    ''' <summary>
    ''' xUnit calls Dispose after each test, which disposes the converter created for that test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Converter.Dispose()
    End Sub

    ''' <summary>
    ''' Ein Lohnblatt (Zeile 0 = Blattzeile 1): A1 Zeitraum, B1 "Filiale: 12 Mitte", A2 Max Muster,
    ''' B2 Pers.Nr. 1234, A4 "Abrechnung", Zeile 5 Bezeichnung | € | Std. | Tage, ab Zeile 6 die
    ''' Positionen, danach "Monatsergebnis" und drei freie Zeilen; Spalten A bis F.
    ''' </summary>
    Friend Shared Function Sheet(Period As String, ParamArray Positions As Object()()) As Object(,)
        ' Unlike the sheet in the export tests, this one has six columns and three spare rows
        ' after the month-result marker, where remark cells can go. With four positions the array
        ' has rows 0 to 12 and the marker sits in row 9.
        Dim Cells(Positions.Length + 8, 5) As Object
        Cells(0, 0) = "Lohnabrechnung " & Period : Cells(0, 1) = "Filiale: 12 Mitte"
        Cells(1, 0) = "Max Muster" : Cells(1, 1) = "Pers.Nr.: 1234"
        Cells(3, 0) = "Abrechnung"
        Cells(4, 0) = "Bezeichnung" : Cells(4, 1) = "€" : Cells(4, 2) = "Std." : Cells(4, 3) = "Tage"
        For r As Integer = 0 To Positions.Length - 1
            For c As Integer = 0 To Positions(r).Length - 1
                Cells(5 + r, c) = Positions(r)(c)
            Next
        Next
        Cells(5 + Positions.Length, 0) = "Monatsergebnis"
        Return Cells
    End Function

    ''' <summary>
    ''' Schreibt eine Arbeitsmappe in den Importordner; NamesAndSheets = Blattname, Zellen, Blattname, ...
    ''' </summary>
    Friend Sub Book(FileName As String, ParamArray NamesAndSheets As Object())
        ' Arguments alternate between a sheet name and a cell array. The integer division drops an
        ' odd trailing argument; for example, five arguments give two sheets.
        Dim Count As Integer = NamesAndSheets.Length \ 2
        Dim Names(Count - 1) As String, Cells(Count - 1)(,) As Object
        For i As Integer = 0 To Count - 1
            Names(i) = CStr(NamesAndSheets(2 * i)) : Cells(i) = CType(NamesAndSheets(2 * i + 1), Object(,))
        Next
        Workbooks.Make(IO.Path.Combine(Folder, FileName), Names, Cells)
    End Sub

    ''' <summary>
    ''' Liest den Importordner ein, wie auf einem deutschen Rechner (der Import liest "2,5" mit der
    ''' aktuellen Kultur).
    ''' </summary>
    Friend Function Read() As Boolean
        ' The previous culture is restored in Finally, so a read that throws, as in the
        ' empty-folder test, does not leave de-DE on the thread.
        Dim Culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Try
            Return Session.XLSReader.Read(Folder)
        Finally
            Thread.CurrentThread.CurrentCulture = Culture
        End Try
    End Function

    Friend Sub AddWageMapping(Name As String, LANo As Integer, Amount As Boolean, Optional Hours As Boolean = False, Optional Days As Boolean = False)
        ' Only the name, the wage type and the three Needs flags are set on this row.
        Dim Row As dtsConverterBase.tabWageMappingsRow = Converter.DataSet.tabWageMappings.NewtabWageMappingsRow
        Row.PositionName = Name : Row.LANo = LANo : Row.NeedsAmount = Amount : Row.NeedsHours = Hours : Row.NeedsDays = Days
        Converter.DataSet.tabWageMappings.AddtabWageMappingsRow(Row)
    End Sub

    ''' <summary>
    ''' Überleitungen Pers.Nr. 1234 -> 501, Kostenstelle 12 -> 10 und Gehalt -> Lohnart 100 (Betrag).
    ''' </summary>
    Friend Sub AddKnownMappings()
        ' The fifth argument of a personnel mapping and the third of a cost-centre mapping stay
        ' False here. The ignored-numbers test sets them to True to make the number ignored.
        Session.DataSet.tabPersonalNoMappings.AddtabPersonalNoMappingsRow("1234", 501, "Max Muster", False, False, 0, 0, False)
        Session.DataSet.tabCostCenterMappings.AddtabCostCenterMappingsRow("12", 10, False, 0, 0, False)
        AddWageMapping("Gehalt", 100, True)
    End Sub

    ''' <summary>
    ''' Protokolleinträge einer Arbeitsmappe (ohne Blatt: die der Mappe selbst) als "Typ:Text".
    ''' </summary>
    Friend Function Log(File As String, Optional SheetName As String = "") As List(Of String)
        ' Entries of the workbook itself have an empty sheet name. The run summary also has an
        ' empty file name, which is why Summary calls Log with an empty string.
        Return (From L In Session.DataSet.tabLog Where L.XLSFileName = File And L.XLSWorksheetName = SheetName
                Select L.LogType & ":" & L.LogEntry).ToList
    End Function

    Friend Function Summary() As String
        ' The summary is taken as the last entry without file and sheet, so this relies on the
        ' reader writing it after any other such entry. Last throws when there is none.
        Return Log("").Last
    End Function

    ''' <summary>
    ''' Buchungen als "Blatt|PersonalNo|LANo|Betrag|Stunden|Tage|Kostenstelle", sortiert.
    ''' </summary>
    Friend Function Bookings() As List(Of String)
        ' The format 0.## with the invariant culture drops trailing zeros and uses a dot: 2500.55
        ' stays 2500.55, 2500 becomes 2500 and 2.5 stays 2.5. Ordinal sorting keeps the expected
        ' order independent of the current culture.
        Dim Inv As CultureInfo = CultureInfo.InvariantCulture
        Return (From B In Session.DataSet.tabWageBookings
                Select String.Join("|", B.SourceWorksheet, B.PersonalNo, B.LANo, B.Amount.ToString("0.##", Inv),
                                   B.Hours.ToString("0.##", Inv), B.Days.ToString("0.##", Inv), B.CostCenter)).OrderBy(Function(B) B, StringComparer.Ordinal).ToList
    End Function

    ''' <summary>
    ''' Die Fehlermarken einer Zeile als "Spalte=ID,...|ID des Zeilenfehlers"; IDs sind die erwarteten Meldungen.
    ''' </summary>
    Friend Function Marks(Row As DataRow, ParamArray IDs As Integer()) As String
        ' Each error text is mapped back to the first given ID whose message text equals it. An
        ' unmatched text yields 0 from FirstOrDefault, and an empty text yields an empty string.
        ' For example, one column error matching message 7 and no row error give the column name,
        ' then =7|.
        Dim ID = Function(Text As String) If(Text = "", "", IDs.FirstOrDefault(Function(i) Converter.Messenger.Message(i).Text() = Text).ToString)
        Return String.Join(",", From C In Row.GetColumnsInError Select C.ColumnName & "=" & ID(Row.GetColumnError(C))) & "|" & ID(Row.RowError)
    End Function

End Class

''' <summary>
''' Die Regeln, nach denen clsXLSReader.Read die Arbeitsmappen eines Importordners liest.
''' </summary>
Public Class ImportRuleTests
    Inherits PayrollTestBase

    <Fact>
    Public Sub PeriodFailures_AreLoggedPerSheet_AndTheFirstValidPeriodIsRecorded()
        ' There are eight sheets, one per case: missing title, wrong separator, month as a word,
        ' month 13, a year above and a year below the accepted range, and then the two boundary
        ' periods, which are valid.
        Dim Periods As String() = {"", "03-2024", "März/2024", "13/2024", "01/2031", "01/2012", "12/2030", "01/2013"}
        Dim Names As String() = {"Ohne", "Strich", "Text", "M13", "J2031", "J2012", "Bis", "Ab"}
        Dim Args As New List(Of Object)
        For i As Integer = 0 To Names.Length - 1
            Dim Cells As Object(,) = Sheet(Periods(i))
            ' The first sheet loses its title cell altogether, so no title line is found.
            If i = 0 Then Cells(0, 0) = Nothing
            ' Die gültigen Grenzen 12/2030 und 01/2013 scheitern erst am fehlenden Monatsergebnis.
            If i >= 6 Then Cells(5, 0) = Nothing
            Args.Add(Names(i)) : Args.Add(Cells)
        Next
        Book("Perioden.XLSX", Args.ToArray)

        Assert.False(Read())

        Dim NotFound As String = "2:Abrechnungszeitraum konnte nicht ermittelt werden." & vbNewLine
        Dim NoEnd As String = "2:Das Ende des Abrechnungsbereiches konnte nicht ermittelt werden ('Monatsergebnis' fehlt)."
        ' Entries are expected in sheet order, each failure line followed by the general sheet
        ' failure. The texts are compared literally, and the month-word case expects the period in
        ' lower case after two spaces.
        Assert.Equal({
            NotFound & "Kein Eintrag 'Lohnabrechnung ...' gefunden", Failed,
            NotFound & "Zeitraum nicht gefunden, oder unvollständig.", Failed,
            "2:Abrechnungszeitraum  märz/2024 kann nicht in Monmat und Jahr zerlegt werden.", Failed,
            "2:Monat des Abrechnungszeitraums ist ungültig (13)", Failed,
            "2:Jahr des Abrechnungszeitraums ist ungültig (2031)", Failed,
            "2:Jahr des Abrechnungszeitraums ist ungültig (2012)", Failed,
            NoEnd, Failed, NoEnd, Failed}, Names.SelectMany(Function(N) Log("Perioden.XLSX", N)))
        ' None of the sheets was booked, so the workbook itself gets both the no-sheet-booked
        ' entry and the incomplete entry.
        Assert.Equal({"2:In der dieser Excel-Arbeitsmappe wurde keine einzige Tabelle verbucht.",
                      "2:Die Excel-Arbeitsmappe wurde nicht vollständig verbucht."}, Log("Perioden.XLSX"))

        ' Only the first sheet with a valid period records the workbook, even though it failed.
        Dim Recorded = Session.DataSet.tabXLSFiles.Single
        ' Single fails if a second row exists, so the later valid boundary sheet must not record
        ' the workbook again.
        Assert.Equal(IO.Path.Combine(Folder, "Perioden.XLSX") & " 12/2030", Recorded.XLSFileName & " " & Recorded.PeriodMonth & "/" & Recorded.PeriodYear)
        ' The summary counts workbooks, not sheets: one workbook, none booked, zero bookings.
        Assert.Equal("2:Zusammenfassung:" & vbNewLine &
                     "Anzahl der zu verbuchenden Excel-Dateien: 1" & vbNewLine &
                     "davon fehlerfrei verbucht: 0" & vbNewLine &
                     "davon nicht oder mit Fehlern verbucht: 1" & vbNewLine &
                     "Anzahl der erzeugten Lohnbuchungen: 0" & vbNewLine &
                     "Die Daten wurden nicht vollständig verbucht oder sind fehlerbehaftet.", Summary())
    End Sub

    <Fact>
    Public Sub HeaderRules_CostCentreNameAndPersonnelNumber()
        AddKnownMappings()
        ' The second cost-centre mapping, 7 to 70, makes the booking below show which header cell
        ' supplied the cost centre.
        Session.DataSet.tabCostCenterMappings.AddtabCostCenterMappingsRow("7", 70, False, 0, 0, False)
        ' Cost centre below right of the period, name further down, number behind an empty cell.
        Dim Below As Object(,) = Sheet("03/2024", {"Gehalt", 100})
        ' Clearing B1, A2 and B2 moves the cost centre to C2, the name to A3 and the number to C3,
        ' behind the empty B3. The expected cost centre 70 shows that C2 was read.
        Below(0, 1) = Nothing : Below(1, 0) = Nothing : Below(1, 1) = Nothing : Below(1, 2) = "7 Nord"
        Below(2, 0) = "Max Muster" : Below(2, 2) = "Pers.Nr.: 1234"
        ' Each sheet from here breaks one header rule: a cost-centre cell holding only the word, a
        ' date line where the name should be, a number label without digits, and a temporary-wage
        ' marker in the third row.
        Dim OnlyWord As Object(,) = Sheet("03/2024") : OnlyWord(0, 1) = "Filiale:"
        Dim Dated As Object(,) = Sheet("03/2024") : Dated(1, 0) = "Stand: Datum 31.03.2024"
        Dim NoNumber As Object(,) = Sheet("03/2024") : NoNumber(1, 1) = "Pers.Nr.:"
        Dim Temporary As Object(,) = Sheet("03/2024") : Temporary(2, 0) = "Aushilfslohn"
        ' The Filiale sheet puts the cost centre left of the period title; the KeineKst sheet has
        ' no cost-centre cell at all.
        Book("Kopf.XLSX", "Unten", Below,
             "Filiale", New Object(,) {{"Filiale: 5", "Lohnabrechnung 03/2024"}, {Nothing, "Max Muster"}},
             "KeineKst", New Object(,) {{"Lohnabrechnung 03/2024"}, {"Max Muster"}},
             "NurWort", OnlyWord, "Datum", Dated, "OhneNr", NoNumber, "Aushilfe", Temporary)

        Assert.False(Read())

        ' Only the Unten sheet is booked: personnel 501, wage type 100, amount 100, no hours or
        ' days, cost centre 70.
        Assert.Equal({"Unten|501|100|100|0|0|70"}, Bookings())
        Assert.Empty(Log("Kopf.XLSX", "Unten"))
        ' "Filiale" is the fallback when nothing lies right of the period: the sheet then fails only
        ' at the missing personnel number.
        Assert.Equal({"2:Die Personal-Nr. des Mitarbeiters konnte nicht ermittelt werden.", Failed}, Log("Kopf.XLSX", "Filiale"))
        Assert.Equal({"2:Die Kostenstelle konnte nicht ermittelt werden.", Failed}, Log("Kopf.XLSX", "KeineKst"))
        Assert.Equal({"2:Die Kostenstelle ist ungültig. Sie enthält nur das Wort 'Studio'", Failed}, Log("Kopf.XLSX", "NurWort"))
        Assert.Equal({"2:Der Name des Mitarbeiters konnte nicht ermittelt werden.", Failed}, Log("Kopf.XLSX", "Datum"))
        Assert.Equal({"2:Die Personal-Nr. des Mitarbeiters ist ungültig.", Failed}, Log("Kopf.XLSX", "OhneNr"))
        Assert.Equal({"2:Die Tabelle enthält Abrechnungsdaten zu Aushilfslöhnen." & vbNewLine & "Diese werden nicht unterstützt.", Failed},
                     Log("Kopf.XLSX", "Aushilfe"))
    End Sub

    <Fact>
    Public Sub BookingAreaFailures_FailTheSheet()
        ' There are seven sheets, all built from the same one-position sheet, each with one defect
        ' in its booking area.
        Dim Names As String() = {"OhneAbr", "OhneBez", "OhneKopf", "OhneEuro", "OhneStd", "Betrag", "OhneName"}
        Dim Args As New List(Of Object)
        For Each Name As String In Names
            Dim Cells As Object(,) = Sheet("03/2024", {"Gehalt", 100})
            Select Case Name
                ' Row 3 holds the area start, row 4 the column heads and row 5 the first position,
                ' which the messages quote as sheet row 6.
                Case "OhneAbr" : Cells(3, 0) = Nothing
                Case "OhneBez" : Cells(4, 0) = Nothing
                Case "OhneKopf" : Cells(4, 1) = Nothing : Cells(4, 2) = Nothing : Cells(4, 3) = Nothing
                Case "OhneEuro" : Cells(4, 1) = "Betrag"
                Case "OhneStd" : Cells(4, 2) = "Stunden"
                Case "Betrag" : Cells(5, 1) = "zehn"
                Case "OhneName" : Cells(5, 0) = Nothing
            End Select
            Args.Add(Name) : Args.Add(Cells)
        Next
        Book("Bereich.XLSX", Args.ToArray)

        Assert.False(Read())

        Dim Start As String = "2:Der Beginn des Abrechnungsbereiches konnte nicht ermittelt werden "
        Dim Heads As String = "2:Die Spaltenüberschriften des Abrechnungsbereiches"
        ' Each defect fails its whole sheet, and the messages give one-based sheet rows.
        Assert.Equal({
            Start & "('Abrechnung fehlt')!.", Failed,
            Start & "('Bezeichnung' fehlt).", Failed,
            Heads & " konnten nicht ermittelt werden ('€, Std., Tage' fehlt).", Failed,
            Heads & " für € konnte nicht ermittelt werden.", Failed,
            Heads & " für Std. konnte nicht ermittelt werden.", Failed,
            "2:Ungültiger Betrag in Zeile 6", Failed,
            "2:Wertangaben ohne Bezeichnung der Abrechnungsposition in Zeile 6", Failed}, Names.SelectMany(Function(N) Log("Bereich.XLSX", N)))
        Assert.Empty(Session.DataSet.tabWageBookings)
    End Sub

    <Fact>
    Public Sub Positions_AreRoundedTakeOnlyNeededValuesDaysTextAndRemarks()
        AddKnownMappings()
        AddWageMapping("Urlaub", 200, False, Hours:=True, Days:=True)
        AddWageMapping("Zulage", 300, True, Hours:=True)
        ' Columns E and F hold remarks of a position. The last position has a name but no values.
        Dim Cells As Object(,) = Sheet("03/2024",
                                       {"Gehalt", 2500.545, Nothing, Nothing, "laut Vertrag", "ab März"},
                                       {"Urlaub", 99, 16, Nothing, "2,5 Tage"},
                                       {"Zulage", 50},
                                       {"Leer"})
        ' With four positions the marker is in row 9, so rows 10 and 11 lie below it and become
        ' free remarks, joined by a line break.
        Cells(10, 0) = "Bitte Zulage prüfen" : Cells(11, 2) = "gez. Chef"
        Book("Lohn.XLSX", "Max", Cells)

        ' Missing required values are only logged: the sheet still counts as booked.
        Assert.True(Read())

        ' Amounts are rounded to two places, so 2500.545 becomes 2500.55. Urlaub needs hours and
        ' days but no amount, so its 99 is dropped, the 16 hours stay, and the days come from the
        ' text 2,5 read under de-DE as 2.5. Zulage lacks its required hours and gets 0. The free
        ' remarks become a booking of their own with wage type 0.
        Assert.Equal({"Max|501|0|0|0|0|10", "Max|501|100|2500.55|0|0|10", "Max|501|200|0|16|2.5|10", "Max|501|300|50|0|0|10"}, Bookings())
        ' Remarks taken from a position's own cells start with a space and are joined by spaces.
        ' Each remark ends with a line naming its position, so Zulage, with no extra cells, gets
        ' only that line.
        Assert.Equal({"Bitte Zulage prüfen" & vbNewLine & "gez. Chef" & vbNewLine & "Abrechnungsposition: 'Bemerkung'",
                      " laut Vertrag ab März" & vbNewLine & "Abrechnungsposition: 'Gehalt'",
                      " 2,5 Tage" & vbNewLine & "Abrechnungsposition: 'Urlaub'",
                      "Abrechnungsposition: 'Zulage'"},
                     From B In Session.DataSet.tabWageBookings Order By B.LANo Select B.Remarks)
        Dim SheetLog As List(Of String) = Log("Lohn.XLSX", "Max")
        Assert.Contains("2:Für die Abrechnungsposition 'Zulage' wurde der erforderliche Stundenwert nicht angegeben.", SheetLog)
        ' A position without any values is skipped without a log entry.
        Assert.DoesNotContain(SheetLog, Function(E) E.Contains("'Leer'"))
    End Sub

    <Fact>
    Public Sub RemarksLeftBelowTheMonthSum_AreBooked()
        AddKnownMappings()
        ' The area starts in column B; its month sum lies below "Monatsergebnis", a remark left below that.
        Book("Summe.XLSX", "Max", New Object(,) {
            {"Lohnabrechnung 03/2024", "Filiale: 12 Mitte", Nothing, Nothing},
            {"Max Muster", "Pers.Nr.: 1234", Nothing, Nothing},
            {Nothing, "Abrechnung", Nothing, Nothing},
            {Nothing, "Bezeichnung", "€", "Std."},
            {Nothing, "Gehalt", 2500, Nothing},
            {Nothing, "Monatsergebnis", Nothing, Nothing},
            {Nothing, "Monatssumme", 2500, Nothing},
            {Nothing, Nothing, Nothing, Nothing},
            {"Bitte prüfen", Nothing, Nothing, Nothing}})

        ' The read must succeed although a sum row follows the marker, and the remark two rows
        ' below it in column A must still be booked.
        Assert.True(Read())

        Assert.Contains("Bitte prüfen" & vbNewLine & "Abrechnungsposition: 'Bemerkung'", From B In Session.DataSet.tabWageBookings Select B.Remarks)
    End Sub

    <Fact>
    Public Sub UnknownNumbers_GetPlaceholders_AndAreBookedOnceCompleted()
        ' Only the second sheet's personnel number is mapped, and there is no cost-centre mapping
        ' at all; both sheets use cost centre 12.
        Session.DataSet.tabPersonalNoMappings.AddtabPersonalNoMappingsRow("2002", 502, "Erika Muster", False, False, 0, 0, False)
        AddWageMapping("Gehalt", 100, True)
        Dim Erika As Object(,) = Sheet("03/2024", {"Gehalt", 800})
        Erika(1, 0) = "Erika Muster" : Erika(1, 1) = "Pers.Nr.: 2002"
        Book("Lohn.XLSX", "Max", Sheet("03/2024", {"Gehalt", 2500}), "Erika", Erika)

        ' Max's unknown number stops his sheet before the cost centre; Erika's sheet adds it.
        Assert.False(Read())
        ' The first sheet logs only the personnel-number message, so its processing stops before
        ' the cost centre. In this first run the second sheet logs only the general failure,
        ' although the summary below reports one created cost-centre mapping.
        Assert.Equal({"2:Für den Mitarbeiter Max Muster, Personal-Nr.: 1234 ist keine Personal-Nrn.-Überleitung vorhanden." & vbCrLf &
                      "Die Überleitung wurde angelegt, muss aber um die Addison-Personal-Nr. ergänzt werden.", Failed}, Log("Lohn.XLSX", "Max"))
        Assert.Equal({Failed}, Log("Lohn.XLSX", "Erika"))
        Dim Person = Session.DataSet.tabPersonalNoMappings.Single(Function(M) M.PersonalNoOrigin = "1234")
        Dim Centre = Session.DataSet.tabCostCenterMappings.Single
        ' The placeholders carry target number 0 and valid-from 0/0. Their RowState of Unchanged
        ' shows their changes were already accepted.
        Assert.Equal("0 Max Muster 0/0 Unchanged", String.Join(" ", Person.PersonalNoAddison, Person.CoworkerName, Person.ValidFromMonth & "/" & Person.ValidFromYear, Person.RowState))
        Assert.Equal("12 0 0/0 Unchanged", String.Join(" ", Centre.CostCenterOrigin, Centre.CostCenterAddison, Centre.ValidFromMonth & "/" & Centre.ValidFromYear, Centre.RowState))
        ' The summary lists one created mapping of each kind, each followed by a request to
        ' complete it and repeat the import.
        Assert.Equal("2:Zusammenfassung:" & vbNewLine &
                     "Anzahl der zu verbuchenden Excel-Dateien: 1" & vbNewLine &
                     "davon fehlerfrei verbucht: 0" & vbNewLine &
                     "davon nicht oder mit Fehlern verbucht: 1" & vbNewLine &
                     "Es wurden 1 Personalnummernüberleitungen angelegt." & vbNewLine &
                     "Ergänzen Sie die Personalnummernüberleitungen und wiederholen Sie den Import." & vbNewLine &
                     "Es wurden 1 Kostenstellenüberleitungen angelegt." & vbNewLine &
                     "Ergänzen Sie die Kostenstellenüberleitungen und wiederholen Sie den Import." & vbNewLine &
                     "Anzahl der erzeugten Lohnbuchungen: 0" & vbNewLine &
                     "Die Daten wurden nicht vollständig verbucht oder sind fehlerbehaftet.", Summary())

        ' Repeated before completion: the placeholders are found, not added again.
        Assert.False(Read())
        ' Log reads the whole tabLog, so this equality shows that the entries of the earlier run
        ' were cleared. Now the second sheet logs the cost-centre message.
        Assert.Equal({Failed}, Log("Lohn.XLSX", "Max"))
        Assert.Equal({"2:Für die Kostenstelle 12 ist keine Kostenstellen-Überleitung vorhanden." & vbCrLf &
                      "Die Überleitung wurde angelegt, muss aber um die Addison-Kostenstellen-Nr. ergänzt werden.", Failed}, Log("Lohn.XLSX", "Erika"))
        Assert.DoesNotContain("angelegt.", Summary())
        ' The counts stay at two personnel mappings and one cost-centre mapping, because the
        ' placeholders are found again and reused.
        Assert.Equal(2, Session.DataSet.tabPersonalNoMappings.Count)
        Assert.Single(Session.DataSet.tabCostCenterMappings)

        ' Filling in the target numbers on the placeholders lets the third run book both sheets,
        ' with 502 and 501 and cost centre 10.
        Person.PersonalNoAddison = 501
        Centre.CostCenterAddison = 10
        Assert.True(Read())
        Assert.Equal({"Erika|502|100|800|0|0|10", "Max|501|100|2500|0|0|10"}, Bookings())
        Assert.Equal({"0:Die Excel-Arbeitsmappe wurde vollständig verbucht."}, Log("Lohn.XLSX"))
        ' Exactly one summary remains after three runs, which again shows that each run starts
        ' from an emptied log.
        Assert.Single(Session.DataSet.tabLog, Function(E) E.LogEntry.StartsWith("Zusammenfassung:"))
        Assert.EndsWith("Die Daten wurden vollständig und fehlerfrei verbucht.", Summary())
    End Sub

    <Fact>
    Public Sub IgnoredNumbers_BookNothing_AndTheWorkbookCountsAsProcessed()
        ' The fifth argument True marks personnel number 1234 as ignored, and the third argument
        ' True marks cost centre 13 as ignored.
        With Session.DataSet
            .tabPersonalNoMappings.AddtabPersonalNoMappingsRow("1234", 501, "Max Muster", False, True, 0, 0, False)
            .tabPersonalNoMappings.AddtabPersonalNoMappingsRow("2002", 502, "Erika Muster", False, False, 0, 0, False)
            .tabCostCenterMappings.AddtabCostCenterMappingsRow("13", 13, True, 0, 0, False)
        End With
        AddWageMapping("Gehalt", 100, True)
        Dim Erika As Object(,) = Sheet("03/2024", {"Gehalt", 800})
        Erika(0, 1) = "Filiale: 13" : Erika(1, 0) = "Erika Muster" : Erika(1, 1) = "Pers.Nr.: 2002"
        Book("Lohn.XLSX", "Max", Sheet("03/2024", {"Gehalt", 2500}), "Erika", Erika)

        ' Ignored numbers are logged with type 1 and produce no booking, yet the workbook counts
        ' as processed without error, so Read returns True.
        Assert.True(Read())

        Assert.Empty(Session.DataSet.tabWageBookings)
        Assert.Equal({"1:Personal-Nr. 1234, Max Muster wird ignoriert." & vbNewLine & "Für diese Personal-Nr. werden keine Lohnbuchungen erzeugt."}, Log("Lohn.XLSX", "Max"))
        Assert.Equal({"1:Die Kostenstelle 13 wird ignoriert." & vbNewLine & "Für diese Kostenstelle werden keine Lohnbuchungen erzeugt."}, Log("Lohn.XLSX", "Erika"))
        Assert.Equal({"0:Die Excel-Arbeitsmappe wurde vollständig ohne Fehler verarbeitet," & vbNewLine & "es wurden jedoch keine Lohnbuchungen erzeugt."}, Log("Lohn.XLSX"))
        Assert.Equal("0:Zusammenfassung:" & vbNewLine &
                     "Anzahl der zu verbuchenden Excel-Dateien: 1" & vbNewLine &
                     "davon fehlerfrei verbucht: 1" & vbNewLine &
                     "davon nicht oder mit Fehlern verbucht: 0" & vbNewLine &
                     "Anzahl der erzeugten Lohnbuchungen: 0" & vbNewLine &
                     "Die Daten wurden vollständig und fehlerfrei verbucht.", Summary())
    End Sub

    <Fact>
    Public Sub EmptyFolderThrowsAndKeepsTheLog_UnreadableWorkbookCountsAsNotProcessed()
        ' This entry, written before the read, must survive the failing read below. That shows the
        ' exception comes before the log is cleared.
        Session.Log.AddLogEntry(clsLog.LogTypeID.Info, "vorher", "", "", "")
        IO.File.WriteAllText(IO.Path.Combine(Folder, "Notiz.txt"), "keine Arbeitsmappe")

        ' A folder that holds only a file without the workbook extension counts as having no
        ' workbooks.
        Assert.Throws(Of clsXLSReader.NoXLSFilesFoundException)(Function() Read())
        Assert.Equal("vorher", Session.DataSet.tabLog.Single.LogEntry)

        AddKnownMappings()
        ' A file with the workbook extension but other content is logged as not openable with type
        ' 1. It is then counted as a workbook with no booked sheet.
        IO.File.WriteAllText(IO.Path.Combine(Folder, "Kaputt.XLSX"), "kein Excel")
        Book("Lohn.XLSX", "Max", Sheet("03/2024", {"Gehalt", 2500}))

        Assert.False(Read())

        Assert.Equal({"1:Die Excel-Arbeitsmappe konnte nicht geöffnet werden oder ist keine Excel-Datei.",
                      "2:In der dieser Excel-Arbeitsmappe wurde keine einzige Tabelle verbucht.",
                      "2:Die Excel-Arbeitsmappe wurde nicht vollständig verbucht."}, Log("Kaputt.XLSX"))
        Assert.Equal({"0:Die Excel-Arbeitsmappe wurde vollständig verbucht."}, Log("Lohn.XLSX"))
        Assert.Equal({"Max|501|100|2500|0|0|10"}, Bookings())
        ' The successful read clears the entry written before the first read.
        Assert.DoesNotContain(Session.DataSet.tabLog, Function(E) E.LogEntry = "vorher")
        Assert.Contains("Anzahl der zu verbuchenden Excel-Dateien: 2" & vbNewLine &
                        "davon fehlerfrei verbucht: 1" & vbNewLine &
                        "davon nicht oder mit Fehlern verbucht: 1", Summary())
    End Sub

End Class
