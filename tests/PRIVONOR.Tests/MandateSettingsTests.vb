Imports System.IO
Imports System.Reflection

''' <summary>
''' Opens a screen as the main window does: the tree is built for the session and the node's form
''' (from the node Tag) is docked into a host window and shown.
''' </summary>
Friend Module ScreenHost

    Friend Function OpenScreen(Of T As Form)(Session As clsSession, Optional ByRef Tree As clsMainTreeview = Nothing) As T
        Tree = New clsMainTreeview
        Tree.Build(Session)
        Dim Screen As T = Tree.Nodes.Cast(Of TreeNode).Select(Function(N) CType(N.Tag, clsMainTreeview.clsNodeTagInfo).Form).OfType(Of T).First
        Dim Host As New Form
        Host.Controls.Add(Tree)
        Host.Controls.Add(Screen)
        Screen.Show()
        Host.Show()
        Application.DoEvents()
        Return Screen
    End Function

    ''' <summary>
    ''' Records the IDs of the messages shown from now on and gives every one the answer.
    ''' </summary>
    Friend Function RecordMessages(Optional Answer As MsgBoxResult = MsgBoxResult.Ok) As List(Of Integer)
        Dim Shown As New List(Of Integer)
        ixnoviaUniversal.Messenger.AnswerForTests = Function(ID, Text)
                                                        Shown.Add(ID)
                                                        Return Answer
                                                    End Function
        Return Shown
    End Function

    Friend Function NewFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "privonor-tests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    Friend Function MandateEntries(Converter As clsConverterBase) As String()
        Return Converter.MandateSelectionListView.Cast(Of DataRowView).Select(Function(R) R("Entry").ToString).ToArray
    End Function

End Module

Public Class MandateSettingsTests

    Private ReadOnly _Converter As clsConverterBase = NewSession()
    Private ReadOnly _Settings As clsMandateSettings = _Converter.Session.MandateSettings

    ''' <summary>
    ''' Types the values into the boxes (the bindings write them to the row), then leaves the fields:
    ''' every box is validated with its message. Returns the IDs shown, sorted.
    ''' </summary>
    Private Shared Function Enter(Screen As frmMandateSettings, Boxes As TextBox(), Values As String()) As Integer()
        For i As Integer = 0 To Boxes.Length - 1
            Boxes(i).Text = Values(i)
            Boxes(i).DataBindings(0).WriteValue()
        Next
        Dim Shown As List(Of Integer) = RecordMessages()
        Screen.ValidateChildren()
        Return Shown.OrderBy(Function(ID) ID).ToArray
    End Function

    <Fact>
    Public Sub NameAndNumberEditedOnTheScreenReachTreeHeaderAndMandateList()
        Dim ListChanges As Integer = 0
        AddHandler _Converter.MandateListChanged, Sub() ListChanges += 1
        Dim Tree As clsMainTreeview = Nothing
        Dim Screen As frmMandateSettings = OpenScreen(Of frmMandateSettings)(_Converter.Session, Tree)

        Enter(Screen, {Screen.txtBoxMandateName, Screen.txtBoxMandateNo}, {"Bäckerei Sonne", "7"})

        Assert.Equal("Bäckerei Sonne (7)", Tree.Nodes(0).Text.TrimEnd)
        Assert.Equal(2, ListChanges)
        Assert.Equal({"Bäckerei Sonne (7)"}, MandateEntries(_Converter))
    End Sub

    <Fact>
    Public Sub ErrorProviderMarksEmptyNameNumberOutOfRangeMissingAndEqualFolders()
        Dim Screen As frmMandateSettings = OpenScreen(Of frmMandateSettings)(_Converter.Session)
        Dim Marks As ErrorProvider = CType(GetType(frmMandateSettings).GetField("_ErrorProvider", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Screen), ErrorProvider)
        Dim Folders As TextBox() = {Screen.txtImportFolder, Screen.txtExportFolder, Screen.txtArchiveRootFolder}
        Dim Fields As TextBox() = {Screen.txtBoxMandateName, Screen.txtBoxMandateNo}.Concat(Folders).ToArray
        Dim A As String = NewFolder(), B As String = NewFolder()

        ' A new mandate has no folders: marked as soon as the screen is shown, without messages
        Assert.Equal({"", "", _Converter.Messenger.Message(42).Text, _Converter.Messenger.Message(45).Text, _Converter.Messenger.Message(48).Text},
                     Fields.Select(Function(Box) Marks.GetError(Box)))

        Assert.Equal({42, 45, 48, 744, 773}, Enter(Screen, {Screen.txtBoxMandateName, Screen.txtBoxMandateNo}, {" ", "100000"}))
        Assert.Equal(_Converter.Messenger.Message(773).Text("1", "99999"), Marks.GetError(Screen.txtBoxMandateNo))
        Assert.Contains("99999", Marks.GetError(Screen.txtBoxMandateNo))

        ' Equal folders: each field names the first other field it equals
        Assert.Equal({43, 46, 49}, Enter(Screen, Fields, {"Sonne", "7", A, A, A}))
        Assert.Equal({44, 49}, Enter(Screen, Folders, {A, B, A}))
        Assert.Equal({47, 50}, Enter(Screen, Folders, {B, A, A}))
        Assert.Equal(_Converter.Messenger.Message(50).Text, Marks.GetError(Screen.txtArchiveRootFolder))

        ' Corrected values clear every mark
        Assert.Empty(Enter(Screen, Folders, {A, B, NewFolder()}))
        Assert.All(Fields, Sub(Box) Assert.Equal("", Marks.GetError(Box)))
    End Sub

    <Fact>
    Public Sub EachLevelChecksOnlyItsOwnFieldsAndReportsTheFirstFailureInColumnOrder()
        Dim Row As dtsSession.tabMandateSettingsRow = _Settings.MandateSettingsRow
        Dim Check = Function(Level As clsConverterBase.ValidationLevels) _Settings.Validate(Level).MessageID

        ' Empty name, export and archive folders unset
        Row.MandateName = ""
        Row.ImportPath = NewFolder()
        Assert.Equal(-1, Check(clsConverterBase.ValidationLevels.Import))
        Assert.Equal(744, Check(clsConverterBase.ValidationLevels.Export))
        Assert.Equal(48, Check(clsConverterBase.ValidationLevels.Archivate))

        ' Only the import folder unset
        Row.MandateName = "Sonne"
        Row.ImportPath = ""
        Row.ExportPath = NewFolder()
        Row.ArchiveRootPath = NewFolder()
        Assert.Equal(42, Check(clsConverterBase.ValidationLevels.Import))
        Assert.Equal(-1, Check(clsConverterBase.ValidationLevels.Export))
        Assert.Equal(-1, Check(clsConverterBase.ValidationLevels.Archivate))
    End Sub

End Class
