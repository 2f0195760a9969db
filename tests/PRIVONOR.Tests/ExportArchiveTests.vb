Imports System.IO

''' <summary>
''' Export für Addison (clsAddisonWriter) und Archivierung der Arbeitsmappen (clsArchivar) nach
''' einem Import, so wie das Hauptfenster sie über die Session aufruft.
''' </summary>
Public Class ExportArchiveTests

    ''' <summary>
    ''' Each call returns a new, uniquely named folder under the temp directory, so workbooks,
    ''' exports and archives of different tests never meet.
    ''' </summary>
    Private Shared Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "privonor-tests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>
    ''' Ein Tabellenblatt für Max Muster (1001, Filiale 12); Positions = {Bezeichnung, €, Std., Tage}.
    ''' </summary>
    Private Shared Function Sheet(Period As String, ParamArray Positions As Object()()) As Object(,)
        ' Rows 0 to 4 hold the header and positions start at row 5. The row after the last
        ' position gets the month-result marker. With two positions the array has rows 0 to 7,
        ' with the marker in row 7, and four columns.
        Dim Cells(5 + Positions.Length, 3) As Object
        Cells(0, 0) = "Lohnabrechnung " & Period : Cells(0, 1) = "Filiale: 12 Mitte"
        Cells(1, 0) = "Max Muster" : Cells(1, 1) = "Pers.Nr.: 1001"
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
    ''' Mandant 42 mit Export- und Archivordner, Überleitungen 1001 -> 501, Filiale 12 -> 900 und
    ''' Gehalt -> Lohnart 100 (Sonderzahlung hat keine); importiert Maerz.xlsx (03/2024, mit
    ''' Sonderzahlung) und April.xlsx (04/2024). Gibt den Importordner zurück.
    ''' </summary>
    Private Shared Function Import(Converter As clsConverterBase) As String
        Dim Session As clsSession = Converter.Session
        ' The wage mapping goes into the converter's dataset, while the personnel and cost-centre
        ' mappings go into the session's. Only the position named Gehalt is mapped, so the extra
        ' payment in the first workbook is booked with wage type 0, which the export test relies
        ' on.
        Dim Mapping = Converter.DataSet.tabWageMappings.NewtabWageMappingsRow
        Mapping.PositionName = "Gehalt" : Mapping.LANo = 100 : Mapping.LANoNegativeValues = 0
        Mapping.NeedsAmount = True : Mapping.NeedsHours = True : Mapping.NeedsDays = True
        Mapping.Ignore = False : Mapping.TemporaryCoworker = False : Mapping.ValidFromMonth = 0 : Mapping.ValidFromYear = 0
        Converter.DataSet.tabWageMappings.AddtabWageMappingsRow(Mapping)
        Session.DataSet.tabPersonalNoMappings.AddtabPersonalNoMappingsRow("1001", 501, "Max Muster", False, False, 0, 0, False)
        Session.DataSet.tabCostCenterMappings.AddtabCostCenterMappingsRow("12", 900, False, 0, 0, False)
        With Session.MandateSettings.MandateSettingsRow
            .MandateNo = 42
            .ExportPath = NewFolder()
            .ArchiveRootPath = NewFolder()
        End With

        Dim ImportPath As String = NewFolder()
        ' There are two workbooks for two periods: the first holds a mapped and an unmapped
        ' position, and the second holds a negative amount.
        Workbooks.Make(Path.Combine(ImportPath, "Maerz.xlsx"), "Max", Sheet("03/2024", {"Gehalt", 2500.5, 160.25, 2}, {"Sonderzahlung", 50}))
        Workbooks.Make(Path.Combine(ImportPath, "April.xlsx"), "Max", Sheet("04/2024", {"Gehalt", -100, 8, 1}))
        Session.XLSReader.Read(ImportPath)
        ' Both workbooks must be recorded after reading, otherwise the archiving tests would start
        ' from the wrong state.
        Assert.Equal(2, Session.DataSet.tabXLSFiles.Count)
        Return ImportPath
    End Function

    <Fact>
    Public Sub Export_WritesOneFilePerPeriodWithoutWageTypeZero()
        Dim Converter As clsConverterBase = TestEnvironment.NewSession()
        Try
            Dim Session As clsSession = Converter.Session
            Import(Converter)
            Dim ExportPath As String = Session.MandateSettings.MandateSettingsRow.ExportPath
            ' A stale file with the first period's export name is written in advance; the content
            ' check below shows that Write overwrites it.
            File.WriteAllText(Path.Combine(ExportPath, "42_2024_03.txt"), "alter Export")
            ' This precondition matters: the wage-type-0 booking exists in the first period. Its
            ' absence from the exported line below therefore shows that Write leaves such bookings
            ' out.
            Assert.Contains(Session.DataSet.tabWageBookings, Function(B) B.LANo = 0 AndAlso B.PeriodMonth = 3)

            ' Write is expected to return the number of files it wrote, one per period.
            Assert.Equal(2, Session.AddisonWriter.Write(ExportPath))

            Assert.Equal({"42_2024_03.txt", "42_2024_04.txt"}, Directory.GetFiles(ExportPath).Select(Function(F) Path.GetFileName(F)).OrderBy(Function(F) F))
            ' The fields are mandate, mapped personnel number, year, month, wage type, amount,
            ' hours, days and mapped cost centre. Decimals use a comma and two places: 2500.5
            ' becomes 2500,50, 160.25 becomes 160,25 and 2 becomes 2,00. Each line ends with CRLF
            ' and the file is read as ASCII.
            Assert.Equal("42;501;2024;3;100;2500,50;160,25;2,00;900" & vbCrLf, Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(ExportPath, "42_2024_03.txt"))))
            ' The negative amount keeps its sign (-100,00), and the cost centre 12 is again
            ' written as 900.
            Assert.Equal("42;501;2024;4;100;-100,00;8,00;1,00;900" & vbCrLf, Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(ExportPath, "42_2024_04.txt"))))
        Finally
            Converter.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Archivate_MovesTheWorkbooksIntoTheirPeriodFolders()
        Dim Converter As clsConverterBase = TestEnvironment.NewSession()
        Try
            Dim Session As clsSession = Converter.Session
            Dim ImportPath As String = Import(Converter)
            ' The archive layout is archive root, then the mandate number, then a year-month
            ' folder. A stale copy of the first workbook is placed there beforehand to show that
            ' archiving replaces it.
            Dim MandatePath As String = Path.Combine(Session.MandateSettings.MandateSettingsRow.ArchiveRootPath, "42")
            Directory.CreateDirectory(Path.Combine(MandatePath, "2024-03"))
            File.WriteAllText(Path.Combine(MandatePath, "2024-03", "Maerz.xlsx"), "alte Datei")
            Dim Events As New List(Of String)
            AddHandler Session.ArchivatingInit, Sub(Count As Integer) Events.Add("Init " & Count)
            AddHandler Session.ArchivatingProgress, Sub(Message As String, Value As Integer) Events.Add("Progress " & Value)
            AddHandler Session.ArchivatingComplete, Sub() Events.Add("Complete")
            AddHandler Session.ArchivatingFailed, Sub() Events.Add("Failed")

            Assert.Equal(2, Session.Archivar.Archivate())

            ' The expected order is one Init carrying the file count, then one Progress per file
            ' with a zero-based index, then Complete. Failed does not fire on success.
            Assert.Equal({"Init 2", "Progress 0", "Progress 1", "Complete"}, Events)
            ' Archiving moves the workbooks out of the import folder and removes their rows from
            ' tabXLSFiles.
            Assert.Empty(Directory.GetFiles(ImportPath))
            Assert.Empty(Session.DataSet.tabXLSFiles)
            Assert.True(File.Exists(Path.Combine(MandatePath, "2024-04", "April.xlsx")))
            Assert.NotEqual("alte Datei", File.ReadAllText(Path.Combine(MandatePath, "2024-03", "Maerz.xlsx")))
        Finally
            Converter.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Archivate_LogsAVanishedWorkbookAndSkipsIt()
        Dim Converter As clsConverterBase = TestEnvironment.NewSession()
        Try
            Dim Session As clsSession = Converter.Session
            Dim ImportPath As String = Import(Converter)
            ' Deleting one workbook after the import leaves its row in tabXLSFiles without a file
            ' behind it.
            File.Delete(Path.Combine(ImportPath, "Maerz.xlsx"))

            ' Only the workbook that could be moved is counted.
            Assert.Equal(1, Session.Archivar.Archivate())

            ' The vanished file gets exactly one warning, logged under its bare file name, while
            ' its tabXLSFiles row, which holds the full path, stays in place.
            Dim Entry = Session.DataSet.tabLog.Single(Function(L) L.LogType = CInt(clsLog.LogTypeID.Warning) AndAlso L.LogEntry.Contains("nicht gefunden"))
            Assert.Equal("Maerz.xlsx", Entry.XLSFileName)
            Assert.Equal(Path.Combine(ImportPath, "Maerz.xlsx"), Session.DataSet.tabXLSFiles.Single.XLSFileName)
            Assert.True(File.Exists(Path.Combine(Session.MandateSettings.MandateSettingsRow.ArchiveRootPath, "42", "2024-04", "April.xlsx")))
        Finally
            Converter.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Archivate_RaisesFailedAndPassesTheErrorOn()
        Dim Converter As clsConverterBase = TestEnvironment.NewSession()
        Try
            Dim Session As clsSession = Converter.Session
            Dim ImportPath As String = Import(Converter)
            ' Der Archivordner ist eine Datei, der Periodenordner kann nicht angelegt werden.
            Dim ArchiveRootPath As String = Path.Combine(NewFolder(), "Archiv")
            File.WriteAllText(ArchiveRootPath, "")
            Session.MandateSettings.MandateSettingsRow.ArchiveRootPath = ArchiveRootPath
            Dim Failed As Boolean = False
            AddHandler Session.ArchivatingFailed, Sub() Failed = True

            ' Archivate must raise ArchivatingFailed and still pass the exception on. Both
            ' workbooks stay in the import folder.
            Assert.ThrowsAny(Of IOException)(Function() Session.Archivar.Archivate())

            Assert.True(Failed)
            Assert.Equal(2, Directory.GetFiles(ImportPath).Length)
        Finally
            Converter.Dispose()
        End Try
    End Sub

End Class
