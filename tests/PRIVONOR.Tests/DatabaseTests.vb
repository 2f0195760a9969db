''' <summary>
''' Basisdatenbank und Mandantendatenbanken: anlegen, speichern, wieder lesen.
''' </summary>
Public Class DatabaseTests

    ''' <summary>
    ''' Runs two converters one after the other on the same data folder. The first converter creates
    ''' the base file, and the second is expected to read that file back instead of creating it
    ''' again. Nothing in the test saves explicitly, so the mandate row added by the first converter
    ''' must already be in the file when its Using block ends.
    ''' </summary>
    <Fact>
    Public Sub Init_CreatesBaseDatabase_AndSecondInitReadsItBack()
        Dim Folder As String = TestEnvironment.NewDataFolder()

        Using First As New clsConverterBase
            First.Init()
            Assert.True(First.DataBaseCreated)
            Assert.True(IO.File.Exists(IO.Path.Combine(Folder, "GALLEREL-1Database_SIC.xml")))
            First.AddMandate()
        End Using

        Using Second As New clsConverterBase
            Second.Init()
            ' False here means the second converter found the file from the first run and read it.
            Assert.False(Second.DataBaseCreated)
            Assert.Equal("14.4.1", Second.DataBaseVersion.VersionString())
            Assert.Equal("Neuer Mandant", Second.DataSet.tabMandateList(0).MandateName)
        End Using
    End Sub

    <Fact>
    Public Sub Session_CreatesMandateDatabase_AndReadsItBackAfterSave()
        Dim Folder As String
        Dim MandateID As Integer

        Using Converter As clsConverterBase = TestEnvironment.NewSession()
            Folder = Converter.DataPath
            MandateID = Converter.Session.MandateID
            ' The session's mandate file is named after the mandate ID with an XML extension.
            ' ImportPath is set to the folder only as a marker value to look for after reopening.
            Assert.True(IO.File.Exists(IO.Path.Combine(Folder, MandateID.ToString & ".XML")))
            Converter.Session.DataSet.tabMandateSettings(0).ImportPath = Folder
            Converter.Save(False, False)
        End Using

        Using Converter As New clsConverterBase
            Converter.Init()
            Converter.CreateNewSession(MandateID)
            Assert.Equal(Folder, Converter.Session.DataSet.tabMandateSettings(0).ImportPath)
            Assert.Equal("14.4.1", Converter.Session.DataBaseVersion)
        End Using
    End Sub

    ''' <summary>
    ''' Writes an older version string into the mandate file. Reopening that mandate must then
    ''' throw, and the converter is expected to be left without a session.
    ''' </summary>
    <Fact>
    Public Sub Session_RefusesMandateDatabaseOfAnotherVersion()
        Dim MandateID As Integer

        Using Converter As clsConverterBase = TestEnvironment.NewSession()
            MandateID = Converter.Session.MandateID
            Converter.Session.DataSet.tabDataBaseVersion(0).Version = "14.3.0"
            Converter.Save(False, False)
        End Using

        Using Converter As New clsConverterBase
            Converter.Init()
            Assert.Throws(Of clsSession.SessionInitFailedException)(Sub() Converter.CreateNewSession(MandateID))
            Assert.Null(Converter.Session)
        End Using
    End Sub

End Class
