Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gemeinsame Testumgebung: ein frischer Datenordner je Test, auf den der Registry-Wert DataPath zeigt.
''' </summary>
Friend Module TestEnvironment

    ''' <summary>
    ''' Gives each test an empty data folder under the temp directory, stored as DataPath in the
    ''' current user's registry key. Because that registry value is shared, the assembly turns off
    ''' parallel tests. Every question through the Messenger is answered with Yes, so no dialog
    ''' blocks a run.
    ''' </summary>
    Friend Function NewDataFolder() As String
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "privonor-tests", Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Folder)
        Using Key As RegistryKey = Registry.CurrentUser.CreateSubKey(clsConverterBase.REGISTRYPATH)
            Key.SetValue("DataPath", Folder)
        End Using
        ixnoviaUniversal.Messenger.AnswerForTests = Function(ID, Text) MsgBoxResult.Yes
        Return Folder
    End Function

    Friend Function NewConverter() As clsConverterBase
        ' The fresh folder has to be in place before Init is called on the new converter.
        NewDataFolder()
        Dim Converter As New clsConverterBase
        Converter.Init()
        Return Converter
    End Function

    Friend Function NewSession() As clsConverterBase
        Dim Converter As clsConverterBase = NewConverter()
        ' A new mandate is added, and a session is opened on it.
        Converter.CreateNewSession(Converter.AddMandate())
        Return Converter
    End Function

End Module
