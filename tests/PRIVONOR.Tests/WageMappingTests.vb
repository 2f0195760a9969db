Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>
''' Lohnarten-Überleitung beim Import (clsXLSReader -> clsWageMappings) und die Meldungsdatei.
''' </summary>
Public Class WageMappingTests

    ''' <summary>
    ''' Ein Tabellenblatt im Aufbau, den clsXLSReader erwartet; Positions = {Bezeichnung, €, Std.}.
    ''' </summary>
    Private Shared Function Sheet(Name As String, PersonalNo As String, ParamArray Positions As Object()()) As Object(,)
        ' Rows 0 to 4 are the header, positions start at row 5, and the last row says
        ' "Monatsergebnis". With two positions the array has rows 0 to 7 and positions in rows 5
        ' and 6. Row 2 and any columns a position leaves out stay Nothing, which becomes empty
        ' cells.
        Dim Cells(5 + Positions.Length, 3) As Object
        ' Branch 12 here matches the cost center mapping "12" added in Import. That is why every
        ' booking in these tests expects cost center 12.
        Cells(0, 0) = "Lohnabrechnung 03/2024" : Cells(0, 1) = "Filiale: 12 Mitte"
        ' The personnel number after "Pers.Nr.: " is what the mappings "1001" and "2002" in Import
        ' are matched against.
        Cells(1, 0) = Name : Cells(1, 1) = "Pers.Nr.: " & PersonalNo
        Cells(3, 0) = "Abrechnung"
        Cells(4, 0) = "Bezeichnung" : Cells(4, 1) = "€" : Cells(4, 2) = "Std." : Cells(4, 3) = "Tage"
        For i As Integer = 0 To Positions.Length - 1
            For c As Integer = 0 To Positions(i).Length - 1
                Cells(5 + i, c) = Positions(i)(c)
            Next
        Next
        Cells(5 + Positions.Length, 0) = "Monatsergebnis"
        Return Cells
    End Function

    ''' <summary>
    ''' Month and Year of 0 mean the mapping is valid from 0/0, before any period. A NegativeLANo of
    ''' 0 gives negative amounts no wage type of their own.
    ''' </summary>
    Private Shared Sub AddMapping(Converter As clsConverterBase, PositionName As String, LANo As Integer,
                                  Optional NegativeLANo As Integer = 0, Optional Amount As Boolean = False, Optional Hours As Boolean = False,
                                  Optional Ignore As Boolean = False, Optional Temporary As Boolean = False,
                                  Optional Month As Integer = 0, Optional Year As Integer = 0)
        Dim Table = Converter.DataSet.tabWageMappings
        Dim Row = Table.NewtabWageMappingsRow
        Row.PositionName = PositionName : Row.LANo = LANo : Row.LANoNegativeValues = NegativeLANo
        Row.NeedsAmount = Amount : Row.NeedsHours = Hours : Row.Ignore = Ignore
        Row.TemporaryCoworker = Temporary : Row.ValidFromMonth = Month : Row.ValidFromYear = Year
        Table.AddtabWageMappingsRow(Row)
    End Sub

    ''' <summary>
    ''' Neue Session mit Überleitungen für Max (1001 -> 501), die Aushilfe Erika (2002 -> 502) und
    ''' Filiale 12; importiert eine Arbeitsmappe Lohn.xlsx mit den Blättern und gibt die Buchungen
    ''' als "Blatt PersonalNo LANo Betrag Stunden Kostenstelle" zurück.
    ''' </summary>
    Private Shared Function Import(Converter As clsConverterBase, Names() As String, Sheets As Object()(,), ByRef ReadOK As Boolean) As List(Of String)
        Dim Session As clsSession = Converter.Session
        Session.DataSet.tabPersonalNoMappings.AddtabPersonalNoMappingsRow("1001", 501, "Max Muster", False, False, 0, 0, False)
        Session.DataSet.tabPersonalNoMappings.AddtabPersonalNoMappingsRow("2002", 502, "Erika Muster", True, False, 0, 0, False)
        Session.DataSet.tabCostCenterMappings.AddtabCostCenterMappingsRow("12", 12, False, 0, 0, False)
        ' The workbook goes into its own temp folder, so Read sees only Lohn.xlsx and not the data
        ' folder.
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "privonor-tests", Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Folder)
        Workbooks.Make(IO.Path.Combine(Folder, "Lohn.xlsx"), Names, Sheets)

        ReadOK = Session.XLSReader.Read(Folder)

        Dim Inv As CultureInfo = CultureInfo.InvariantCulture
        ' Amounts and hours are formatted invariantly with "0.##", so 2500 gives "2500" and -30
        ' gives "-30". Ordinal sorting makes the list independent of booking order.
        Return (From B In Session.DataSet.tabWageBookings
                Select String.Join(" ", B.SourceWorksheet, B.PersonalNo, B.LANo, B.Amount.ToString("0.##", Inv),
                                   B.Hours.ToString("0.##", Inv), B.CostCenter)).OrderBy(Function(B) B, StringComparer.Ordinal).ToList
    End Function

    <Fact>
    Public Sub Import_BooksTheLatestValidWageTypesOfEachPosition()
        Dim Converter As clsConverterBase = TestEnvironment.NewSession()
        Try
            ' Two wage types for one position (names trimmed, any case), a negative amount with its
            ' own wage type, an ignored position, 0/0 < 1/2024 <= period 3/2024 < 4/2024, and the
            ' temporary coworker's own mapping instead of the regular one.
            AddMapping(Converter, "Gehalt", 100, Amount:=True)
            ' " gehalt " matches "Gehalt". The position is then split: 2500 goes to 100 (amount
            ' only) and 160 goes to 101 (hours only).
            AddMapping(Converter, " gehalt ", 101, Hours:=True)
            ' Erika uses the temporary mapping 150 instead of 100 and 101. Since 150 takes only
            ' the amount, her 20 hours are booked as 0.
            AddMapping(Converter, "Gehalt", 150, Amount:=True, Temporary:=True)
            ' The -30 is booked under 201 instead of 200.
            AddMapping(Converter, "Fahrgeld", 200, NegativeLANo:=201, Amount:=True)
            ' Info is ignored, so its 10 produces no booking.
            AddMapping(Converter, "Info", 900, Amount:=True, Ignore:=True)
            ' For period 3/2024, the start dates 0/0 and 1/2024 qualify and 4/2024 does not. The
            ' latest of them, 1/2024, picks 305.
            AddMapping(Converter, "Prämie", 300, Amount:=True)
            AddMapping(Converter, "Prämie", 305, Amount:=True, Month:=1, Year:=2024)
            AddMapping(Converter, "Prämie", 310, Amount:=True, Month:=4, Year:=2024)

            Dim ReadOK As Boolean
            Dim Bookings = Import(Converter, {"Max", "Erika"},
                                  {Sheet("Max Muster", "1001", {"Gehalt", 2500, 160}, {"Fahrgeld", -30}, {"Info", 10}, {"Prämie", 100}),
                                   Sheet("Erika Muster", "2002", {"Gehalt", 800, 20})}, ReadOK)

            Assert.True(ReadOK)
            Assert.Equal({"Erika 502 150 800 0 12",
                          "Max 501 100 2500 0 12",
                          "Max 501 101 0 160 12",
                          "Max 501 201 -30 0 12",
                          "Max 501 305 100 0 12"}, Bookings)
        Finally
            Converter.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Import_PositionWithoutMapping_BooksWageTypeZeroAndLogsIt()
        Dim Converter As clsConverterBase = TestEnvironment.NewSession()
        Try
            AddMapping(Converter, "Gehalt", 100, Amount:=True)
            ' Only a temporary coworker's mapping exists, so for Max the position has none.
            AddMapping(Converter, "Sonderzahlung", 400, Amount:=True, Temporary:=True)

            Dim ReadOK As Boolean
            ' Sonderzahlung finds only the temporary mapping, which does not apply to Max.
            Dim Bookings = Import(Converter, {"Max"}, {Sheet("Max Muster", "1001", {"Gehalt", 2500}, {"Sonderzahlung", 50})}, ReadOK)

            ' The unmapped position is booked as wage type 0 with amount 0, not 50.
            Assert.Equal({"Max 501 0 0 0 12", "Max 501 100 2500 0 12"}, Bookings)
            Dim Session As clsSession = Converter.Session
            Assert.True(Session.DataSet.tabWageBookings.Single(Function(B) B.LANo = 0).NoWageMapping)
            ' Single requires exactly one log entry naming the position. It must be a warning tied
            ' to its file and sheet.
            Dim Entry = Session.DataSet.tabLog.Single(Function(L) L.LogEntry.Contains("Sonderzahlung"))
            Assert.Equal(CInt(clsLog.LogTypeID.Warning), Entry.LogType)
            Assert.Equal("Lohn.xlsx", Entry.XLSFileName)
            Assert.Equal("Max", Entry.XLSWorksheetName)
        Finally
            Converter.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub MessageFile_HoldsEveryUsedIDAndFillsItsParameters()
        ' Walks up from the test output folder until it finds a folder with src/PRIVONOR.vbproj.
        Dim Src As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(Src, "src", "PRIVONOR.vbproj"))
            Src = IO.Path.GetDirectoryName(Src.TrimEnd(IO.Path.DirectorySeparatorChar))
        Loop
        Src = IO.Path.Combine(Src, "src")

        Dim Used As New SortedSet(Of Integer), WithParams As New HashSet(Of Integer), WithoutParams As New HashSet(Of Integer)
        For Each File As String In IO.Directory.GetFiles(Src, "*.vb")
            Dim Code As String = IO.File.ReadAllText(File)
            ' Collects every message ID written after Message(, GeneralMessage =, MessageID = or
            ' ReturnMessage =. For example, "Message(852).Show" yields 852.
            For Each M As Match In Regex.Matches(Code, "(?:Message\(|GeneralMessage = |MessageID = |ReturnMessage = )(\d+)")
                Used.Add(CInt(M.Groups(1).Value))
            Next
            ' A call Message(n).Text/Show with arguments passes parameters; without them the text
            ' must not hold placeholders.
            For Each M As Match In Regex.Matches(Code, "Message\((\d+)\)\.(?:Text|Show)(\(\s*[^\s)])?")
                ' Group 2 needs "(" followed by a character that is neither a space nor ")". So
                ' ".Show(Name)" counts as with parameters, while ".Text()" and ".Text( )" count as
                ' without.
                If M.Groups(2).Success Then WithParams.Add(CInt(M.Groups(1).Value)) Else WithoutParams.Add(CInt(M.Groups(1).Value))
            Next
        Next
        ' Makes sure the scan actually read the sources, since 852 must be among the found IDs.
        Assert.Contains(852, Used)

        Dim Converter As clsConverterBase = TestEnvironment.NewConverter()
        Dim Faults As New List(Of String)
        Try
            For Each ID As Integer In Used
                Dim Text As String
                Try
                    ' The text is filled with the ten arguments P0 to P9. An ID with no message
                    ' raises KeyNotFoundException and is reported as missing.
                    Text = Converter.Messenger.Message(ID).Text((From i In Enumerable.Range(0, 10) Select "P" & i).ToArray)
                Catch ex As KeyNotFoundException
                    Faults.Add(ID & ": fehlt")
                    Continue For
                End Try
                ' A placeholder left in the filled text was not replaced by any of the ten
                ' arguments.
                If Regex.IsMatch(Text, "\{\d+\}") Then Faults.Add(ID & ": Platzhalter bleibt stehen")
                ' A call that passes arguments expects the text to use at least {0}, which shows
                ' up as P0.
                If WithParams.Contains(ID) AndAlso Not Text.Contains("P0") Then Faults.Add(ID & ": Parameter fehlt im Text")
                ' A call without arguments expects the raw text to hold no brace at all.
                If WithoutParams.Contains(ID) AndAlso Converter.Messenger.Message(ID).Text().Contains("{") Then Faults.Add(ID & ": Platzhalter ohne Parameter")
            Next
        Finally
            Converter.Dispose()
        End Try
        ' All faults are gathered first, so one run reports every faulty ID together.
        Assert.Empty(Faults)
    End Sub

End Class
