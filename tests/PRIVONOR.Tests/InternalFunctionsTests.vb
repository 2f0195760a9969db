Imports System.IO

''' <summary>
''' The internal functions (opened behind the imperator password). The schema export is left out:
''' it asks for its folder in a FolderBrowserDialog and reports with a plain MsgBox.
''' </summary>
Public Class InternalFunctionsTests

    ''' <summary>
    ''' Show raises Load for the form; DoEvents then handles the window messages still queued, so
    ''' the form is up before a test clicks its buttons. The form stays open after the test.
    ''' </summary>
    Private Shared Function Open(Converter As clsConverterBase) As frmInternalFunctions
        Dim Functions As New frmInternalFunctions(Converter)
        Functions.Show()
        Application.DoEvents()
        Return Functions
    End Function

    ''' <summary>
    ''' The rows start with Addison numbers 0 and 58 for personnel and 0 and 9 for cost centres.
    ''' After the two clicks each table must read 1, 2 in mapping-ID order. HasChanges must also be
    ''' False, so the new rows and the renumbering are all accepted by the time the buttons return.
    ''' </summary>
    <Fact>
    Public Sub NumberingGivesTheMappingsAddisonNumbersFromOneInRowOrder()
        Dim Converter As clsConverterBase = NewSession()
        With Converter.Session.DataSet
            .tabPersonalNoMappings.AddtabPersonalNoMappingsRow("4711", 0, "Meier, Anna", False, False, 0, 0, False)
            .tabPersonalNoMappings.AddtabPersonalNoMappingsRow("4712", 58, "Schulz, Otto", False, False, 0, 0, False)
            .tabCostCenterMappings.AddtabCostCenterMappingsRow("Filiale Nord", 0, False, 0, 0, False)
            .tabCostCenterMappings.AddtabCostCenterMappingsRow("Filiale Süd", 9, False, 0, 0, False)
        End With
        Dim Functions As frmInternalFunctions = Open(Converter)

        Functions.ButtonSetPersonalNoMappings.PerformClick()
        Functions.ButtonSetCostCenterMappings.PerformClick()

        With Converter.Session.DataSet
            Assert.Equal({1, 2}, .tabPersonalNoMappings.OrderBy(Function(R) R.PersonalNoMappingID).Select(Function(R) R.PersonalNoAddison))
            Assert.Equal({1, 2}, .tabCostCenterMappings.OrderBy(Function(R) R.CostCenterMappingID).Select(Function(R) R.CostCenterAddison))
            Assert.False(.HasChanges)
        End With
    End Sub

    <Fact>
    Public Sub ShowSessionDatasetListsItsTablesShowsTheFirstThenTheChosenOne_WithoutMandate765()
        Dim Converter As clsConverterBase = NewSession()
        Dim Names As String() = Nothing
        Dim First As Object = Nothing
        Dim Shown As Object = Nothing
        Dim Ticks As Integer = 0
        Dim Functions As frmInternalFunctions = Open(Converter)

        ' The table form is modal: a timer picks a table in it and closes it
        Dim Closer As New Timer With {.Interval = 100}
        ' The handler runs on the UI thread inside the modal loop of the table form. Ticks counts
        ' every tick, including those before that form exists. After 50 ticks (about five seconds
        ' at 100 ms) it goes on even if the grid still has no data source.
        AddHandler Closer.Tick, Sub()
                                    Dim Tables As frmInternalTables = Application.OpenForms.OfType(Of frmInternalTables).FirstOrDefault
                                    Ticks += 1
                                    If Tables Is Nothing OrElse Not Tables.Visible Then Return
                                    Names = Tables.ToolStripComboBoxTables.Items.Cast(Of Object).Select(Function(N) N.ToString).ToArray
                                    First = Tables.DataGridView1.DataSource
                                    ' Not shown yet: try again
                                    If First Is Nothing AndAlso Ticks < 50 Then Return
                                    ' Choosing tabLog in the combo box must switch the grid's
                                    ' DataSource to that table, which Shown then captures.
                                    Tables.ToolStripComboBoxTables.SelectedItem = "tabLog"
                                    Shown = Tables.DataGridView1.DataSource
                                    Closer.Stop()
                                    Tables.Close()
                                End Sub
        Closer.Start()
        ' PerformClick returns only when the modal table form has been closed, so Names, First and
        ' Shown are filled before the asserts run.
        Functions.ButtonShowSessionDataset.PerformClick()
        Closer.Dispose()

        ' The combo box must list every table of the session dataset sorted by name, and the grid
        ' must first show the table that comes first in that order.
        Assert.Equal(Converter.Session.DataSet.Tables.Cast(Of DataTable).Select(Function(T) T.TableName).OrderBy(Function(N) N), Names)
        Assert.Same(Converter.Session.DataSet.Tables(Names(0)), First)
        Assert.Same(Converter.Session.DataSet.tabLog, Shown)

        ' This converter has no opened mandate, so each of the three buttons must answer with
        ' message 765 and nothing else.
        Dim WithoutMandate As frmInternalFunctions = Open(NewConverter())
        Dim Messages As List(Of Integer) = RecordMessages()
        WithoutMandate.ButtonShowSessionDataset.PerformClick()
        WithoutMandate.ButtonSetPersonalNoMappings.PerformClick()
        WithoutMandate.ButtonSetCostCenterMappings.PerformClick()
        Assert.Equal({765, 765, 765}, Messages)
    End Sub

    <Fact>
    Public Sub UnlockFreesAMandateHeldByAnotherComputer()
        Dim Converter As clsConverterBase = NewConverter()
        Dim ID As Integer = Converter.AddMandate()
        Dim LockFile As String = Path.Combine(Converter.DataPath, Converter.LockFileName)
        Dim Locks As XDocument = XDocument.Load(LockFile)
        ' Adds a lock entry for the mandate's file (the mandate ID plus .XML) that names another
        ' machine and process. CreateNewSession then refuses to open the mandate and leaves
        ' Session as Nothing.
        Locks.Root.Add(<Lock File=<%= ID & ".XML" %> ProcessID="1" Machine="ANDERER-PC" Instance="fremd"/>)
        Locks.Save(LockFile)
        Dim Shown As List(Of Integer) = RecordMessages()

        Converter.CreateNewSession(ID)
        Assert.Null(Converter.Session)

        ' The unlock button must end with message 780. Afterwards the same mandate opens, so the
        ' foreign lock entry no longer blocks it.
        Open(Converter).ButtonUnlockXMLFiles.PerformClick()
        Assert.Equal(780, Shown.Last)
        Converter.CreateNewSession(ID)
        Assert.Equal(ID, Converter.Session.MandateID)
    End Sub

End Class
