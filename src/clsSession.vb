''' <summary>
''' Represents one open mandate (client). It loads the mandate's XML data set through an
''' xmlDBManager, backs the file up and checks that its stored version matches the converter's
''' version. It then hands itself to helper objects (settings, mappings, wage bookings, XLS reader,
''' Addison writer, archivar), which are created lazily on first access. Those helpers report
''' reading, archiving and validating progress through the On* methods, which re-raise the events
''' declared here to subscribers. Save and DeleteDataSet do nothing once the manager is gone,
''' read-only or deleted. After Dispose, the helper properties no longer create new instances.
''' </summary>
Friend Class clsSession
    Implements IDisposable

    ''' <summary>
    ''' Loads, backs up, saves and deletes the mandate file. DeleteDataSet and Dispose set it to
    ''' Nothing, so every method that uses it after construction checks for Nothing first.
    ''' </summary>
    Private _XMLDBManager As ixnoviaUniversal.xmlDBManager = Nothing
    Private _DataSet As dtsSession = Nothing
    Private _Converter As clsConverterBase = Nothing
    Private _Messenger As ixnoviaUniversal.Messenger = Nothing
    ''' <summary>
    ''' Stays -1 only until the constructor stores the requested ID.
    ''' </summary>
    Private _MandateID As Integer = -1

    ''' <summary>
    ''' Helper objects are created on first read of their properties, each receiving this session as
    ''' its owner.
    ''' </summary>
    Private _Log As clsLog = Nothing
    Private _MandateSettings As clsMandateSettings = Nothing
    Private _WageMappings As clsWageMappings = Nothing
    Private _PersonalNoMappings As clsPersonalNoMappings = Nothing
    Private _CostCenterMappings As clsCostCenterMappings = Nothing
    Private _WageBookings As clsWageBookings = Nothing
    Private _XLSReader As clsXLSReader = Nothing
    Private _AddisonWriter As clsAddisonWriter = Nothing
    Private _Archivar As clsArchivar = Nothing

    ''' <summary>
    ''' Reused across ShowWorkSheet calls and replaced when the COM connection to it fails.
    ''' </summary>
    Private _Excel As Microsoft.Office.Interop.Excel.Application = Nothing


    ''' <summary>
    ''' Set by Dispose; once true, the lazy properties stop creating helpers and return whatever
    ''' their field holds.
    ''' </summary>
    Private _DisposedValue As Boolean
    Private _EnableProgressForms As Boolean = True
    Private _LastUsedImportPath As String
    Private _LastUsedExportPath As String

    Friend Event MandateSettingsChanged(ByVal NewMandateNo As Integer, ByVal NewMandateName As String)
    Friend Event Saving()
    Friend Event Saved()

    Friend Event Initializing()
    Friend Event InitializingComplete()
    Friend Event InitializingFailed()

    ''' <summary>
    ''' Each progress group runs Init with a count, then Progress messages, then Complete or Failed.
    ''' The events are raised only through the matching On* methods further down.
    ''' </summary>
    Friend Event ReadingInit(ByVal XlFilesCount As Integer)
    Friend Event ReadingProgress(ByVal Message As String, ByVal ProgressValue As Integer)
    Friend Event ReadingComplete()
    Friend Event ReadingFailed()

    Friend Event ArchivatingInit(ByVal XLSFilesCount As Integer)
    Friend Event ArchivatingProgress(ByVal Message As String, ByVal ProgressValue As Integer)
    Friend Event ArchivatingComplete()
    Friend Event ArchivatingFailed()

    Friend Event SourceFileWageBookingsNeeded(ByVal SourceFileName As String)

    Friend Event ValidatingInit(ByVal WageBookingsCount As Integer)
    Friend Event ValidatingProgress(ByVal Message As String, ByVal ProgressValue As Integer)
    Friend Event ValidatingComplete()
    Friend Event ValidatingFailed()

    Friend Sub New(ByVal Parent As clsConverterBase, ByVal RegistryPath As String, ByVal MandateID As Integer, ByVal EnableProgressForms As Boolean)
        ' These defaults feed the lock error messages only if the failure happens before the
        ' mandate row is read.
        Dim MandateNo As Integer = 0
        Dim MandateName As String = ""

        _Converter = Parent
        ' Taken before the Try because the Catch block needs the messenger to build its error
        ' texts.
        _Messenger = _Converter.Messenger
        LastUsedImportPath = ""
        LastUsedExportPath = ""
        _MandateID = MandateID

        RaiseEvent Initializing()

        Try
            _DataSet = New dtsSession
            Me.DataSet.EnforceConstraints = True

            ' If the ID is not in the converter's mandate list, the row is Nothing, the member
            ' access throws, and the Catch reports it as message 33.
            With _Converter.DataSet.tabMandateList.FindByMandateID(MandateID)
                MandateNo = .MandateNo
                MandateName = .MandateName
            End With

            ' Both names derive from the ID alone; mandate ID 7 gives "7.XML" and the backup
            ' "7_SIC.XML".
            Dim FileName As String = MandateID.ToString & ".XML"
            Dim AutoBackupName As String = MandateID.ToString & "_SIC.XML"
            ' CreateDataBase is handed over as the routine that fills a new data set, together
            ' with the expected version string and the converter's lock file name.
            _XMLDBManager = New ixnoviaUniversal.xmlDBManager(RegistryPath, _DataSet, FileName,
                _Converter.DataBaseVersion.VersionString(), _Converter.LockFileName, AddressOf CreateDataBase, Nothing)
            With _XMLDBManager
                .LoadWhenLocked = False
                .ThrowExceptionWhenLocked = False
                .EnableProgressForms = EnableProgressForms
                .CreateIfDoesntExist = True
                .MinimumShowTime = 1000
            End With

            'Datenbank laden
            _XMLDBManager.Load()
            ' Constraints are switched on again after Load, so the loaded data are held to the
            ' data set's keys from here on.
            _DataSet.EnforceConstraints = True

            'Backup der Datei
            _XMLDBManager.AutoBackupFileName = AutoBackupName
            ' The backup is written before the version check, so a file with a mismatched version
            ' is still backed up.
            _XMLDBManager.AutoBackUp()

            'Datenbankversion testen
            If Me.DataBaseVersion <> _Converter.DataBaseVersion.VersionString() Then
                Throw New ApplicationException("Datenbankversion der Session " & Me.DataBaseVersion & " weicht von der angeforderen Datenbankversion " & _Converter.DataBaseVersion.VersionString() & " ab.")
            End If

            RaiseEvent InitializingComplete()
        Catch ex As Exception
            ' Every failure raises InitializingFailed and then leaves the constructor by throwing,
            ' so no session object is returned.
            RaiseEvent InitializingFailed()
            ' Manager exceptions are translated: a lock becomes MandateLockedException. Lock and
            ' unlock failures become messages 30 and 31 with mandate number and name. A create
            ' failure becomes message 32. A user abort propagates as is, and anything else becomes
            ' message 33.
            If TypeOf (ex) Is ixnoviaUniversal.xmlDBManager.DataBaseIsLockedException Then
                Throw New MandateLockedException
            ElseIf TypeOf (ex) Is ixnoviaUniversal.xmlDBManager.DataBaseCanNotLockException Then
                Throw New SessionInitFailedException(_Messenger.Message(30).Text(MandateNo.ToString, MandateName))
            ElseIf TypeOf (ex) Is ixnoviaUniversal.xmlDBManager.DataBaseCanNotUnlockException Then
                Throw New SessionInitFailedException(_Messenger.Message(31).Text(MandateNo.ToString, MandateName))
            ElseIf TypeOf (ex) Is ixnoviaUniversal.xmlDBManager.DataBaseCreateException Then
                Throw New SessionInitFailedException(_Messenger.Message(32).Text)
            ElseIf TypeOf (ex) Is ixnoviaUniversal.xmlDBManager.UserAbortedException Then
                Throw ex
            Else
                Throw New SessionInitFailedException(_Messenger.Message(33).Text(
                   ex.Message & vbNewLine & ex.StackTrace))
            End If
        End Try
    End Sub

    Friend ReadOnly Property Parent() As clsConverterBase
        Get
            Return _Converter
        End Get
    End Property

    ''' <summary>
    ''' Lazy accessor used by all helper properties below: the first read creates and caches the
    ''' helper, and later reads return the same instance. After Dispose, no new instance is made.
    ''' </summary>
    Friend ReadOnly Property Log() As clsLog
        Get
            If _DisposedValue = False AndAlso _Log Is Nothing Then
                _Log = New clsLog(Me)
            End If
            Return _Log
        End Get
    End Property

    ''' <summary>
    ''' Validate reads this, PersonalNoMappings and CostCenterMappings, so validating also creates
    ''' them if they do not exist yet.
    ''' </summary>
    Friend ReadOnly Property MandateSettings() As clsMandateSettings
        Get
            If _DisposedValue = False AndAlso _MandateSettings Is Nothing Then
                _MandateSettings = New clsMandateSettings(Me)
            End If
            Return _MandateSettings
        End Get
    End Property

    Friend ReadOnly Property WageMappings() As clsWageMappings
        Get
            If _DisposedValue = False AndAlso _WageMappings Is Nothing Then
                _WageMappings = New clsWageMappings(Me)
            End If
            Return _WageMappings
        End Get
    End Property

    Friend ReadOnly Property PersonalNoMappings() As clsPersonalNoMappings
        Get
            If _DisposedValue = False AndAlso _PersonalNoMappings Is Nothing Then
                _PersonalNoMappings = New clsPersonalNoMappings(Me)
            End If
            Return _PersonalNoMappings
        End Get
    End Property

    Friend ReadOnly Property CostCenterMappings() As clsCostCenterMappings
        Get
            If _DisposedValue = False AndAlso _CostCenterMappings Is Nothing Then
                _CostCenterMappings = New clsCostCenterMappings(Me)
            End If
            Return _CostCenterMappings
        End Get
    End Property

    Friend ReadOnly Property WageBookings() As clsWageBookings
        Get
            If _DisposedValue = False AndAlso _WageBookings Is Nothing Then
                _WageBookings = New clsWageBookings(Me)
            End If
            Return _WageBookings
        End Get
    End Property

    Friend ReadOnly Property XLSReader() As clsXLSReader
        Get
            If _DisposedValue = False AndAlso _XLSReader Is Nothing Then
                _XLSReader = New clsXLSReader(Me)
            End If
            Return _XLSReader
        End Get
    End Property

    Friend ReadOnly Property AddisonWriter() As clsAddisonWriter
        Get
            If _DisposedValue = False AndAlso _AddisonWriter Is Nothing Then
                _AddisonWriter = New clsAddisonWriter(Me)
            End If
            Return _AddisonWriter
        End Get
    End Property

    Friend ReadOnly Property Archivar() As clsArchivar
        Get
            If _DisposedValue = False AndAlso _Archivar Is Nothing Then
                _Archivar = New clsArchivar(Me)
            End If
            Return _Archivar
        End Get
    End Property

    Friend ReadOnly Property DataSet() As dtsSession
        Get
            Return _DataSet
        End Get
    End Property

    Friend ReadOnly Property DataBaseVersion() As String
        Get
            ' Requires at least one row in tabDataBaseVersion; CreateDataBase writes exactly one
            ' for new files. Surrounding spaces are trimmed before the comparison in the
            ' constructor.
            Return _DataSet.tabDataBaseVersion.Rows(0).Item("Version").ToString.Trim
        End Get
    End Property

    Friend ReadOnly Property MandateID() As Integer
        Get
            Return _MandateID
        End Get
    End Property

    ''' <summary>
    ''' The setter forwards the value to a live manager; Save also re-applies it before each save,
    ''' so the manager always saves with the current setting.
    ''' </summary>
    Friend Property EnableProgressForms() As Boolean
        Get
            Return _EnableProgressForms
        End Get
        Set(ByVal Value As Boolean)
            _EnableProgressForms = Value
            If _XMLDBManager IsNot Nothing Then
                _XMLDBManager.EnableProgressForms = _EnableProgressForms
            End If
        End Set
    End Property

    ''' <summary>
    ''' Both paths start as empty strings from the constructor; this class only stores them.
    ''' </summary>
    Friend Property LastUsedImportPath() As String
        Get
            Return _LastUsedImportPath
        End Get
        Set(ByVal Value As String)
            _LastUsedImportPath = Value
        End Set
    End Property

    Friend Property LastUsedExportPath() As String
        Get
            Return _LastUsedExportPath
        End Get
        Set(value As String)
            _LastUsedExportPath = value
        End Set
    End Property


    ''' <summary>
    ''' Fills a fresh data set with one mandate settings row, copied from the converter's mandate
    ''' list entry for MandateID, and one version row. AcceptChanges marks both rows as unchanged,
    ''' original data.
    ''' </summary>
    Friend Sub CreateDataBase(ByVal DataSetToFill As System.Data.DataSet)
        Dim Ds As dtsSession = CType(DataSetToFill, dtsSession)
        Dim Row As dtsConverterBase.tabMandateListRow

        'Mandantdaten erste Zeile einfügen
        Row = _Converter.DataSet.tabMandateList.FindByMandateID(MandateID)
        ' Cleared first so the table ends up holding exactly one settings row.
        Ds.tabMandateSettings.Clear()
        Dim SettingsRow As dtsSession.tabMandateSettingsRow = Ds.tabMandateSettings.NewtabMandateSettingsRow
        With SettingsRow
            .MandateId = Row.MandateID
            .MandateName = Row.MandateName
            .MandateNo = Row.MandateNo
            Ds.tabMandateSettings.AddtabMandateSettingsRow(SettingsRow)
            .AcceptChanges()
        End With

        'DataBaseVersion einfügen
        With Ds.tabDataBaseVersion
            .Clear()
            ' This is the row DataBaseVersion later reads, so a newly created file passes the
            ' constructor's version check.
            .AddtabDataBaseVersionRow(_Converter.DataBaseVersion.VersionString())
            .AcceptChanges()
        End With
    End Sub

    ''' <summary>
    ''' Silently does nothing when the manager is missing (after DeleteDataSet or Dispose),
    ''' read-only or already deleted. Emergency is passed through to the manager unchanged. If the
    ''' manager's Save throws, Saving has fired but Saved does not.
    ''' </summary>
    Friend Sub Save(ByVal Emergency As Boolean)
        Dim DoSave As Boolean = True

        If _XMLDBManager Is Nothing Then
            DoSave = False
        End If

        If DoSave AndAlso _XMLDBManager.IsReadonly Then
            DoSave = False
        End If

        If DoSave AndAlso _XMLDBManager.IsDeleted Then
            DoSave = False
        End If

        If DoSave Then
            RaiseEvent Saving()
            _XMLDBManager.EnableProgressForms = _EnableProgressForms
            _XMLDBManager.Save(Emergency)
            RaiseEvent Saved()
        End If
    End Sub

    ''' <summary>
    ''' Only the Save level is checked, against three helpers in a fixed order. It stops at the
    ''' first one whose own result is not -1 and returns 801, 803 or 804 together with that helper.
    ''' Example: settings valid but personal numbers invalid gives 803, and cost centers are not
    ''' validated. Any other level returns -1 with Nothing.
    ''' </summary>
    Friend Function Validate(ByVal Level As clsConverterBase.ValidationLevels) As clsConverterBase.ValidateResult
        Dim ReturnMessage As Integer = -1
        Dim LogicObject As Object = Nothing

        If Level = clsConverterBase.ValidationLevels.Save Then
            If MandateSettings.Validate(Level).MessageID <> -1 Then
                ReturnMessage = 801
                LogicObject = MandateSettings
            End If

            If ReturnMessage = -1 AndAlso PersonalNoMappings.Validate(Level).MessageID <> -1 Then
                ReturnMessage = 803
                LogicObject = PersonalNoMappings
            End If

            If ReturnMessage = -1 AndAlso CostCenterMappings.Validate(Level).MessageID <> -1 Then
                ReturnMessage = 804
                LogicObject = _CostCenterMappings
            End If
        End If

        ' Declared without New and filled field by field, so ValidateResult is a value type. No
        ' parameters or field name are reported, only the object-level message.
        Dim Result As clsConverterBase.ValidateResult
        Result.MessageID = ReturnMessage
        Result.MsgParams = New String() {}
        Result.InvalidFieldName = ""
        Result.LogicObject = LogicObject
        Return Result
    End Function


    ''' <summary>
    ''' Uses the same guards as Save. After deleting, the manager is closed, disposed and cleared,
    ''' so later Save and DeleteDataSet calls do nothing. The in-memory data set remains readable.
    ''' </summary>
    Friend Sub DeleteDataSet()
        Dim DoDelete As Boolean = True

        If _XMLDBManager Is Nothing Then
            DoDelete = False
        End If

        If DoDelete AndAlso _XMLDBManager.IsReadonly Then
            DoDelete = False
        End If

        If DoDelete AndAlso _XMLDBManager.IsDeleted Then
            DoDelete = False
        End If

        If DoDelete Then
            _XMLDBManager.Delete()
            _XMLDBManager.Close()
            _XMLDBManager.Dispose()
            _XMLDBManager = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Opens or reuses an Excel instance, brings the given workbook and worksheet to the front, and
    ''' makes Excel visible. A missing file, a workbook that cannot be opened or an unknown sheet
    ''' name each throw their own exception.
    ''' </summary>
    Friend Sub ShowWorkSheet(ByVal XLSFullFileName As String, ByVal WorkSheetName As String)
        Dim Wrkb As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim Wrks As Microsoft.Office.Interop.Excel.Worksheet = Nothing

        If Not IO.File.Exists(XLSFullFileName) Then
            Throw New XLSFileNotFoundException
        End If

        If _Excel IsNot Nothing Then
            Try
                ' Setting Visible works as a probe of the cached instance: a COMException is taken
                ' to mean it is no longer usable, and a new one is started below. Other exceptions
                ' are rethrown.
                _Excel.Visible = True
            Catch ex As Exception
                If TypeOf (ex) Is System.Runtime.InteropServices.COMException Then
                    _Excel = Nothing
                Else
                    Throw ex
                End If
            End Try
        End If

        If _Excel Is Nothing Then
            _Excel = New Microsoft.Office.Interop.Excel.Application
        End If

        ' Excel collections are 1-based. An already open workbook is found by exact string
        ' comparison of its FullName, so the path must match Excel's own form or the file is
        ' opened again.
        If _Excel.Workbooks IsNot Nothing AndAlso _Excel.Workbooks.Count > 0 Then
            For i As Integer = 1 To _Excel.Workbooks.Count
                If _Excel.Workbooks(i).FullName = XLSFullFileName Then
                    Wrkb = _Excel.Workbooks(i)
                    Exit For
                End If
            Next
        End If

        If Wrkb Is Nothing Then
            Wrkb = _Excel.Workbooks.Open(XLSFullFileName)
        End If

        If Wrkb Is Nothing Then
            Throw New CanNotOpenXLSFileException
        End If

        ' The first worksheet whose Name equals WorkSheetName is chosen; without a match,
        ' WorkSheetNotFoundException is thrown before anything is activated.
        If Wrkb.Worksheets IsNot Nothing AndAlso Wrkb.Worksheets.Count > 0 Then
            For i As Integer = 1 To Wrkb.Worksheets.Count
                If DirectCast(Wrkb.Worksheets(i), Microsoft.Office.Interop.Excel.Worksheet).Name = WorkSheetName Then
                    Wrks = DirectCast(Wrkb.Worksheets(i), Microsoft.Office.Interop.Excel.Worksheet)
                    Exit For
                End If
            Next
        End If

        If Wrks Is Nothing Then
            Throw New WorkSheetNotFoundException
        End If

        _Excel.ShowWindowsInTaskbar = True

        ' The workbook is activated before the sheet so the sheet becomes active in the right
        ' window, and Excel is made visible last.
        Wrkb.Activate()
        Wrks.Activate()

        _Excel.Visible = True

    End Sub

    ''' <summary>
    ''' Thrown by the constructor when the manager reports the mandate file as locked.
    ''' </summary>
    Friend Class MandateLockedException
        Inherits ApplicationException
        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Carries the messenger text built in the constructor's Catch block as its message.
    ''' </summary>
    Friend Class SessionInitFailedException
        Inherits ApplicationException
        Public Sub New(ByVal Message As String)
            MyBase.New(Message)
        End Sub
    End Class

    Friend Class OperationAbortedByUserException
        Inherits ApplicationException
        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' This and the next two are thrown by ShowWorkSheet for a missing file, an unopenable workbook
    ''' and an unknown sheet name.
    ''' </summary>
    Friend Class XLSFileNotFoundException
        Inherits ApplicationException
        Public Sub New()
        End Sub
    End Class

    Friend Class CanNotOpenXLSFileException
        Inherits ApplicationException
        Public Sub New()
        End Sub
    End Class

    Friend Class WorkSheetNotFoundException
        Inherits ApplicationException
        Public Sub New()
        End Sub
    End Class

#Region " MandantSettingsChanged Event "

    ''' <summary>
    ''' The On* methods let the session's helper objects raise this class's events, since an event
    ''' can only be raised from its declaring class.
    ''' </summary>
    Friend Sub OnMandateSettingsChanged(ByVal NewMandateNo As Integer, ByVal NewMandateName As String)
        RaiseEvent MandateSettingsChanged(NewMandateNo, NewMandateName)
    End Sub

#End Region

#Region " Read XLS Events "

    Friend Sub OnReadingInit(ByVal XlFilesCount As Integer)
        RaiseEvent ReadingInit(XlFilesCount)
    End Sub

    Friend Sub OnReadingProgress(ByVal Message As String, ByVal ProgressValue As Integer)
        RaiseEvent ReadingProgress(Message, ProgressValue)
    End Sub

    Friend Sub OnReadingComplete()
        RaiseEvent ReadingComplete()
    End Sub

    Friend Sub OnReadingFailed()
        RaiseEvent ReadingFailed()
    End Sub

#End Region

#Region " Archivate Events "

    Friend Sub OnArchivatingInit(ByVal XlFilesCount As Integer)
        RaiseEvent ArchivatingInit(XlFilesCount)
    End Sub

    Friend Sub OnArchivatingProgress(ByVal Message As String, ByVal ProgressValue As Integer)
        RaiseEvent ArchivatingProgress(Message, ProgressValue)
    End Sub

    Friend Sub OnArchivatingComplete()
        RaiseEvent ArchivatingComplete()
    End Sub

    Friend Sub OnArchivatingFailed()
        RaiseEvent ArchivatingFailed()
    End Sub

#End Region

#Region " Validate Events "

    Friend Sub OnSourceFileWageBookingsNeeded(ByVal SourceFileName As String)
        RaiseEvent SourceFileWageBookingsNeeded(SourceFileName)
    End Sub

    Friend Sub OnValidatingInit(ByVal WageBookingsCount As Integer)
        RaiseEvent ValidatingInit(WageBookingsCount)
    End Sub

    Friend Sub OnValidatingProgress(ByVal Message As String, ByVal ProgressValue As Integer)
        RaiseEvent ValidatingProgress(Message, ProgressValue)
    End Sub

    Friend Sub OnValidatingComplete()
        RaiseEvent ValidatingComplete()
    End Sub

    Friend Sub OnValidatingFailed()
        RaiseEvent ValidatingFailed()
    End Sub

#End Region

#Region " IDisposable Support "

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Drops the helper and Excel references and disposes the manager only on an explicit
        ' Dispose call. The flag is set in every case, so a second call does nothing more.
        If Not _DisposedValue Then
            If disposing Then
                If _Log IsNot Nothing Then _Log = Nothing
                If _WageMappings IsNot Nothing Then _WageMappings = Nothing
                If _PersonalNoMappings IsNot Nothing Then _PersonalNoMappings = Nothing
                If _CostCenterMappings IsNot Nothing Then _CostCenterMappings = Nothing
                If _WageBookings IsNot Nothing Then _WageBookings = Nothing

                If _XLSReader IsNot Nothing Then _XLSReader = Nothing
                If _AddisonWriter IsNot Nothing Then _AddisonWriter = Nothing

                If _Archivar IsNot Nothing Then _Archivar = Nothing
                If _Excel IsNot Nothing Then _Excel = Nothing

                If _XMLDBManager IsNot Nothing Then
                    _XMLDBManager.Dispose()
                    _XMLDBManager = Nothing
                End If
            End If
        End If
        ' After this, the lazy properties stop creating helpers, and those whose fields were
        ' cleared return Nothing.
        Me._DisposedValue = True
    End Sub

#Region " IDisposable Support "
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        ' Finalization is suppressed because cleanup has already run through Dispose(True).
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class
