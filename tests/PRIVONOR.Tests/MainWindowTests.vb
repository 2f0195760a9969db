Imports System.IO

''' <summary>
''' Das Hauptfenster (frmConverterManager) auf einem frischen Datenordner: Start, Mandanten,
''' Einlesen, Exportieren, Archivieren, Speichern und interne Funktionen.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' Holds the folder from TestEnvironment.NewDataFolder. Each test calls that before Start, and
    ''' the converter's database file then turns up in this folder, as the first test checks.
    ''' </summary>
    Private _Folder As String
    Private _Converter As clsConverterBase
    Private _Form As frmConverterManager
    ''' <summary>
    ''' Collects message IDs over the whole test. Restart does not clear it, so IDs shown before a
    ''' restart stay in the list.
    ''' </summary>
    Private ReadOnly _Shown As New List(Of Integer)

    ''' <summary>
    ''' Starts like Sub Main: converter, Init, main window. Shown message IDs are recorded and
    ''' answered with Yes.
    ''' </summary>
    Private Sub Start()
        ' Restart also calls Start, so each time a new converter is made and initialised and the
        ' answer hook is set again.
        _Converter = New clsConverterBase
        _Converter.Init()
        ixnoviaUniversal.Messenger.AnswerForTests = Function(ID, Text)
                                                        _Shown.Add(ID)
                                                        Return MsgBoxResult.Yes
                                                    End Function
        _Form = New frmConverterManager(_Converter)
        _Form.Show()
    End Sub

    Private Sub Restart()
        ' The form is closed while the converter still lives, because closing saves both
        ' databases. Only then is the converter disposed and everything started again from the
        ' saved files.
        _Form.Close()
        _Converter.Dispose()
        Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit calls Dispose after each test; the checks cover tests that never called Start and
        ' forms that are already closed.
        If _Form IsNot Nothing AndAlso Not _Form.IsDisposed Then _Form.Close()
        If _Converter IsNot Nothing Then _Converter.Dispose()
    End Sub

    ''' <summary>
    ''' A new mandate with existing folders, mappings for personnel no. 4711 and cost centre 12, a
    ''' wage mapping for "Gehalt", and one workbook in the import folder.
    ''' </summary>
    Private Function PreparedSession() As clsSession
        _Folder = TestEnvironment.NewDataFolder()
        Start()
        ' The new mandate becomes the converter's current session. Its settings row then gets real
        ' import, export and archive folders under the test folder.
        _Form.mnuNewMandate.PerformClick()
        Dim Session As clsSession = _Converter.Session
        With Session.MandateSettings.MandateSettingsRow
            .ImportPath = Directory.CreateDirectory(Path.Combine(_Folder, "Import")).FullName
            .ExportPath = Directory.CreateDirectory(Path.Combine(_Folder, "Export")).FullName
            .ArchiveRootPath = Directory.CreateDirectory(Path.Combine(_Folder, "Archiv")).FullName
        End With
        Session.DataSet.tabPersonalNoMappings.AddtabPersonalNoMappingsRow("4711", 101, "Muster, Max", False, False, 0, 0, False)
        Session.DataSet.tabCostCenterMappings.AddtabCostCenterMappingsRow("12", 12, False, 0, 0, False)
        ' The wage mapping goes into the converter's dataset, not the session's, unlike the two
        ' mappings above.
        Dim Wage As dtsConverterBase.tabWageMappingsRow = _Converter.DataSet.tabWageMappings.NewtabWageMappingsRow
        Wage.PositionName = "Gehalt"
        Wage.LANo = 200
        Wage.NeedsAmount = True
        Wage.NeedsHours = True
        _Converter.DataSet.tabWageMappings.AddtabWageMappingsRow(Wage)

        ' The sheet holds the period 03/2024, the branch cell 12 and personnel no. 4711. It has
        ' two positions: Gehalt with 2500.5 in the € column and 160 in Std., and Zuschlag with
        ' 100, for which no wage mapping exists.
        Workbooks.Make(Path.Combine(_Folder, "Import", "Muster.xlsx"), "Muster", New Object(,) {
            {"Lohnabrechnung 03/2024", "Filiale: 12 Mitte", Nothing, Nothing},
            {"Muster, Max", "Pers.Nr.: 4711", Nothing, Nothing},
            {Nothing, Nothing, Nothing, Nothing},
            {"Abrechnung", Nothing, Nothing, Nothing},
            {"Bezeichnung", "€", "Std.", "Tage"},
            {"Gehalt", 2500.5, 160, Nothing},
            {"Zuschlag", 100, Nothing, Nothing},
            {"Monatsergebnis", Nothing, Nothing, Nothing}})
        Return Session
    End Function

    ''' <summary>
    ''' After the restart the mandate must come back with its edited name. DeleteMandate is answered
    ''' Yes by the hook from Start and records message 901. It must leave no session, no list entry,
    ''' no tree node and no mandate file.
    ''' </summary>
    <Fact>
    Public Sub StartAddRestartDeleteMandate()
        _Folder = TestEnvironment.NewDataFolder()
        Start()
        Assert.True(File.Exists(Path.Combine(_Folder, "GALLEREL-1Database.xml")))
        Assert.StartsWith("DK 10144-1", _Form.Text)
        Assert.Equal(0, _Form.lstMandates.Items.Count)
        Assert.False(_Form.mnuImport.Enabled)

        _Form.mnuNewMandate.PerformClick()
        Dim MandateID As Integer = _Converter.Session.MandateID
        Assert.Equal("Neuer Mandant (1)", _Form.lstMandates.Text)
        Assert.Equal(6, _Form.tvMain.Nodes.Count)
        Assert.True(_Form.mnuImport.Enabled)

        ' A name edited in the settings follows in the list; closing saves both databases.
        _Converter.Session.MandateSettings.MandateSettingsRow.MandateName = "Bäckerei"
        Assert.Equal("Bäckerei (1)", _Form.lstMandates.Text)
        Restart()

        Assert.NotNull(_Converter.Session)
        Assert.Equal(MandateID, _Converter.Session.MandateID)
        Assert.Equal("Bäckerei (1)", _Form.lstMandates.Text)
        Assert.Equal("Bäckerei (1)", _Form.tvMain.Nodes(0).Text)

        _Form.DeleteMandate()
        Assert.Contains(901, _Shown)
        Assert.Null(_Converter.Session)
        Assert.Equal(0, _Form.lstMandates.Items.Count)
        Assert.Equal(0, _Form.tvMain.Nodes.Count)
        Assert.False(File.Exists(Path.Combine(_Folder, MandateID.ToString & ".XML")))
    End Sub

    ''' <summary>
    ''' Node 3 of the first mandate is selected. After a second mandate is created, the selected
    ''' node must be Einstellungen and carry a new form instance, and that form must be the one
    ''' shown in the right-hand panel.
    ''' </summary>
    <Fact>
    Public Sub AnotherMandateOpensOnTheScreenThatWasSelected()
        _Folder = TestEnvironment.NewDataFolder()
        Start()
        _Form.mnuNewMandate.PerformClick()
        _Form.tvMain.SelectedNode = _Form.tvMain.Nodes(3)
        Dim Before As Form = CType(_Form.tvMain.SelectedNode.Tag, clsMainTreeview.clsNodeTagInfo).Form

        _Form.mnuNewMandate.PerformClick()

        Assert.Equal("Einstellungen", _Form.tvMain.SelectedNode.Text)
        Dim After As Form = CType(_Form.tvMain.SelectedNode.Tag, clsMainTreeview.clsNodeTagInfo).Form
        Assert.NotSame(Before, After)
        Assert.Same(After, _Form.SplitContainer1.Panel2.Controls(0))
    End Sub

    <Fact>
    Public Sub ImportFillsBookingsAndLogAndReportsFailuresAndWarnings()
        Dim Session As clsSession = PreparedSession()
        ' A second workbook whose sheet has no period fails.
        Workbooks.Make(Path.Combine(_Folder, "Import", "Leer.xlsx"), "Leer", New Object(,) {{"Kein Zeitraum"}})

        ' The export folder has no workbooks, so ImportFrom returns False and message 905 is
        ' shown.
        Assert.False(_Form.ImportFrom(Path.Combine(_Folder, "Export")))
        Assert.Contains(905, _Shown)

        ' ImportFrom returns False here as well, because Leer.xlsx fails. Muster.xlsx still yields
        ' two bookings. One has LANo 200 from the Gehalt mapping, with personnel no. 101 mapped
        ' from 4711, cost centre 12 and amount 2500.5. The other has LANo 0.
        Assert.False(_Form.ImportFrom(Path.Combine(_Folder, "Import")))
        Dim Bookings = Session.DataSet.tabWageBookings.OrderBy(Function(r) r.LANo).ToList
        Assert.Equal(2, Bookings.Count)
        Assert.Equal(0, Bookings(0).LANo)
        Assert.Equal(200, Bookings(1).LANo)
        Assert.Equal(101, Bookings(1).PersonalNo)
        Assert.Equal(12, Bookings(1).CostCenter)
        Assert.Equal(2500.5D, Bookings(1).Amount)
        Dim Failures As Integer = Session.DataSet.tabLog.Select("LogType=" & CInt(clsLog.LogTypeID.Failure)).Length
        Dim Warnings As Integer = Session.DataSet.tabLog.Select("LogType=" & CInt(clsLog.LogTypeID.Warning)).Length
        Assert.True(Failures > 0 AndAlso Warnings > 0)
        ' The status text counts the Failure and Warning rows of the log, and the tree switches to
        ' the log screen.
        Assert.Equal("Fehler: " & Failures & ", Warnungen: " & Warnings, _Form.tslStatus.Text)
        Assert.Equal("Protokoll", _Form.tvMain.SelectedNode.Text)

        ' The log's "show wage bookings" selects the screen, or says there are none.
        Session.OnSourceFileWageBookingsNeeded("Muster.xlsx")
        Assert.Equal("Lohnbuchungen", _Form.tvMain.SelectedNode.Text)
        Session.OnSourceFileWageBookingsNeeded("Leer.xlsx")
        Assert.Contains(910, _Shown)
    End Sub

    <Fact>
    Public Sub ExportAndArchiveWriteAndMoveFiles()
        Dim Session As clsSession = PreparedSession()
        _Form.ImportFrom(Path.Combine(_Folder, "Import"))
        Dim Faulty = Session.DataSet.tabWageBookings.Single(Function(r) r.LANo = 0)

        ' An amount without wage type blocks the export and is held in view.
        Faulty.Amount = 50
        Assert.False(_Form.CheckExport())
        Assert.Contains(813, _Shown)
        Assert.True(Faulty.HoldInView)
        Assert.Equal("Lohnbuchungen", _Form.tvMain.SelectedNode.Text)

        Faulty.Amount = 0
        Assert.True(_Form.CheckExport())
        ' One file, 1_2024_03.txt, is written with one line. It holds the mapped personnel no.
        ' 101, the period 2024 and 3, and LANo 200. Then come the amount and hours with a decimal
        ' comma and two places, 0,00 for the empty Tage column, and cost centre 12 last.
        Assert.Equal(1, _Form.ExportTo(Path.Combine(_Folder, "Export")))
        Assert.Equal("1;101;2024;3;200;2500,50;160,00;0,00;12",
                     File.ReadAllText(Path.Combine(_Folder, "Export", "1_2024_03.txt")).Trim)
        Assert.Equal(Path.Combine(_Folder, "Export"), Session.LastUsedExportPath)

        ' Archivate moves the workbook out of the import folder into Archiv\1\2024-03, with the
        ' month taken from the sheet's period, and reports 908.
        Assert.Equal(1, _Form.Archivate())
        Assert.Contains(908, _Shown)
        Assert.False(File.Exists(Path.Combine(_Folder, "Import", "Muster.xlsx")))
        Assert.True(File.Exists(Path.Combine(_Folder, "Archiv", "1", "2024-03", "Muster.xlsx")))
    End Sub

    <Fact>
    Public Sub SaveHoldsFaultyMappingsInViewAndSavesAnyway()
        _Folder = TestEnvironment.NewDataFolder()
        Start()
        _Form.mnuNewMandate.PerformClick()
        ' A mapping with Addison number 0 makes SaveData show 803, hold the row in view and select
        ' the mapping screen. The row is still written into the mandate's XML file.
        Dim Row = _Converter.Session.DataSet.tabPersonalNoMappings.AddtabPersonalNoMappingsRow("9999", 0, "Ohne Nummer", False, False, 0, 0, False)

        _Form.SaveData()
        Assert.Contains(803, _Shown)
        Assert.True(Row.HoldInView)
        Assert.Equal("Pers.Nrn.Überltg.", _Form.tvMain.SelectedNode.Text)
        Assert.Contains("Ohne Nummer", File.ReadAllText(Path.Combine(_Folder, _Converter.Session.MandateID.ToString & ".XML")))
    End Sub

    <Fact>
    Public Sub WrongImperatorPasswordOpensNothing()
        _Folder = TestEnvironment.NewDataFolder()
        Start()
        Dim OpenBefore As Integer = Application.OpenForms.OfType(Of frmInternalFunctions).Count
        ' A wrong password returns False with message 909 and must not add another open
        ' frmInternalFunctions.
        Assert.False(_Form.OpenInternalFunctions("falsch"))
        Assert.Contains(909, _Shown)
        Assert.Equal(OpenBefore, Application.OpenForms.OfType(Of frmInternalFunctions).Count)
    End Sub

End Class
