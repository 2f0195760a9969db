' Central controller of the converter. The constructor loads the localized message file. Init then
' builds the dataset and opens the XML database through xmlDBManager, passing CreateDatabase and
' UpdateDataBase as callbacks, and maps any failure to one of two exception types. Mandates live
' in tabMandateList. Each selected mandate gets one clsSession, held both in _CurrentSession and
' in the Session property; CreateNewSession creates it, and DeleteMandate or Dispose tears it
' down. Init must run before members that touch the dataset or the manager, and Save writes
' nothing until Init has succeeded.
Imports System.IO
Imports ixnoviaSplashScreen
Imports ixnoviaUniversal


Friend Class clsConverterBase
    Implements IDisposable
    Implements ixnoviaSplashScreen.IdekodiSplashScreen

    ''' <summary>
    ''' Thrown by Init for every failure except a user abort, carrying the localized text chosen for
    ''' that failure.
    ''' </summary>
    Friend Class ConverterInitFailedException
        Inherits System.ApplicationException
        Public Sub New(Message As String)
            MyBase.New(Message)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by Init with an empty message when the database manager reports a user cancel, so
    ''' callers can tell a cancel apart from a real failure.
    ''' </summary>
    Friend Class ConverterInitUserAbortedException
        Inherits System.ApplicationException
        Public Sub New(Message As String)
            MyBase.New(Message)
        End Sub
    End Class

#Region "Konstanten"
    ''' <summary>
    ''' Sentinel for "no mandate selected". It is raised with SessionChanged after Init and after a
    ''' deletion, and rows carrying it are left out of the selection list.
    ''' </summary>
    Friend Const MANDATEIDNONE As Integer = -1
    ''' <summary>
    ''' Registry key handed both to the database manager and to every clsSession created here.
    ''' </summary>
    Friend Const REGISTRYPATH As String = "Software\ixnovia\GALLEREL-1\Settings"

    ''' <summary>
    ''' Version written into a freshly created database by CreateDatabase and given to the manager;
    ''' it is also inserted into the update-failure message.
    ''' </summary>
    Private Const REQUIREDDATABASEVERSION = "14.4.1"
    Private Const DATABASEFILENAME As String = "GALLEREL-1Database.xml"
    Private Const DATABASEBACKUPFILENAME As String = "GALLEREL-1Database_SIC.xml"
    Private Const DATABASELOCKFILENAME As String = "GALLEREL-1Lock.xml"
    Private Const MESSAGESFILENAME As String = "GALLEREL-1Msgs.xml"
#End Region


#Region "Events"
    Friend Event SessionChanging(FirstLoad As Boolean)
    Friend Event SessionChanged(MandateID As Integer)
    Friend Event MandateAdded(MandateID As Integer)
    Friend Event MandateDeleted(MandateID As Integer)
    Friend Event MandateListChanged()
    Friend Event ImperatorModusActivated()
    Friend Event ImperatorModusDeactivated()
#End Region


#Region "Structures"
    Friend Enum ValidationLevels
        [Import]
        Edit
        [Export]
        Archivate
        Save
    End Enum

    Friend Structure ValidateResult
        Dim MessageID As Integer
        Dim MsgParams As String()
        Dim LogicObject As Object
        Dim InvalidFieldName As String
    End Structure
#End Region


#Region "Member"
    Private _XMLDBManager As xmlDBManager = Nothing
    Private _DataSet As dtsConverterBase = Nothing
    Private _Messenger As ixnoviaUniversal.Messenger = Nothing
    Private _CurrentSession As clsSession = Nothing

    Private _ImperatorPassword As String = "<IMPERATOR_PASSWORD>"
    Private _IsInitialized As Boolean = False
    ''' <summary>
    ''' Recomputed only inside the FirstMandateAutoLoad getter, so the value CreateNewSession passes
    ''' to SessionChanging is whatever that getter last computed.
    ''' </summary>
    Private _FirstMandateAutoLoad As Boolean = False
    ''' <summary>
    ''' Makes repeated Dispose calls do their cleanup only once.
    ''' </summary>
    Private _DisposedValue As Boolean = False
#End Region


#Region "Constructor and Desctructor"
    Public Sub New()
        MyBase.New()
        '
        ' System initialisieren
        '
        _Messenger = New ixnoviaUniversal.Messenger

        ' Lokalisierte Texte laden
        Dim MsgFilePath As String
        ' The message file must sit next to the executable, so a missing file fails construction
        ' at once rather than later, when a message is looked up.
        MsgFilePath = My.Application.Info.DirectoryPath & "\" & MESSAGESFILENAME
        If Not File.Exists(MsgFilePath) Then
            Throw New System.ApplicationException("Meldungsdatei" & vbCrLf &
                                                  MsgFilePath & vbCrLf &
                                                  " nicht gefunden.")
        End If
        ' Any parse or read error is rewrapped with its original message so the caller sees one
        ' exception type.
        Try
            _Messenger.LoadMessageFile(MsgFilePath)
        Catch ex As Exception
            Throw New System.ApplicationException(
                "Unerwarteter Ausnahmefehler beim Laden der Meldungsdatenbank." & vbCrLf &
                "Details:" & vbCrLf &
                ex.Message)
        End Try
    End Sub
#End Region


#Region "System Initialisieren"
    Friend Sub Init()

        ' Every Catch path ends in a Throw, so the lines after the Try block run only when loading
        ' and backup both succeeded.
        Try
            ' Dataset anlegen
            _DataSet = New dtsConverterBase

            ' Datenbank laden und sichern
            _XMLDBManager = New xmlDBManager(REGISTRYPATH,
                                             _DataSet,
                                             DATABASEFILENAME,
                                             REQUIREDDATABASEVERSION,
                                             DATABASELOCKFILENAME,
                                             AddressOf CreateDatabase,
                                             AddressOf UpdateDataBase)
            ' xmlDBManager als kritische Ressource deklarieren
            _XMLDBManager.LoadWhenLocked = False

            ' xml Datenbank laden
            _XMLDBManager.Load()


            ' Sicherungskopie als XML Datei anlegen
            _XMLDBManager.AutoBackupFileName = DATABASEBACKUPFILENAME
            ' Runs only after Load returned without throwing.
            _XMLDBManager.AutoBackUp()

        Catch ex As Exception
            Dim SystemInit As Boolean = False

            ' Each recognised manager exception maps to a fixed message index: lock failure gives
            ' 0 with details, unlock failure 1, update failure 2 with the required version, and
            ' create failure 3. The first match leaves the Catch block through its Throw.
            If TypeOf ex Is xmlDBManager.DataBaseCanNotLockException Then
                SystemInit = True
                Throw New ConverterInitFailedException(Messenger.Message(0).Text(ex.Message & vbCrLf & ex.StackTrace))
            End If
            If TypeOf ex Is xmlDBManager.DataBaseCanNotUnlockException Then
                SystemInit = True
                Throw New ConverterInitFailedException(Messenger.Message(1).Text)
            End If
            If TypeOf ex Is xmlDBManager.UserAbortedException Then
                SystemInit = True
                Throw New ConverterInitUserAbortedException("")
            End If
            If TypeOf ex Is xmlDBManager.DataBaseUpdateException Then
                SystemInit = True
                Throw New ConverterInitFailedException(Messenger.Message(2).Text(REQUIREDDATABASEVERSION))
            End If
            If TypeOf ex Is xmlDBManager.DataBaseCreateException Then
                SystemInit = True
                Throw New ConverterInitFailedException(Messenger.Message(3).Text)
            End If
            ' Any other exception reaches this point and becomes message 4, carrying the original
            ' text and stack trace.
            If Not SystemInit Then
                Throw New ConverterInitFailedException(Messenger.Message(4).Text(ex.Message & vbCrLf & ex.StackTrace))
            End If
        End Try
        ' Save refuses to write until this flag is set.
        _IsInitialized = True
        RaiseEvent SessionChanged(MANDATEIDNONE)
    End Sub
#End Region


#Region "Eigenschaften"
    Friend ReadOnly Property Messenger() As ixnoviaUniversal.Messenger
        Get
            Return _Messenger
        End Get
    End Property

    Friend Property Session As clsSession

    ''' <summary>
    ''' Dark red, with red 128 and green and blue 0.
    ''' </summary>
    Friend ReadOnly Property IxnoviaColor() As Color
        Get
            Return System.Drawing.Color.FromArgb(128, 0, 0)
        End Get
    End Property

    Friend ReadOnly Property Initialized As Boolean
        Get
            Return _IsInitialized
        End Get
    End Property

    ''' <summary>
    ''' Needs Init to have run; before that the manager field is Nothing.
    ''' </summary>
    Friend ReadOnly Property DataBaseCreated As Boolean
        Get
            Return _XMLDBManager.DataBaseCreated
        End Get
    End Property

    Friend ReadOnly Property ImperatorPassword As String
        Get
            Return _ImperatorPassword
        End Get
    End Property

    Friend ReadOnly Property LockFileName As String
        Get
            Return DATABASELOCKFILENAME
        End Get
    End Property

    ''' <summary>
    ''' With exactly one row in tabMandateList this returns True; with zero or two rows it returns
    ''' False. The count includes any row whose ID equals MANDATEIDNONE.
    ''' </summary>
    Friend ReadOnly Property FirstMandateAutoLoad As Boolean
        Get
            _FirstMandateAutoLoad = False
            If DataSet.tabMandateList.Count = 1 Then
                _FirstMandateAutoLoad = True
            End If
            Return _FirstMandateAutoLoad
        End Get
    End Property
#End Region


#Region "Dataset Member"
    Friend ReadOnly Property DataSet As dtsConverterBase
        Get
            Return _DataSet
        End Get
    End Property

    Friend ReadOnly Property DataPath As String
        Get
            Return _XMLDBManager.DataPath
        End Get
    End Property

    Friend ReadOnly Property MandateSelectionListView As DataView
        Get
            ' A new detached table is built on every read, so edits made through the returned view
            ' never reach the dataset.
            Dim SelectionList As New DataTable
            SelectionList.Columns.Add("MandateID", GetType(Integer))
            SelectionList.Columns.Add("Entry", GetType(String))

            For Each R As dtsConverterBase.tabMandateListRow In _DataSet.tabMandateList.Rows
                If R.MandateID <> MANDATEIDNONE Then
                    Dim NewRow As DataRow = SelectionList.NewRow
                    NewRow("MandateID") = R.MandateID
                    ' A mandate named Alpha with number 7 becomes the entry "Alpha (7)".
                    NewRow("Entry") = R.MandateName & " (" & R.MandateNo.ToString & ")"
                    SelectionList.Rows.Add(NewRow)
                End If
            Next
            SelectionList.AcceptChanges()
            ' The view is sorted ascending on the entry text, so by name first and then by the
            ' number as text.
            Return New DataView(SelectionList, "", "Entry", DataViewRowState.CurrentRows)
        End Get
    End Property

    Friend ReadOnly Property HasMandates() As Boolean
        Get
            Dim mAnswer As Boolean = False
            ' Counts every row, including one carrying MANDATEIDNONE if present.
            If DataSet.tabMandateList.Count > 0 Then
                mAnswer = True
            End If
            Return mAnswer
        End Get
    End Property
#End Region


#Region "Mandatenfunktionen"
    Friend Function AddMandate() As Integer
        Dim mAnswer As Integer = MANDATEIDNONE

        ' Neue Mandant-No über Datenbank abholen...
        Dim NewMandantNo As Integer = 1
        Try
            ' On an empty table Compute yields DBNull and CInt throws InvalidCastException, which
            ' leaves the number at 1. With existing numbers 3 and 5 the result is 6, so gaps are
            ' never refilled.
            NewMandantNo = CInt(_DataSet.tabMandateList.Compute("Max(MandateNo)", "")) + 1
        Catch ex As InvalidCastException
            ' Fehler = einfach 1 bleibt gesetzt
        Catch ex As Exception
            ' andere Ausnahme = weiterwerfen
            Throw ex
        End Try

        ' Neuen Mandanten anlegen
        Dim NewRow As dtsConverterBase.tabMandateListRow = _DataSet.tabMandateList.NewtabMandateListRow
        NewRow.MandateName = "Neuer Mandant"
        NewRow.MandateNo = NewMandantNo
        _DataSet.tabMandateList.AddtabMandateListRow(NewRow)
        ' Committing before Save means the new row is written as unchanged data.
        _DataSet.tabMandateList.AcceptChanges()

        ' Datenbank sichern
        Save(False, False)

        ' The ID is read after the row has been added to the table, so it is the value the row
        ' holds once in the table.
        mAnswer = NewRow.MandateID
        RaiseEvent MandateAdded(mAnswer)

        Return mAnswer
    End Function

    ''' <summary>
    ''' Works only on the mandate of the current session; with no session open it does nothing.
    ''' </summary>
    Friend Sub DeleteMandate()
        ' Existiert ein Mandant?
        If _CurrentSession IsNot Nothing Then
            ' The ID is captured before the session is disposed, because it is needed afterwards
            ' for the row lookup and the events.
            Dim M As Integer = _CurrentSession.MandateID

            ' Session löschen
            _CurrentSession.DeleteDataSet()
            _CurrentSession.Dispose()
            _CurrentSession = Nothing

            ' Session aus dem Speicher entfernen
            System.GC.Collect()

            ' Mandant löschen
            DataSet.tabMandateList.FindByMandateID(M).Delete()

            ' Delete only marks the row; AcceptChanges removes it, so MandateDeleted listeners
            ' already see a list without it.
            DataSet.tabMandateList.AcceptChanges()

            ' Session = Nothing setzen durch Event
            RaiseEvent MandateDeleted(M)

            ' Session beenden
            Session.Dispose()
            ' Session is a separate auto-property from _CurrentSession and has to be cleared on
            ' its own.
            Session = Nothing
            RaiseEvent SessionChanged(MANDATEIDNONE)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the open session with one for the given mandate.
    ''' </summary>
    Friend Sub CreateNewSession(MandateID As Integer)
        Dim NewSession As clsSession = Nothing
        Dim EnableProgressForms As Boolean = True

        ' Es wurde ein Mandant ausgewählt
        ' Vorherige Session abschliessen
        RaiseEvent SessionChanging(_FirstMandateAutoLoad) 'Wenn beim Login nur ein Mandant in der Datenbank ist, überspringen das zuklappen der Mandantenübersicht (ConverterManager)

        Try
            ' With a session already open, progress forms are switched off for it and are not
            ' shown while the new session loads.
            If Not Session Is Nothing Then
                Session.EnableProgressForms = False
                EnableProgressForms = False
            End If
            ' neue Session anlegen
            NewSession = New clsSession(Me, REGISTRYPATH, MandateID, EnableProgressForms)

            ' The old session is saved and disposed only after the new one has been built, so a
            ' failing constructor leaves the old session in place.
            If Not Session Is Nothing Then
                Session.Save(False)
                Session.Dispose()
                Session = Nothing
            End If

            ' Detaching before the field is overwritten keeps the old session from updating the
            ' mandate list later.
            If _CurrentSession IsNot Nothing Then
                RemoveHandler _CurrentSession.MandateSettingsChanged, AddressOf Session_MandateSettingsChanged
            End If

            _CurrentSession = NewSession
            Session = NewSession

            AddHandler _CurrentSession.MandateSettingsChanged, AddressOf Session_MandateSettingsChanged

            ' Progress forms are switched back on for the new session, even when they were
            ' suppressed during loading.
            Session.EnableProgressForms = True
            RaiseEvent SessionChanged(MandateID)
        Catch ex As Exception
            ' A partly built session is disposed before the exception is judged.
            If Not NewSession Is Nothing Then
                NewSession.EnableProgressForms = False
                NewSession.Dispose()
                NewSession = Nothing
            End If
            ' MandateLockedException und UserAbortedException abfangen
            ' In allen anderen Fällen -> throw
            Dim IgnoreException As Boolean = True
            ' The empty branches swallow these two exception types, so a cancel or a locked
            ' mandate leaves the previous session active and raises no event.
            If TypeOf ex Is xmlDBManager.UserAbortedException Then
            ElseIf TypeOf ex Is clsSession.MandateLockedException Then
            Else
                IgnoreException = False
            End If

            ' For any other exception the current session is dropped without saving, both
            ' references are cleared, and the exception propagates.
            If Not IgnoreException Then
                If Not _CurrentSession Is Nothing Then
                    _CurrentSession.Dispose()
                    _CurrentSession = Nothing
                    Session = Nothing
                End If
                Throw ex
            End If
        End Try
    End Sub
#End Region


#Region "XML-Manager"
    Friend Sub XMLUnlock()
        ' Does nothing before Init has created the manager.
        If Not _XMLDBManager Is Nothing Then
            _XMLDBManager.UnlockAll()
        End If
    End Sub

    ' Die XMLDBManager-Events
    Friend Sub CreateDatabase(DataSetToFill As System.Data.DataSet)
        Dim Table As dtsConverterBase.tabDataBaseVersionDataTable
        ' The cast requires the manager to pass in the dtsConverterBase instance given to its
        ' constructor.
        Table = CType(DataSetToFill, dtsConverterBase).tabDataBaseVersion
        Table.Clear()
        ' A fresh database holds exactly one version row, equal to the required version.
        Table.AddtabDataBaseVersionRow(REQUIREDDATABASEVERSION)
        Table.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Returns False for every version pair and never touches the file.
    ''' </summary>
    Private Function UpdateDataBase(DatasetFileName As String, CurrentDataBaseVersion As String, RequiredDataBaseVersion As String) As Boolean
        Return False
    End Function
#End Region


#Region "Speichern"
    Friend Sub Save(Emergency As Boolean, ApplicationIsClosing As Boolean)

        Dim OkToWrite As Boolean = True

        ' Checks
        If _XMLDBManager Is Nothing Then OkToWrite = False

        ' AndAlso keeps the read-only check from running when there is no manager.
        If OkToWrite AndAlso _XMLDBManager.IsReadonly Then OkToWrite = False

        If Not _IsInitialized Then OkToWrite = False

        If OkToWrite Then

            ' XML Speichern
            _XMLDBManager.Save(Emergency)

            ' Session Speichern 
            If Session IsNot Nothing Then
                ' The session is saved after the database, using the same emergency flag.
                Session.Save(Emergency)
            End If

        End If
    End Sub
#End Region

    Private Sub Session_MandateSettingsChanged(NewMandateNo As Integer, NewMandateName As String)
        ' Liste neu laden...
        Dim DR As dtsConverterBase.tabMandateListRow = DataSet.tabMandateList.FindByMandateID(_CurrentSession.MandateID)
        DR.MandateNo = NewMandateNo
        DR.MandateName = NewMandateName
        ' Only this row is committed; other pending changes in the table stay pending.
        DR.AcceptChanges()
        RaiseEvent MandateListChanged()
    End Sub


#Region "IDisposable Support"
    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Disposal runs only on the first call; the session handler is detached before the manager
        ' is disposed.
        If Not _DisposedValue Then
            If disposing Then
                If _CurrentSession IsNot Nothing Then
                    RemoveHandler _CurrentSession.MandateSettingsChanged, AddressOf Session_MandateSettingsChanged
                End If

                If Not _XMLDBManager Is Nothing Then
                    _XMLDBManager.Dispose()
                    _XMLDBManager = Nothing
                End If

                ' The session is disposed last, but the field keeps its reference.
                If Not _CurrentSession Is Nothing Then
                    _CurrentSession.Dispose()
                End If
            End If
        End If
        _DisposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' Finalization is suppressed because all cleanup has already run.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    Public ReadOnly Property DataBaseVersion As ixnoviaVersionInfo Implements IdekodiSplashScreen.DataBaseVersion
        Get
            Dim Version As String()
            ' A stored version "14.4.1" splits into 14, 4 and 1. The first row must hold at least
            ' three numeric parts separated by dots.
            Version = _DataSet.tabDataBaseVersion.Rows(0)("Version").ToString.Split(New String() {"."}, StringSplitOptions.None)
            Return New ixnoviaVersionInfo(CInt(Version(0)), CInt(Version(1)), CInt(Version(2)))
        End Get
    End Property

    ''' <summary>
    ''' Fixed text shown by the splash screen; the properties below follow the same pattern.
    ''' </summary>
    Public ReadOnly Property LicenceInfo As String Implements IdekodiSplashScreen.LicenceInfo
        Get
            Return "Lizenziert für: Muster Software GmbH, Musterstadt"
        End Get
    End Property

    Public ReadOnly Property ProductName As String Implements IdekodiSplashScreen.ProductName
        Get
            Return "DK 10144-1"
        End Get
    End Property

    Public ReadOnly Property ProgramVersion As ixnoviaVersionInfo Implements IdekodiSplashScreen.ProgramVersion
        Get
            ' The assembly's Build number becomes the third part, and Revision is dropped.
            Return New ixnoviaVersionInfo(My.Application.Info.Version.Major,
                                     My.Application.Info.Version.Minor,
                                     My.Application.Info.Version.Build)
        End Get
    End Property


    Public ReadOnly Property ReleaseInfo As String Implements IdekodiSplashScreen.ReleaseInfo
        Get
            Return "Excel/Sunpoint -> Addison-Top-Lohn"
        End Get
    End Property

    Public ReadOnly Property SerialNo As String Implements IdekodiSplashScreen.SerialNo
        Get
            Return "030521"
        End Get
    End Property

End Class
