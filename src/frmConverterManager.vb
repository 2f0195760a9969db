Imports ixnoviaUniversal

''' <summary>
''' Hauptfenster (Mandantenübersicht): Mandantenliste und Navigationsbaum links, das Formular des
''' gewählten Knotens rechts. Die Menüs fragen nur nach Ordner bzw. Kennwort und rufen dann die
''' Friend-Methoden, die die Arbeit tun.
''' </summary>
Friend Class frmConverterManager

    ''' <summary>
    ''' Both fields are WithEvents, so assigning a new object to _Session in
    ''' Converter_SessionChanged unhooks the old session's progress and log handlers and hooks the
    ''' new one's.
    ''' </summary>
    Private WithEvents _Converter As clsConverterBase = Nothing
    Private WithEvents _Session As clsSession = Nothing
    Private _Messenger As Messenger = Nothing
    ''' <summary>
    ''' Set while RefreshMandateList rebinds the list. Rebinding raises SelectedIndexChanged, and
    ''' without this flag lstMandates_SelectedIndexChanged would open mandates in the middle of
    ''' filling.
    ''' </summary>
    Private _ListIsFilling As Boolean = False

    Friend Sub New(ByVal Converter As clsConverterBase)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        _Converter = Converter
        ' _Converter must be assigned first because both reads go through it. _Session is Nothing
        ' here when no mandate is open yet.
        _Messenger = _Converter.Messenger
        _Session = _Converter.Session
    End Sub

    Private Sub frmConverterManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The list and the menus are set up before any auto-open, so a failed open still leaves a
        ' filled list and an enabled New-mandate menu.
        RefreshMandateList()
        SetTitleAndMenus()
        ' FirstMandateAutoLoad is True only when exactly one mandate exists.
        If _Session Is Nothing AndAlso _Converter.FirstMandateAutoLoad Then
            ' Row 0 of the same view the list is bound to. The "MandateID" column is the list's
            ' ValueMember.
            OpenMandate(CInt(_Converter.MandateSelectionListView(0)("MandateID")))
        End If
    End Sub

    Private Sub frmConverterManager_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The shown form is hidden first: a hidden settings screen checks no fields while it goes.
        Panel2Clear()
        ' Save is called with True as its second argument here, while mnuSave passes False.
        tvMain.Unload()
        _Converter.Save(False, True)
    End Sub

#Region "Mandanten"

    Private Sub RefreshMandateList()
        _ListIsFilling = True
        lstMandates.DisplayMember = "Entry"
        lstMandates.ValueMember = "MandateID"
        ' Assigning DataSource can select the first entry and raise SelectedIndexChanged, which
        ' _ListIsFilling suppresses.
        lstMandates.DataSource = _Converter.MandateSelectionListView
        If _Session Is Nothing Then
            ' With no session nothing is highlighted, so a click even on the first entry raises
            ' SelectedIndexChanged and opens it.
            lstMandates.SelectedIndex = -1
        Else
            ' The highlight follows the open session rather than the user's last click. After a
            ' failed open, the list jumps back to the mandate still in use.
            lstMandates.SelectedValue = _Session.MandateID
        End If
        _ListIsFilling = False
    End Sub

    Private Sub SetTitleAndMenus()
        ' For example, product "Manager" with release "R2" and mandate "Muster" number 12 gives
        ' "Manager (R2) - Muster (12)".
        Text = _Converter.ProductName & " (" & _Converter.ReleaseInfo & ")"
        If _Session IsNot Nothing Then
            With _Session.MandateSettings.MandateSettingsRow
                Text &= " - " & .MandateName & " (" & .MandateNo.ToString & ")"
            End With
        End If
        ' These five menus act on an open mandate. Their Enabled state is the only guard
        ' mnuImport, mnuExport and mnuArchivate have before they use _Session.
        For Each Item As ToolStripItem In New ToolStripItem() {mnuImport, mnuExport, mnuArchivate, mnuSave, mnuDeleteMandate}
            Item.Enabled = _Session IsNot Nothing
        Next
    End Sub

    ''' <summary>
    ''' Opens a mandate. A locked mandate or a user abort leaves the previous session open.
    ''' </summary>
    Private Sub OpenMandate(ByVal MandateID As Integer)
        Try
            _Converter.CreateNewSession(MandateID)
        Catch ex As clsSession.SessionInitFailedException
            ' Message 902 receives the exception's text as its parameter.
            _Messenger.Message(902).Show(ex.Message)
        End Try
        ' The list is refreshed whether or not the open succeeded, so its selection always matches
        ' _Session again.
        RefreshMandateList()
    End Sub

    Private Sub lstMandates_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstMandates.SelectedIndexChanged
        ' SelectedValue is Nothing while no entry is selected, for example after SelectedIndex =
        ' -1.
        If _ListIsFilling OrElse lstMandates.SelectedValue Is Nothing Then Exit Sub
        Dim MandateID As Integer = CInt(lstMandates.SelectedValue)
        ' Clicking the mandate that is already open does not reopen it.
        If _Session Is Nothing OrElse _Session.MandateID <> MandateID Then OpenMandate(MandateID)
    End Sub

    Private Sub mnuNewMandate_Click(sender As Object, e As EventArgs) Handles mnuNewMandate.Click
        ' The new mandate is opened through the MandateAdded handler below.
        _Converter.AddMandate()
    End Sub

    ''' <summary>
    ''' Deletes the open mandate after a Yes.
    ''' </summary>
    Friend Sub DeleteMandate()
        If _Session Is Nothing Then Exit Sub
        ' lstMandates.Text is the "Entry" text of the selected item, which RefreshMandateList
        ' keeps on the open mandate.
        If _Messenger.Message(901).Show(lstMandates.Text) = MsgBoxResult.Yes Then _Converter.DeleteMandate()
    End Sub

    Private Sub mnuDeleteMandate_Click(sender As Object, e As EventArgs) Handles mnuDeleteMandate.Click
        DeleteMandate()
    End Sub

    Private Sub Converter_MandateAdded(MandateID As Integer) Handles _Converter.MandateAdded
        OpenMandate(MandateID)
    End Sub

    Private Sub Converter_MandateListChanged() Handles _Converter.MandateListChanged
        RefreshMandateList()
        SetTitleAndMenus()
    End Sub

    Private Sub Converter_SessionChanged(MandateID As Integer) Handles _Converter.SessionChanged
        ' _Session must be updated before the tree, list and title are rebuilt, because each of
        ' them reads it. Panel2Clear removes the old session's form before the tree is rebuilt for
        ' the new one.
        _Session = _Converter.Session
        Panel2Clear()
        tvMain.Build(_Session)
        RefreshMandateList()
        SetTitleAndMenus()
    End Sub

#End Region

#Region "Navigation"

    Private Sub Panel2Clear()
        ' Controls.Clear removes the forms without disposing them. They stay in their nodes' tags
        ' and are shown again on the next AfterSelect.
        For Each Ctrl As Control In SplitContainer1.Panel2.Controls
            Ctrl.Hide()
        Next
        SplitContainer1.Panel2.Controls.Clear()
    End Sub

    Private Sub tvMain_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvMain.AfterSelect
        Panel2Clear()
        ' TryCast yields Nothing for a node whose Tag is not a clsNodeTagInfo, rather than
        ' throwing.
        Dim TagInfo As clsMainTreeview.clsNodeTagInfo = TryCast(e.Node.Tag, clsMainTreeview.clsNodeTagInfo)
        ' The header node has no form.
        If TagInfo IsNot Nothing AndAlso TagInfo.Form IsNot Nothing Then
            ' The node forms set TopLevel to False, so each can be added as a child control that
            ' fills Panel2.
            SplitContainer1.Panel2.Controls.Add(TagInfo.Form)
            TagInfo.Form.Show()
        End If
    End Sub

    ''' <summary>
    ''' Selects the node of the form with this name and returns the form.
    ''' </summary>
    Private Function ShowForm(ByVal FormName As String) As Form
        ' Returns Nothing when no node carries that form name.
        Dim NodeX As TreeNode = tvMain.GetNode(FormName)
        If NodeX Is Nothing Then Return Nothing
        ' Setting SelectedNode raises AfterSelect, which puts the form into Panel2.
        tvMain.SelectedNode = NodeX
        Return CType(NodeX.Tag, clsMainTreeview.clsNodeTagInfo).Form
    End Function

    ''' <summary>
    ''' True when valid. Otherwise the faulty rows of the reported part are held in view, its node
    ''' is selected and the message is shown.
    ''' </summary>
    Private Function ShowValidateResult(ByVal Result As clsConverterBase.ValidateResult) As Boolean
        ' A MessageID of -1 means the check passed.
        If Result.MessageID = -1 Then Return True
        If Result.LogicObject IsNot Nothing Then
            ' The settings have no rows to hold in view.
            If TypeOf Result.LogicObject Is clsWageBookings Then CType(Result.LogicObject, clsWageBookings).SetHoldInView()
            If TypeOf Result.LogicObject Is clsPersonalNoMappings Then CType(Result.LogicObject, clsPersonalNoMappings).SetHoldInView()
            If TypeOf Result.LogicObject Is clsCostCenterMappings Then CType(Result.LogicObject, clsCostCenterMappings).SetHoldInView()
            ' Only top-level nodes are searched, and the first node whose LogicObject is the
            ' reported object is selected. Its AfterSelect then shows the held rows.
            For Each NodeX As TreeNode In tvMain.Nodes
                If CType(NodeX.Tag, clsMainTreeview.clsNodeTagInfo).LogicObject Is Result.LogicObject Then
                    tvMain.SelectedNode = NodeX
                    Exit For
                End If
            Next
        End If
        ' The message is shown after the node is selected, so the faulty part is already on screen
        ' behind it.
        _Messenger.Message(Result.MessageID).Show(Result.MsgParams)
        Return False
    End Function

    Private Sub Session_SourceFileWageBookingsNeeded(SourceFileName As String) Handles _Session.SourceFileWageBookingsNeeded
        ' Opens the wage bookings form on that workbook, or shows message 910 when the workbook
        ' has no bookings.
        If _Session.WageBookings.HasWageBookings(SourceFileName) Then
            CType(ShowForm("frmWageBookings"), frmWageBookings).ShowSourceFile(SourceFileName)
        Else
            _Messenger.Message(910).Show(SourceFileName)
        End If
    End Sub

#End Region

#Region "Einlesen, Exportieren, Archivieren, Speichern"

    Private Sub mnuImport_Click(sender As Object, e As EventArgs) Handles mnuImport.Click
        ' The Import-level check runs before the dialog, so a failed check shows its message and
        ' no folder dialog opens.
        If Not ShowValidateResult(_Session.MandateSettings.Validate(clsConverterBase.ValidationLevels.Import)) Then Exit Sub
        Using Dlg As New FolderBrowserDialog
            Dlg.Description = "Importordner auswählen"
            Dlg.ShowNewFolderButton = False
            Dlg.SelectedPath = _Session.XLSReader.GetCurrentImportPath()
            If Dlg.ShowDialog(Me) = DialogResult.OK Then ImportFrom(Dlg.SelectedPath)
        End Using
    End Sub

    ''' <summary>
    ''' Reads the workbooks of the folder, then shows the log with failures and warnings in the
    ''' status bar. Returns the reader's result.
    ''' </summary>
    Friend Function ImportFrom(ByVal Folder As String) As Boolean
        Dim ReadOK As Boolean = False
        ' Stored before reading, so it is kept even when Read throws.
        _Session.LastUsedImportPath = Folder
        Try
            ReadOK = _Session.XLSReader.Read(Folder)
        Catch ex As clsXLSReader.NoXLSFilesFoundException
            _Messenger.Message(905).Show(Folder)
            Return False
        Catch ex As clsXLSReader.XLSTerminationException
            _Messenger.Message(906).Show(ex.Message)
            Return False
        End Try

        ' Reached whenever Read returns, even with False. The tree is rebuilt so its forms show
        ' the newly read data, then the log node is selected.
        tvMain.Build(_Session)
        ShowForm("frmLog")
        ' Set after Read has returned, so any clearing by Session_ProgressEnd during the read does
        ' not wipe it. For example, "Fehler: 2, Warnungen: 5".
        tslStatus.Text = "Fehler: " & _Session.Log.Failures.ToString & ", Warnungen: " & _Session.Log.Warnings.ToString
        Return ReadOK
    End Function

    Private Sub mnuExport_Click(sender As Object, e As EventArgs) Handles mnuExport.Click
        If Not CheckExport() Then Exit Sub
        Using Dlg As New FolderBrowserDialog
            Dlg.Description = "Exportordner auswählen"
            ' The last export folder is preferred only if it is set and still exists. Otherwise
            ' the mandate's configured ExportPath is used.
            If _Session.LastUsedExportPath.Length > 0 AndAlso IO.Directory.Exists(_Session.LastUsedExportPath) Then
                Dlg.SelectedPath = _Session.LastUsedExportPath
            Else
                Dlg.SelectedPath = _Session.MandateSettings.MandateSettingsRow.ExportPath
            End If
            If Dlg.ShowDialog(Me) = DialogResult.OK Then ExportTo(Dlg.SelectedPath)
        End Using
    End Sub

    ''' <summary>
    ''' Checks the settings and every wage booking for the export.
    ''' </summary>
    Friend Function CheckExport() As Boolean
        ' The wage bookings are checked only after the settings pass, so at most one message
        ' appears.
        If Not ShowValidateResult(_Session.MandateSettings.Validate(clsConverterBase.ValidationLevels.Export)) Then Return False
        Return ShowValidateResult(_Session.WageBookings.Validate(clsConverterBase.ValidationLevels.Export))
    End Function

    Friend Function ExportTo(ByVal Folder As String) As Integer
        _Session.LastUsedExportPath = Folder
        ' The count returned by Write is shown together with the folder in message 907 and passed
        ' back to the caller.
        Dim Count As Integer = _Session.AddisonWriter.Write(Folder)
        _Messenger.Message(907).Show(Count.ToString, Folder)
        Return Count
    End Function

    Private Sub mnuArchivate_Click(sender As Object, e As EventArgs) Handles mnuArchivate.Click
        Archivate()
    End Sub

    ''' <summary>
    ''' Moves the workbooks into the archive. Returns the count, or -1 when the settings fail.
    ''' </summary>
    Friend Function Archivate() As Integer
        ' -1 lets callers tell a failed settings check apart from an archive run that moved no
        ' workbooks.
        If Not ShowValidateResult(_Session.MandateSettings.Validate(clsConverterBase.ValidationLevels.Archivate)) Then Return -1
        Dim Count As Integer = _Session.Archivar.Archivate()
        _Messenger.Message(908).Show(Count.ToString)
        Return Count
    End Function

    Private Sub mnuSave_Click(sender As Object, e As EventArgs) Handles mnuSave.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' A failed check is shown, the data are saved either way.
    ''' </summary>
    Friend Sub SaveData()
        ' The result of ShowValidateResult is ignored. Without an open mandate there is nothing to
        ' check, and Save still runs.
        If _Session IsNot Nothing Then ShowValidateResult(_Session.Validate(clsConverterBase.ValidationLevels.Save))
        _Converter.Save(False, False)
    End Sub

    Private Sub mnuClose_Click(sender As Object, e As EventArgs) Handles mnuClose.Click
        Close()
    End Sub

#End Region

#Region "Fortschritt"

    Private Sub Session_ProgressInit(Count As Integer) Handles _Session.ReadingInit, _Session.ValidatingInit, _Session.ArchivatingInit
        ' Reading, validating and archiving share one progress bar, and each phase resets its
        ' range here.
        tspProgress.Maximum = Count
        tspProgress.Value = 0
    End Sub

    Private Sub Session_Progress(Message As String, ProgressValue As Integer) Handles _Session.ReadingProgress, _Session.ValidatingProgress, _Session.ArchivatingProgress
        ' Clamped because setting Value above Maximum throws. For example, with Maximum 10 a
        ' report of 12 sets 10.
        tspProgress.Value = Math.Min(ProgressValue, tspProgress.Maximum)
        tslStatus.Text = Message
        ' Repaints the strip at once, rather than waiting until window messages are next
        ' processed.
        StatusStrip1.Refresh()
    End Sub

    Private Sub Session_ProgressEnd() Handles _Session.ReadingComplete, _Session.ReadingFailed, _Session.ValidatingComplete, _Session.ValidatingFailed, _Session.ArchivatingComplete, _Session.ArchivatingFailed
        ' Complete and Failed events both land here, so the bar and status text are reset either
        ' way.
        tspProgress.Value = 0
        tslStatus.Text = ""
    End Sub

#End Region

#Region "Extras"

    Private Sub mnuInternalFunctions_Click(sender As Object, e As EventArgs) Handles mnuInternalFunctions.Click
        Dim Password As String = InputBox("Kennwort:", "Interne Funktionen")
        ' InputBox returns an empty string on Cancel, so Cancel and an empty entry both end
        ' without a message.
        If Password.Length > 0 Then OpenInternalFunctions(Password)
    End Sub

    ''' <summary>
    ''' Only the imperator password opens the internal functions.
    ''' </summary>
    Friend Function OpenInternalFunctions(ByVal Password As String) As Boolean
        ' Any other text, including one differing only in case under binary comparison, shows
        ' message 909 and returns False.
        If Password <> _Converter.ImperatorPassword Then
            _Messenger.Message(909).Show()
            Return False
        End If
        ' Using disposes the dialog once its modal run ends.
        Using Dlg As New frmInternalFunctions(_Converter)
            Dlg.ShowDialog(Me)
        End Using
        Return True
    End Function

    Private Sub mnuInfo_Click(sender As Object, e As EventArgs) Handles mnuInfo.Click
        With _Converter
            ' Message 900 receives six parameters in this order.
            _Messenger.Message(900).Show(.ProductName, .ReleaseInfo, .ProgramVersion.VersionString(),
                                         .DataBaseVersion.VersionString(), .SerialNo, .LicenceInfo)
        End With
    End Sub

#End Region

End Class
