Imports ixnoviaUniversal

#Region "clsLog"

Friend Class clsLog


#Region "Member"

    Private _Session As clsSession


#End Region

#Region "Enums"

    Friend Enum LogTypeID
        Info = 0
        Warning = 1
        Failure = 2
    End Enum

#End Region

#Region "Properties"

    ''' <summary>
    ''' Ruft die Parent-Session ab
    ''' </summary>
    Friend ReadOnly Property Parent() As clsSession
        Get
            Return _Session
        End Get
    End Property 'Parent()

    ''' <summary>
    ''' Ruft die Anzahl der Fehler-Einträge ab
    ''' </summary>
    Friend ReadOnly Property Failures() As Integer
        Get
            Dim intResult As Integer = 0

            Try
                ' The filter is built from the enum's number, giving "Logtype=2". If Compute's
                ' object result cannot be cast to Integer, for example DBNull, the count is
                ' reported as 0.
                intResult = _Session.DataSet.tabLog.Compute("Count(LogID)", "Logtype=" + CInt(LogTypeID.Failure).ToString)
            Catch icex As InvalidCastException
                intResult = 0
            Catch ex As Exception
                Throw ex
            End Try

            Return intResult
        End Get 'Get
    End Property 'Failures()

    ''' <summary>
    ''' Ruft die Anzahl der Warn-Einträge ab
    ''' </summary>
    Friend ReadOnly Property Warnings() As Integer
        Get
            Dim intResult As Integer = 0

            Try
                ' The filter is built the same way for warnings, "Logtype=1".
                intResult = _Session.DataSet.tabLog.Compute("Count(LogID)", "Logtype=" + CInt(LogTypeID.Warning).ToString)
            Catch icex As InvalidCastException
                intResult = 0
            Catch ex As Exception
                Throw ex
            End Try

            Return intResult
        End Get 'Get
    End Property 'Warnings()

#End Region

#Region "Methoden"

    ''' <summary>
    ''' clsLog New
    ''' </summary>
    ''' <param name="Parent">Parent-Session</param>
    Friend Sub New(ByVal Parent As clsSession)

        MyBase.New()

        _Session = Parent

    End Sub 'New

    Friend Sub AddLogEntry(LogTypeID As LogTypeID, _
                            ByVal Entry As String, _
                            ByVal XLSFullFileName As String, _
                            ByVal XLSFileName As String, _
                            ByVal XLSWorkSheetName As String)

        ' Every entry starts as not done and is committed at once, so log rows are never
        ' pending changes.
        _Session.DataSet.tabLog.AddtabLogRow(LogTypeID, _
                                             Entry, _
                                             XLSFullFileName, _
                                             XLSFileName, _
                                             XLSWorkSheetName, _
                                             False).AcceptChanges()

    End Sub 'AddLogEntry()

    ''' <summary>
    ''' Log-Einträge löschen
    ''' </summary>
    Friend Sub Clear()

        With _Session.DataSet.tabLog
            .Clear()
            .AcceptChanges()
        End With

    End Sub 'Clear()

    ''' <summary>
    ''' Log-View für JIRA-OBS-common-270 (Log-Arbeiten)
    ''' </summary>
    ''' <param name="Filter">Filter, der angewendet werden soll. String.Empty für kein Filter.</param>
    ''' <returns>Die gef. gefilterte und nach LogID sortierte Log-View</returns>
    Friend Function LogView(ByVal Filter As String) As DataView

        ' An empty Filter shows all rows. CurrentRows leaves out deleted entries, and entries
        ' are sorted by LogID.
        Return New DataView(_Session.DataSet.tabLog, _
                                Filter, _
                                "LogID", DataViewRowState.CurrentRows)

    End Function 'LogView()

    ''' <summary>
    ''' Alle Logeinträge, die für eine Quelldatei gelten als getan markieren
    ''' </summary>
    ''' <param name="XLSFullFileName">Der volle Pfad zur XLS-Quelldatei</param>
    ''' <returns>
    ''' Anzahl der als getan markierten Einträge
    ''' </returns>
    Friend Function SetDone(XLSFullFileName As String) As Integer

        Dim intResult As Integer = 0
        Dim ResultItems As List(Of dtsSession.tabLogRow)

        ' The path must match the stored XLSFullFileName exactly. No match returns 0.
        ResultItems = (From CurrentLog As dtsSession.tabLogRow _
                           In _Session.DataSet.tabLog _
                        Where CurrentLog.XLSFullFileName = XLSFullFileName).ToList

        If Not ResultItems Is Nothing Then

            If ResultItems.Count > 0 Then

                For Each CurrentLogEntry As dtsSession.tabLogRow In ResultItems
                    With CurrentLogEntry
                        .Done = True
                        ' Each row is committed so the Done flag is not left as a pending
                        ' change.
                        .AcceptChanges()
                        intResult += 1
                    End With
                Next
            End If
        End If

        Return intResult

    End Function 'SetDone()

#End Region

End Class

#End Region

#Region "clsCostCenterMappings"

Friend Class clsCostCenterMappings

#Region "Structs"

    ''' <summary>
    ''' GetAddisonCostCenter Result based on JIRA-OBS-common-270
    ''' </summary>
    Friend Structure GetAddisonCostCenterResult
        ''' <summary>
        ''' Addison-Kostenstelle exists?
        ''' </summary>
        Public Success As Boolean
        ''' <summary>
        ''' Addison CostCenter Mapping was added? 
        ''' </summary>
        ''' <remarks>Success should be set to false if true</remarks>
        Public Added As Boolean
        ''' <summary>
        ''' Addison-Kostenstelle selected
        ''' </summary>
        Public CostCenterAddison As Integer
        ''' <summary>
        ''' Mapping should be ignored?
        ''' </summary>
        Public Ignore As Boolean
    End Structure 'GetAddisonCostCenterResult

#End Region

#Region "Member"

    Private _Session As clsSession

    Private _Messenger As Messenger

    Private _AddisonCostCenterValidator As Validators.IntegerValidator
    Private _ValidFromMonthValidator As Validators.IntegerValidator
    Private _ValidFromYearValidator As Validators.IntegerValidator

#End Region

#Region "Properties"

    ''' <summary>
    ''' Ruft die Parent-Session ab
    ''' </summary>
    Friend ReadOnly Property Parent() As clsSession
        Get
            Return _Session
        End Get
    End Property 'Parent()

    ''' <summary>
    ''' Ruft die View auf Tabelle tabCostCenterMappings ab.
    ''' </summary>
    Friend ReadOnly Property CostCenterMappingsView() As DataView
        Get
            ' Sorted like the lookup, by year, month, then origin, so a 0/0 entry comes first.
            ' Each call builds a new view.
            Return New DataView(_Session.DataSet.tabCostCenterMappings, _
                            "", _
                            "ValidFromYear, ValidFromMonth, CostCenterOrigin", _
                            DataViewRowState.CurrentRows)
        End Get
    End Property 'CostCenterMappingsView

#End Region

#Region "Methoden"

    ''' <summary>
    ''' New
    ''' </summary>
    ''' <param name="Session">Parent-Session</param>
    Friend Sub New(Session As clsSession)

        MyBase.New()

        _Session = Session
        _Messenger = _Session.Parent.Messenger

        'Default-Werte setzen////////////////////////////////////////////////////////////////////////
        With _Session.DataSet.tabCostCenterMappings
            ' Defaults let rows added through the grid start as an empty origin, 0 and False
            ' instead of DBNull. The typed row getters throw on DBNull.
            .CostCenterOriginColumn.DefaultValue = String.Empty
            .CostCenterAddisonColumn.DefaultValue = 0
            .IgnoreColumn.DefaultValue = False
            .ValidFromMonthColumn.DefaultValue = 0
            .ValidFromYearColumn.DefaultValue = 0
            .HoldInViewColumn.DefaultValue = False
        End With

        'JIRA-common-693/////////////////////////////////////////////////////////////////////////////
        _AddisonCostCenterValidator = New Validators.IntegerValidator("AddisonCostCenters")
        With _AddisonCostCenterValidator
            .BasicType = GetType(Int32)
            .GeneralMessage = 794
            .EmptyAllowed = False
            ' An Addison number must lie between 1 and 99999999, and zero is rejected.
            .ZeroAllowed = False
            .LowerBound = 1
            .UpperBound = 99999999
        End With

        'JIRA-common-693
        _ValidFromMonthValidator = New Validators.IntegerValidator("ValidFromMonth")
        With _ValidFromMonthValidator
            .BasicType = GetType(Int32)
            .GeneralMessage = 808
            .EmptyAllowed = False
            ' A month of 0 is allowed for the period-independent 0/0 mapping, and other months
            ' lie between 1 and 12.
            .ZeroAllowed = True   'ValidFromMonth = 0 for Validity
            .LowerBound = 0
            .UpperBound = 12
        End With

        'JIRA-common-693
        _ValidFromYearValidator = New Validators.IntegerValidator("ValidFromYear")
        With _ValidFromYearValidator
            .BasicType = GetType(Int32)
            .GeneralMessage = 809
            .EmptyAllowed = False
            ' A year of 0 is allowed for the 0/0 mapping, although it is below LowerBound. The
            ' lookup treats year 0 as earlier than every period.
            .ZeroAllowed = True 'ValidFromYear = 0 for Validity
            .LowerBound = 2013
            .UpperBound = 2030
        End With

    End Sub 'New

    ''' <summary>
    ''' Find Addison CostCenter Number from _Session.DataSet.tabCostCenterMappings as defined in JIRA-OBS-common-270.
    ''' </summary>
    ''' <param name="PeriodMonth">PeriodMonth of the DataRowsNewAccounts (DK10145)</param>
    ''' <param name="PeriodYear">PeriodYear of the DataRowsNewAccounts (DK10145)</param>
    ''' <param name="CostCenterOrigin">CostCenterOrigin of the DataRowsNewAccounts (DK10145)</param>
    ''' <param name="XLSFileToRead">Full XLS File Path</param>
    ''' <param name="XLSFileName">XLS File Name</param>
    ''' <param name="WorkSheetName">Excel Worksheet Name</param>
    ''' <returns>GetAddisonCostCenterResult Structure</returns>
    Friend Function GetAddisonCostCenter(ByVal PeriodMonth As Integer, _
                                         ByVal PeriodYear As Integer, _
                                         ByVal CostCenterOrigin As String, _
                                         ByVal XLSFileToRead As String, _
                                         ByVal XLSFileName As String, _
                                         ByVal WorkSheetName As String) As GetAddisonCostCenterResult

        Dim result As GetAddisonCostCenterResult
        Dim tmpCostCenterOrigin As String = CostCenterOrigin
        Dim blnFound As Boolean = False

        ' Origins are compared trimmed, lower-cased and with all spaces removed, so "KST 10"
        ' and "kst10" find the same mapping. A Nothing origin throws a NullReferenceException
        ' here, before the empty check.
        tmpCostCenterOrigin = tmpCostCenterOrigin.Trim.ToLower.Replace(" ", "")
        If tmpCostCenterOrigin.Length = 0 Then Throw New ApplicationException("CostCenterOrigin darf nicht leer sein!")

        Dim lstCandidates As List(Of dtsSession.tabCostCenterMappingsRow)
        Dim CostCenterMapping As dtsSession.tabCostCenterMappingsRow
        ' Candidates are the mappings that start on or before the period: an earlier year, or
        ' the same year with a month not after PeriodMonth. A 0/0 entry always qualifies and
        ' sorts first. Example: entries 2020/3 and 2021/1 with period 2021/6 both qualify, in
        ' that order. With period 2020/2 neither qualifies.
        lstCandidates = (From CurrentCostCenterMapping As dtsSession.tabCostCenterMappingsRow _
                           In _Session.DataSet.tabCostCenterMappings _
                        Where CurrentCostCenterMapping.CostCenterOrigin.Trim.ToLower.Replace(" ", "") = tmpCostCenterOrigin _
                        And ((CurrentCostCenterMapping.ValidFromYear = PeriodYear And CurrentCostCenterMapping.ValidFromMonth <= PeriodMonth) _
                           Or CurrentCostCenterMapping.ValidFromYear < PeriodYear) _
                      Order By CurrentCostCenterMapping.ValidFromYear, _
                               CurrentCostCenterMapping.ValidFromMonth).ToList

        If Not lstCandidates Is Nothing Then
            If lstCandidates.Count > 0 Then
                'Nur dann CostCenterMapping = lstCandidates(0), wenn für den Monat und das Jahr kein Mapping vorhanden ist. Sonst letztes Mapping aus lstCandidates nehmen!//////////////////////////////
                CostCenterMapping = lstCandidates(0)
                ' The last candidate, the latest start, wins: 2021/1 in the example above. The
                ' 0/0 entry sorts first, so it is used only when no dated entry qualifies.
                If lstCandidates.Count > 1 Then
                    CostCenterMapping = lstCandidates(lstCandidates.Count - 1)
                End If

                result.Success = True
                result.Added = False
                'Das muss ein != NULL(VB) Result geben, weil sonst DataRowsNewAccount.Valid = False ist, und DataRowsNewAccount nicht neu aufgebaut wird.
                result.CostCenterAddison = CostCenterMapping.CostCenterAddison
                result.Ignore = CostCenterMapping.Ignore
                ' A mapping without an Addison number counts as unsuccessful and is logged as
                ' a failure. CostCenterAddison and Ignore are still returned from the row, and
                ' this happens even when Ignore is set.
                If CostCenterMapping.CostCenterAddison = 0 Then
                    result.Success = False
                    _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, _
                                             "Für die Kostenstelle " & tmpCostCenterOrigin & " " & _
                                             "ist keine Kostenstellen-Überleitung vorhanden." & vbCrLf & _
                                             "Die Überleitung wurde angelegt, muss aber um die Addison-Kostenstellen-Nr. ergänzt werden.", _
                                             XLSFileToRead, XLSFileName, WorkSheetName)
                End If
                blnFound = True
            End If
        End If

        ' This branch runs only when no mapping qualified, so the placeholder gets 0/0 and
        ' matches every later period for this origin.
        If Not blnFound Then
            Dim tmpValidFromMonth As Integer
            Dim tmpValidFromYear As Integer
            If lstCandidates Is Nothing OrElse lstCandidates.Count = 0 Then
                tmpValidFromMonth = 0
                tmpValidFromYear = 0
            Else
                tmpValidFromMonth = PeriodMonth
                tmpValidFromYear = PeriodYear
            End If

            Dim row As dtsSession.tabCostCenterMappingsRow
            ' The placeholder stores the normalized origin with Addison 0 and Ignore off. The
            ' next lookup for this origin finds it and logs a failure, while this first call
            ' only reports Added.
            row = _Session.DataSet.tabCostCenterMappings.AddtabCostCenterMappingsRow(tmpCostCenterOrigin, _
                                                             0, _
                                                             False, _
                                                             tmpValidFromMonth, _
                                                             tmpValidFromYear, _
                                                             False)
            ' Committed at once so the placeholder does not stay a pending Added row.
            row.AcceptChanges()
            result.Success = False
            result.Added = True
            result.CostCenterAddison = 0
            result.Ignore = False
        End If

        Return result

    End Function 'GetAddisonCostCenter()

    ''' <summary>
    ''' _Session.DataSet.tabCostCenterMappings kennzeichnen welche Datensätze aufgrund einer Validation in Error sind.
    ''' </summary>
    Friend Sub SetHoldInView()

        ' The reset commits the table, so rows marked afterwards are exactly the ones with a
        ' RowError.
        ResetHoldInView()
        ' DataTable.AcceptChanges commits every pending change in the table. Added rows become
        ' Unchanged and pending deletions are removed for good.
        _Session.DataSet.tabCostCenterMappings.AcceptChanges()

        Dim lstRows As List(Of dtsSession.tabCostCenterMappingsRow)
        lstRows = (From drCurrent As dtsSession.tabCostCenterMappingsRow In _Session.DataSet.tabCostCenterMappings _
                Where drCurrent.RowError <> "").ToList

        If Not lstRows Is Nothing Then
            If lstRows.Count > 0 Then
                For Each drCurrent As dtsSession.tabCostCenterMappingsRow In lstRows
                    With drCurrent
                        .HoldInView = True
                        ' Committing here keeps HoldInView from showing up as a user edit.
                        .AcceptChanges()
                    End With
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' _Session.DataSet.tabCostCenterMappings kennzeichnen welche Datensätze NICHT in Error sind.
    ''' </summary>
    Friend Sub ResetHoldInView()


        ' This commits all pending edits and deletions of the mappings table, not only the
        ' HoldInView flags.
        _Session.DataSet.tabCostCenterMappings.AcceptChanges()

        Dim lstRows As List(Of dtsSession.tabCostCenterMappingsRow)
        lstRows = (From drCurrent As dtsSession.tabCostCenterMappingsRow In _Session.DataSet.tabCostCenterMappings _
                Where drCurrent.HoldInView = True).ToList

        If Not lstRows Is Nothing Then
            If lstRows.Count > 0 Then
                For Each drCurrent As dtsSession.tabCostCenterMappingsRow In lstRows
                    With drCurrent
                        .HoldInView = False
                        ' Committing each row keeps the flag change from leaving the row
                        ' Modified.
                        .AcceptChanges()
                    End With
                Next
            End If
        End If

    End Sub 'ResetHoldInView()

    ''' <summary>
    ''' Bestimmte Zelle validieren.
    ''' </summary>
    ''' <param name="Control">Das Control</param>
    ''' <param name="ShowMsg">Auch Meldungen anzeigen?</param>
    ''' <returns>Das Validierungs-Ergebnis</returns>
    Friend Function Validate(ByVal Control As Object, ByVal ShowMsg As Boolean) As clsConverterBase.ValidateResult

        Dim result As New clsConverterBase.ValidateResult
        With result
            .MessageID = -1
            .MsgParams = {}
            .LogicObject = Me
            .InvalidFieldName = String.Empty
        End With

        Dim CtrlTypeFound As Boolean = False
        Dim Value As String = String.Empty
        Dim ValidationOK As Boolean = True
        Dim DataGridCell As DataGridViewCell = Nothing
        Dim FieldName As String = String.Empty
        Dim drDataGridViewRow As dtsSession.tabCostCenterMappingsRow = Nothing

        If Control Is Nothing Then Throw New ArgumentException("Control wurde nicht angegeben!")

        ' Only DataGridViewCell is accepted, and any other control type throws below.
        If Not CtrlTypeFound AndAlso TypeOf Control Is DataGridViewCell Then
            DataGridCell = CType(Control, DataGridViewCell)
            CtrlTypeFound = True

            'Ist dann nicht der Fall wenn NewRow gerade per Cancel rückgängig gemacht wird.
            If DataGridCell.OwningRow.IsNewRow Then
                ValidationOK = False
            Else
                ' EditedFormattedValue is the text as typed, before it is committed to the
                ' bound row.
                Value = DataGridCell.EditedFormattedValue.ToString
            End If
        End If

        If Not CtrlTypeFound Then Throw New ArgumentException("Control wird nicht unterstützt!")

        If ValidationOK Then
            Dim tmpRow As DataGridViewRow
            tmpRow = DirectCast(Control, DataGridViewCell).OwningRow

            If tmpRow Is Nothing Then ValidationOK = False
            If ValidationOK AndAlso tmpRow.DataBoundItem Is Nothing Then ValidationOK = False

            If ValidationOK Then
                ' The bound item can be a DataRowView (grid bound to a view) or the row
                ' itself, and both resolve to the same typed row.
                If TypeOf (tmpRow.DataBoundItem) Is DataRowView Then
                    drDataGridViewRow = CType(CType(tmpRow.DataBoundItem, DataRowView).Row, dtsSession.tabCostCenterMappingsRow)
                End If

                If TypeOf (tmpRow.DataBoundItem) Is DataRow Then
                    drDataGridViewRow = CType(tmpRow.DataBoundItem, dtsSession.tabCostCenterMappingsRow)
                End If

                ' A cell of a deleted row is not validated.
                If drDataGridViewRow.RowState = DataRowState.Deleted Then ValidationOK = False
            End If
        End If

        If ValidationOK Then
            'Feldname bestimmen
            FieldName = clsUniversal.GetControlDataProperty(Control)
            If FieldName = String.Empty Then Throw New ArgumentException("Feldname für Steuerelement konnte nicht ermittelt werden!")

            'Validierung überschreiben um gjw. weitere Typprüfungen vorzunehmen
            result = Validate(FieldName, Value)

            If Not DataGridCell Is Nothing Then

                'Alten FehlerText löschen
                drDataGridViewRow.SetColumnError(FieldName, "")
                drDataGridViewRow.RowError = ""

                'Alten Wert wieder setzen, falls Validation fehlgeschlagen
                If result.MessageID >= 0 Then
                    If ShowMsg Then _Messenger.Message(result.MessageID).Show(result.MsgParams)

                    ' In silent mode the message is stored on the row instead, with the
                    ' general 795 text as RowError, so it can be shown later.
                    If Not ShowMsg Then
                        drDataGridViewRow.SetColumnError(FieldName, _Messenger.Message(result.MessageID).Text(result.MsgParams))
                        drDataGridViewRow.RowError = _Messenger.Message(795).Text()
                    End If
                End If

                ' The edited text is written to the cell whether it passed or not. A rejected
                ' value stays in place and is only marked.
                DataGridCell.Value = Value
                DataGridCell.DataGridView.UpdateCellValue(DataGridCell.ColumnIndex, DataGridCell.RowIndex)
            End If
        End If

        Return result

    End Function 'Validate Cell

    ''' <summary>
    ''' Bestimmte Zeile validieren.
    ''' </summary>
    ''' <param name="dgr">Das Control</param>
    ''' <param name="ShowMsg">Auch Meldungen anzeigen?</param>
    ''' <returns>Das Validierungs-Ergebnis</returns>
    Friend Function Validate(ByVal dgr As DataGridViewRow, ByVal ShowMsg As Boolean) As clsConverterBase.ValidateResult

        Dim result As New clsConverterBase.ValidateResult
        With result
            .MessageID = -1
            .MsgParams = {}
            .InvalidFieldName = String.Empty
            .LogicObject = Me
        End With

        ' blnNewRow is not read again. New rows pass the cell loop because the cell check
        ' skips them.
        Dim blnNewRow As Boolean = dgr.IsNewRow

        Dim CurrentCell As DataGridViewCell
        Dim Cell_validateResult As clsConverterBase.ValidateResult


        Try
            For Each CurrentCell _
                In dgr.Cells

                ' Cells are checked silently and the first failing cell ends the loop, so its
                ' message is the one reported.
                Cell_validateResult = Validate(CurrentCell, False)

                If Cell_validateResult.MessageID <> -1 Then
                    result = Cell_validateResult
                    Exit For
                End If
            Next

            'Cross-Field Validations/////////////////////////////////////////////////////////////////////

            'JIRA-common-693
            Dim ValidFromYear As Integer = 0
            Dim ValidFromMonth As Integer = 0
            If result.MessageID = -1 Then
                ' Month and year come from the committed cell values, while the origin below
                ' uses the edited text.
                ValidFromMonth = Convert.ToInt32(dgr.Cells("ValidFromMonth").Value)
                ValidFromYear = Convert.ToInt32(dgr.Cells("ValidFromYear").Value)

                ' Same both-zero-or-both-set rule as the row check, reported on ValidFromMonth
                ' with 810.
                If ValidFromYear = 0 And ValidFromMonth <> 0 Or ValidFromYear <> 0 And ValidFromMonth = 0 Then
                    result.MessageID = 810
                    result.InvalidFieldName = "ValidFromMonth"
                End If
            End If

            'JIRA-common-693 überprüfen ob für Gültig Ab (Monat, Jahr) und Kostenstelle Ursprung ein Eintrag mehrmals existiert
            If result.MessageID = -1 Then
                Dim intCostCenterMappingID As Integer = CType(dgr.Cells("CostCenterMappingID").Value, Integer)
                Dim strCostCenterOrigin As String = dgr.Cells("CostCenterOrigin").EditedFormattedValue.ToString.Trim.ToLower
                Dim lstCostCenterMapping As List(Of dtsSession.tabCostCenterMappingsRow)
                ' The duplicate rule matches the row check: another ID, the same origin after
                ' Trim and ToLower, and the same month and year give 796.
                lstCostCenterMapping = (From CurrentMapping As dtsSession.tabCostCenterMappingsRow _
                        In _Session.DataSet.tabCostCenterMappings _
                     Where CurrentMapping.RowState <> DataRowState.Deleted _
                     Where CurrentMapping.CostCenterMappingID <> intCostCenterMappingID _
                     And CurrentMapping.CostCenterOrigin.Trim.ToLower = strCostCenterOrigin _
                     And CurrentMapping.ValidFromMonth = ValidFromMonth _
                     And CurrentMapping.ValidFromYear = ValidFromYear).ToList
                'if DataRow was deleted, than Count = 0 and no Failure
                If Not lstCostCenterMapping Is Nothing Then
                    If lstCostCenterMapping.Count > 0 Then
                        result.MessageID = 796
                        result.InvalidFieldName = "ValidFromMonth"
                    End If
                End If
            End If

            ' Messages are shown only once, after all row checks, and only when the row
            ' failed.
            If ShowMsg And Not result.MessageID = -1 Then
                _Messenger.Message(result.MessageID).Show(result.MsgParams)
            End If

        Catch exIOOR As IndexOutOfRangeException
            'Hier nur nach Exception springen, wenn während editierung Zeilen
            'durch Nutzer gelöscht wurden.
        End Try

        Return result

    End Function 'Validate Row

    ''' <summary>
    ''' Gesamte Datatable validieren.
    ''' </summary>
    ''' <param name="Level">Validierungs-Schwere</param>
    ''' <returns>Das Validierungs-Ergebnis</returns>
    Friend Function Validate(ByVal Level As clsConverterBase.ValidationLevels) As clsConverterBase.ValidateResult

        Dim result As New clsConverterBase.ValidateResult
        With result
            .MessageID = -1
            .MsgParams = {}
            .InvalidFieldName = ""
            .LogicObject = Me
        End With

        Dim drMapping As dtsSession.tabCostCenterMappingsRow
        Dim Row_validateResult As clsConverterBase.ValidateResult

        ' Rows are checked in the view's sort order, and every row is visited even after a
        ' failure so each one gets its error marks.
        For Each drvCurrent As DataRowView In CostCenterMappingsView
            drMapping = CType(drvCurrent.Row, dtsSession.tabCostCenterMappingsRow)
            Row_validateResult = Validate(drMapping)

            ' Only the general 795 is returned, and details live in the row and column errors.
            If Row_validateResult.MessageID <> -1 Then
                result.MessageID = 795
            End If
        Next

        Return result

    End Function 'Validate Datatable

    ''' <summary>
    ''' Bestimmte Row zwischen Datatable und DGV sync.
    ''' </summary>
    ''' <param name="dr">Die Row</param>
    ''' <returns>Das Validierungs-Ergebnis</returns>
    Private Function Validate(ByVal dr As dtsSession.tabCostCenterMappingsRow) As clsConverterBase.ValidateResult

        Dim result As New clsConverterBase.ValidateResult
        With result
            .MessageID = -1
            .MsgParams = {}
            .InvalidFieldName = String.Empty
            .LogicObject = Me
        End With

        Dim blnFoundErrors As Boolean = False
        Dim ValidationOK As Boolean = True
        Dim RowValidateResult As clsConverterBase.ValidateResult

        If dr Is Nothing Then ValidationOK = False

        'Wenn die Zeile für das Datagrid nicht zugeordnet wurde oder gelöscht wurde braucht sie nicht validiert zu werden.
        If ValidationOK Then
            ' Detached and deleted rows also leave ValidationOK at True, so they go on to the
            ' checks below.
            If dr.RowState = DataRowState.Detached Or dr.RowState = DataRowState.Deleted Then ValidationOK = True
        End If

        If ValidationOK Then

            'Eine Zelle für eine bearbeitete Zeile wurde bereits durch den Validating-Event validiert,
            'aber das bedeutet nicht das die Gesamte Daten-Zeile valide ist, auch wenn keine Fehlermeldung eingeblendet wurde.
            dr.ClearErrors()

            'DataRow-Column Check/////////////////////////////////////////////////////////////////////////////////

            'Fehler in DataRow-Column setzen, für jede Spalte mit Fehler.
            For Each CurrentColumn As DataColumn In dr.Table.Columns

                RowValidateResult = Validate(CurrentColumn.ColumnName, dr(CurrentColumn.ColumnName).ToString)
                If RowValidateResult.MessageID >= 0 Then
                    blnFoundErrors = True
                    dr.SetColumnError(CurrentColumn.ColumnName, _Messenger.Message(RowValidateResult.MessageID).Text(RowValidateResult.MsgParams))
                End If

            Next

            'Cross-Field Validations/////////////////////////////////////////////////////////////////////

            'JIRA-common-693
            If Not blnFoundErrors Then
                ' Month and year must be both zero (valid for every period) or both non-zero.
                ' 5/0 and 0/2020 are rejected with 810.
                If dr.ValidFromYear = 0 And dr.ValidFromMonth <> 0 Or _
                        dr.ValidFromYear <> 0 And dr.ValidFromMonth = 0 Then
                    dr.SetColumnError("ValidFromMonth", _Messenger.Message(810).Text())
                    blnFoundErrors = True
                End If
            End If

            'Gleiche Keys doppelt
            'Wenn kein Fehler aufgetreten ist, dann Validation fortsetzen
            If Not blnFoundErrors Then
                Dim lstCostCenterMapping As List(Of dtsSession.tabCostCenterMappingsRow)
                ' Duplicates are rows with a different ID, the same month and year, and the
                ' same origin after Trim and ToLower. Inner spaces still count here, although
                ' the lookup removes them.
                lstCostCenterMapping = (From CurrentMapping As dtsSession.tabCostCenterMappingsRow _
                        In _Session.DataSet.tabCostCenterMappings _
                     Where CurrentMapping.CostCenterMappingID <> dr.CostCenterMappingID _
                     And CurrentMapping.ValidFromMonth = dr.ValidFromMonth _
                     And CurrentMapping.ValidFromYear = dr.ValidFromYear _
                     And CurrentMapping.CostCenterOrigin.Trim.ToLower = dr.CostCenterOrigin.Trim.ToLower).ToList

                'if DataRow was deleted, than Count = 0 and no Failure
                If Not lstCostCenterMapping Is Nothing Then
                    If lstCostCenterMapping.Count > 0 Then
                        dr.SetColumnError("ValidFromMonth", _Messenger.Message(796).Text())
                        blnFoundErrors = True
                    End If
                End If
            End If

            'Falls kein Flag "Aus Berechnung ausklammern" aktiviert ist, muss die Addison-Kostenstellen-Nr. > 0 sein.
            If Not blnFoundErrors Then
                If dr.Ignore = False Then
                    If dr.CostCenterAddison = 0 Then
                        dr.SetColumnError("CostCenterAddison", _Messenger.Message(796).Text())
                        ' Leaves blnFoundErrors as it was, so a zero Addison number on a
                        ' non-ignored row only marks the column. The row keeps an empty
                        ' RowError and no 795 is returned for it.
                        blnFoundErrors = False 'Converterblatt mit Addison KST Nr = 0 darf erzeugt werden.Wird nach Spotten(JIRA-OBS-common-270) erzeugt.
                    End If
                End If
            End If

            ' RowError holds the general 795 text, and the per-column texts stay on the
            ' columns.
            If blnFoundErrors Then
                dr.RowError = _Messenger.Message(795).Text()
                result.MessageID = 795
            End If

            If Not blnFoundErrors Then
                dr.RowError = String.Empty
            End If

        End If

        Return result

    End Function 'Validate Datarow

    ''' <summary>
    ''' Bestimmtes Feld validieren.
    ''' </summary>
    ''' <param name="FieldName">Feldname</param>
    ''' <param name="Value">Zu prüfender Wert</param>
    ''' <returns>Das Validierungs-Ergebnis</returns>
    Private Function Validate(ByVal FieldName As String, ByVal Value As String) As clsConverterBase.ValidateResult

        Dim tmpMessageID As Integer = -1
        Dim tmpMsgParams() As String = {}

        'Wenn Typprüfung fehlgeschlagen, tmpMsgParams mit Meldungs-ID und Meldungs-Parameter(n) setzen////////
        Select Case FieldName
            ' These columns are never checked, and any value passes.
            Case "CostCenterMappingID", "Ignore", "HoldInView"
                'nop, wird nie validiert.

            Case "CostCenterOrigin"
                ' A blank or whitespace-only origin is rejected with 797.
                If Value.Trim.Length = 0 Then tmpMessageID = 797 'Die Eigenschaft Kostenstelle Ursprung darf nicht leer sein.

            Case "ValidFromMonth"
                If Not _ValidFromMonthValidator.Validate(Value) Then
                    tmpMessageID = _ValidFromMonthValidator.GeneralMessage
                End If

            Case "ValidFromYear"
                If Not _ValidFromYearValidator.Validate(Value) Then
                    tmpMessageID = _ValidFromYearValidator.GeneralMessage
                End If

            Case "CostCenterAddison"
                If Not _AddisonCostCenterValidator.Validate(Value) Then
                    tmpMessageID = _AddisonCostCenterValidator.GeneralMessage
                End If

            ' Any field name not listed here throws an ArgumentException, including extra grid
            ' or table columns.
            Case Else
                Throw New ArgumentException("Feld " & FieldName & " nicht bekannt!")
        End Select

        'Das Validierungs-Ergebnis bestimmen/////////////////////////////////////////////////////////////
        Dim result As clsConverterBase.ValidateResult
        ' InvalidFieldName is set even when the value passed. MessageID -1 means success, and
        ' MsgParams is always empty.
        With result
            .MessageID = tmpMessageID
            .MsgParams = tmpMsgParams
            .InvalidFieldName = FieldName
            .LogicObject = Me
        End With

        Return result

    End Function 'Validate field by field

#End Region

End Class

#End Region
