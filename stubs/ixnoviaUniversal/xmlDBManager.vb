' Stand-in for the maker's shared library ixnoviaUniversal (which can't be had): the xmlDBManager,
' written from the program's callers. It keeps a DataSet in an XML file (written with its schema) in
' the data folder and locks it through a lock file in the same folder:
'   <Locks>
'     <Lock File="1.XML" ProcessID="4711" Machine="PC1" Instance="..." />
'   </Locks>
' One entry per loaded manager. Entries of processes that no longer run on this machine don't count.
Imports System.Collections.Generic
Imports System.Data
Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports System.Xml
Imports Microsoft.VisualBasic

Namespace ixnoviaUniversal

    Public Class xmlDBManager
        Implements IDisposable

#Region "Exceptions"
        Public Class DataBaseCanNotLockException
            Inherits ApplicationException
            Public Sub New(ByVal Message As String, ByVal Inner As Exception)
                MyBase.New(Message, Inner)
            End Sub
        End Class

        Public Class DataBaseCanNotUnlockException
            Inherits ApplicationException
            Public Sub New(ByVal Message As String, ByVal Inner As Exception)
                MyBase.New(Message, Inner)
            End Sub
        End Class

        Public Class UserAbortedException
            Inherits ApplicationException
            Public Sub New(ByVal Message As String)
                MyBase.New(Message)
            End Sub
        End Class

        Public Class DataBaseUpdateException
            Inherits ApplicationException
            Public Sub New(ByVal Message As String, ByVal Inner As Exception)
                MyBase.New(Message, Inner)
            End Sub
        End Class

        Public Class DataBaseCreateException
            Inherits ApplicationException
            Public Sub New(ByVal Message As String, ByVal Inner As Exception)
                MyBase.New(Message, Inner)
            End Sub
        End Class

        Public Class DataBaseIsLockedException
            Inherits ApplicationException
            Public Sub New(ByVal Message As String)
                MyBase.New(Message)
            End Sub
        End Class
#End Region

        ''' <summary>Fills a new DataSet (with its version row) when the file doesn't exist yet.</summary>
        Public Delegate Sub CreateDataBaseCallback(ByVal DataSetToFill As DataSet)

        ''' <summary>Brings the file (full path) from the stored to the required version; False = not possible.</summary>
        Public Delegate Function UpdateDataBaseCallback(ByVal DatasetFileName As String, ByVal CurrentDataBaseVersion As String, ByVal RequiredDataBaseVersion As String) As Boolean

        Private Const VERSIONTABLE As String = "tabDataBaseVersion"
        Private Const VERSIONCOLUMN As String = "Version"

        Private ReadOnly _DataSet As DataSet
        Private ReadOnly _FileName As String
        Private ReadOnly _RequiredVersion As String
        Private ReadOnly _LockFileName As String
        Private ReadOnly _CreateCallback As CreateDataBaseCallback
        Private ReadOnly _UpdateCallback As UpdateDataBaseCallback
        Private ReadOnly _DataPath As String
        Private ReadOnly _Instance As String = Guid.NewGuid.ToString("N")

        Private _IsLocked As Boolean = False
        Private _IsReadonly As Boolean = False
        Private _IsDeleted As Boolean = False
        Private _DataBaseCreated As Boolean = False
        Private _Disposed As Boolean = False

        Public Sub New(ByVal RegistryPath As String, ByVal DataSet As DataSet, ByVal FileName As String,
                       ByVal RequiredVersion As String, ByVal LockFileName As String,
                       ByVal CreateCallback As CreateDataBaseCallback, ByVal UpdateCallback As UpdateDataBaseCallback)
            _DataSet = DataSet
            _FileName = FileName
            _RequiredVersion = RequiredVersion
            _LockFileName = LockFileName
            _CreateCallback = CreateCallback
            _UpdateCallback = UpdateCallback

            ' Datenpfad: Registry-Wert DataPath, sonst <AppData>\<RegistryPath ohne Software\ und \Settings>
            Dim Folder As String = Nothing
            Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryPath)
                If Key IsNot Nothing Then Folder = CStr(Key.GetValue("DataPath", Nothing))
            End Using
            If String.IsNullOrWhiteSpace(Folder) Then
                Dim Parts As New List(Of String)(RegistryPath.Split(New Char() {"\"c, "/"c}, StringSplitOptions.RemoveEmptyEntries))
                If Parts.Count > 1 AndAlso Parts(0).Equals("Software", StringComparison.OrdinalIgnoreCase) Then Parts.RemoveAt(0)
                If Parts.Count > 1 AndAlso Parts(Parts.Count - 1).Equals("Settings", StringComparison.OrdinalIgnoreCase) Then Parts.RemoveAt(Parts.Count - 1)
                Parts.Insert(0, Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
                Folder = Path.Combine(Parts.ToArray)
            End If
            Directory.CreateDirectory(Folder)
            _DataPath = Folder
        End Sub

#Region "Eigenschaften"
        Public ReadOnly Property DataPath As String
            Get
                Return _DataPath
            End Get
        End Property

        Public Property CreateIfDoesntExist As Boolean = True
        Public Property ThrowExceptionWhenLocked As Boolean = True
        Public Property LoadWhenLocked As Boolean = True
        Public Property AutoBackupFileName As String = ""
        ' Kept as set; the stand-in shows no progress form.
        Public Property EnableProgressForms As Boolean = True
        Public Property MinimumShowTime As Integer = 0

        Public ReadOnly Property DataBaseCreated As Boolean
            Get
                Return _DataBaseCreated
            End Get
        End Property

        Public ReadOnly Property IsReadonly As Boolean
            Get
                Return _IsReadonly
            End Get
        End Property

        Public ReadOnly Property IsDeleted As Boolean
            Get
                Return _IsDeleted
            End Get
        End Property

        Private ReadOnly Property FullFileName As String
            Get
                Return Path.Combine(_DataPath, _FileName)
            End Get
        End Property

        Private ReadOnly Property LockFilePath As String
            Get
                Return Path.Combine(_DataPath, _LockFileName)
            End Get
        End Property
#End Region

#Region "Laden, Speichern, Löschen"
        ''' <summary>
        ''' Takes the lock, then reads the file into the DataSet; creates it when missing and lets the
        ''' update callback decide on another stored version.
        ''' </summary>
        Public Sub Load()
            _IsReadonly = False
            If Not Lock() Then
                Dim Text As String = "Die Daten '" & _FileName & "' werden gerade von einem anderen Programm oder Benutzer verwendet."
                If LoadWhenLocked Then Text &= vbCrLf & "Sie werden schreibgeschützt geöffnet." Else Text &= vbCrLf & "Sie können zurzeit nicht geöffnet werden."
                If ThrowExceptionWhenLocked Then Throw New DataBaseIsLockedException(Text)
                If Messenger.AnswerForTests IsNot Nothing Then
                    Messenger.AnswerForTests.Invoke(-1, Text)
                Else
                    MsgBox(Text, MsgBoxStyle.Exclamation, "Daten in Verwendung")
                End If
                If Not LoadWhenLocked Then Throw New UserAbortedException(Text)
                _IsReadonly = True
            End If

            Try
                If File.Exists(FullFileName) Then
                    ReadFile()
                    Dim StoredVersion As String = ""
                    If _DataSet.Tables.Contains(VERSIONTABLE) AndAlso _DataSet.Tables(VERSIONTABLE).Rows.Count > 0 Then
                        StoredVersion = _DataSet.Tables(VERSIONTABLE).Rows(0)(VERSIONCOLUMN).ToString.Trim
                    End If
                    If StoredVersion <> _RequiredVersion AndAlso _UpdateCallback IsNot Nothing Then
                        Dim Updated As Boolean = False
                        Try
                            Updated = _UpdateCallback.Invoke(FullFileName, StoredVersion, _RequiredVersion)
                        Catch ex As Exception
                            Throw New DataBaseUpdateException("Die Datenbank '" & _FileName & "' konnte nicht von Version " & StoredVersion & " auf " & _RequiredVersion & " gebracht werden.", ex)
                        End Try
                        If Not Updated Then
                            Throw New DataBaseUpdateException("Die Datenbank '" & _FileName & "' hat Version " & StoredVersion & " statt " & _RequiredVersion & ".", Nothing)
                        End If
                        ReadFile()
                    End If
                ElseIf CreateIfDoesntExist Then
                    Try
                        _DataSet.Clear()
                        _CreateCallback.Invoke(_DataSet)
                        _DataSet.AcceptChanges()
                        If Not _IsReadonly Then _DataSet.WriteXml(FullFileName, XmlWriteMode.WriteSchema)
                    Catch ex As Exception
                        Throw New DataBaseCreateException("Die Datenbank '" & _FileName & "' konnte nicht angelegt werden.", ex)
                    End Try
                    _DataBaseCreated = True
                Else
                    Throw New FileNotFoundException("Die Datenbank wurde nicht gefunden.", FullFileName)
                End If
            Catch
                ' Ein fehlgeschlagenes Laden gibt die Sperre wieder frei
                If _IsLocked Then Unlock()
                Throw
            End Try
        End Sub

        Private Sub ReadFile()
            Dim Enforce As Boolean = _DataSet.EnforceConstraints
            _DataSet.EnforceConstraints = False
            _DataSet.Clear()
            _DataSet.ReadXml(FullFileName)
            _DataSet.AcceptChanges()
            _DataSet.EnforceConstraints = Enforce
        End Sub

        ''' <summary>
        ''' Writes the DataSet with its schema. Read-only or deleted: nothing is written. With Emergency
        ''' no exception escapes.
        ''' </summary>
        Public Sub Save(ByVal Emergency As Boolean)
            If _IsReadonly OrElse _IsDeleted Then Exit Sub
            Try
                _DataSet.WriteXml(FullFileName, XmlWriteMode.WriteSchema)
            Catch ex As Exception
                If Not Emergency Then Throw
            End Try
        End Sub

        ''' <summary>Copies the data file to AutoBackupFileName in the data folder.</summary>
        Public Sub AutoBackUp()
            If String.IsNullOrEmpty(AutoBackupFileName) OrElse Not File.Exists(FullFileName) Then Exit Sub
            File.Copy(FullFileName, Path.Combine(_DataPath, AutoBackupFileName), True)
        End Sub

        Public Sub Delete()
            If File.Exists(FullFileName) Then File.Delete(FullFileName)
            _IsDeleted = True
        End Sub

        ''' <summary>Releases the lock. A lock file that is gone is no error.</summary>
        Public Sub Close()
            If _IsLocked Then Unlock()
        End Sub
#End Region

#Region "Sperren"
        Private Class LockFileAccess
            Implements IDisposable

            Friend ReadOnly Stream As FileStream
            Friend ReadOnly Document As New XmlDocument

            Friend Sub New(ByVal Path As String, ByVal Mode As FileMode)
                ' Andere Prozesse können die Sperrdatei gerade bearbeiten: kurz warten
                Dim Tries As Integer = 0
                Do
                    Try
                        Stream = New FileStream(Path, Mode, FileAccess.ReadWrite, FileShare.None)
                        Exit Do
                    Catch ex As IOException When Tries < 30 AndAlso Not TypeOf ex Is FileNotFoundException
                        Tries += 1
                        Threading.Thread.Sleep(100)
                    End Try
                Loop
                Try
                    If Stream.Length > 0 Then Document.Load(Stream)
                Catch ex As XmlException
                    ' Eine unlesbare Sperrdatei wird neu geschrieben
                    Document.RemoveAll()
                End Try
                If Document.DocumentElement Is Nothing Then
                    Document.RemoveAll()
                    Document.AppendChild(Document.CreateElement("Locks"))
                End If
            End Sub

            Friend Sub Write()
                Stream.SetLength(0)
                Stream.Position = 0
                Document.Save(Stream)
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                If Stream IsNot Nothing Then Stream.Dispose()
            End Sub
        End Class

        Private Shared Function IsAlive(ByVal Entry As XmlElement) As Boolean
            If Not Entry.GetAttribute("Machine").Equals(Environment.MachineName, StringComparison.OrdinalIgnoreCase) Then Return True
            Try
                Return Not Process.GetProcessById(Integer.Parse(Entry.GetAttribute("ProcessID"))).HasExited
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Shared Function IsOwnProcess(ByVal Entry As XmlElement) As Boolean
            Return Entry.GetAttribute("Machine").Equals(Environment.MachineName, StringComparison.OrdinalIgnoreCase) AndAlso
                   Entry.GetAttribute("ProcessID") = Process.GetCurrentProcess.Id.ToString
        End Function

        ''' <summary>
        ''' Enters this manager into the lock file unless another running process holds the file.
        ''' Returns False when it does.
        ''' </summary>
        Private Function Lock() As Boolean
            Try
                Using Access As New LockFileAccess(LockFilePath, FileMode.OpenOrCreate)
                    Dim Locked As Boolean = False
                    For Each Entry As XmlElement In Access.Document.DocumentElement.SelectNodes("Lock").Cast(Of XmlElement).ToList
                        If Not IsAlive(Entry) Then
                            Access.Document.DocumentElement.RemoveChild(Entry)
                        ElseIf Entry.GetAttribute("File").Equals(_FileName, StringComparison.OrdinalIgnoreCase) AndAlso Not IsOwnProcess(Entry) Then
                            Locked = True
                        End If
                    Next
                    If Not Locked Then
                        Dim Entry As XmlElement = Access.Document.CreateElement("Lock")
                        Entry.SetAttribute("File", _FileName)
                        Entry.SetAttribute("ProcessID", Process.GetCurrentProcess.Id.ToString)
                        Entry.SetAttribute("Machine", Environment.MachineName)
                        Entry.SetAttribute("Instance", _Instance)
                        Access.Document.DocumentElement.AppendChild(Entry)
                    End If
                    Access.Write()
                    _IsLocked = Not Locked
                    Return Not Locked
                End Using
            Catch ex As Exception
                Throw New DataBaseCanNotLockException("Die Sperrdatei '" & LockFilePath & "' konnte nicht geschrieben werden: " & ex.Message, ex)
            End Try
        End Function

        Private Sub Unlock()
            _IsLocked = False
            If Not File.Exists(LockFilePath) Then Exit Sub
            Try
                Using Access As New LockFileAccess(LockFilePath, FileMode.Open)
                    For Each Entry As XmlElement In Access.Document.DocumentElement.SelectNodes("Lock[@Instance='" & _Instance & "']").Cast(Of XmlElement).ToList
                        Access.Document.DocumentElement.RemoveChild(Entry)
                    Next
                    Access.Write()
                End Using
            Catch ex As FileNotFoundException
                ' Sperrdatei inzwischen gelöscht: nichts mehr zu entsperren
            Catch ex As Exception
                Throw New DataBaseCanNotUnlockException("Die Sperre in '" & LockFilePath & "' konnte nicht aufgehoben werden: " & ex.Message, ex)
            End Try
        End Sub

        ''' <summary>Empties the lock file (releases all locks of all processes).</summary>
        Public Sub UnlockAll()
            Try
                Using Access As New LockFileAccess(LockFilePath, FileMode.OpenOrCreate)
                    Access.Document.DocumentElement.RemoveAll()
                    Access.Write()
                End Using
            Catch ex As Exception
                Throw New DataBaseCanNotUnlockException("Die Sperrdatei '" & LockFilePath & "' konnte nicht geleert werden: " & ex.Message, ex)
            End Try
            _IsLocked = False
        End Sub
#End Region

        Public Sub Dispose() Implements IDisposable.Dispose
            If _Disposed Then Exit Sub
            _Disposed = True
            Try
                Close()
            Catch ex As DataBaseCanNotUnlockException
                ' Dispose wirft nicht; der Eintrag zählt nicht mehr, sobald der Prozess endet
            End Try
        End Sub

    End Class

End Namespace
