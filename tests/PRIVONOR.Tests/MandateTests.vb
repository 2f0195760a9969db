Imports System.IO

Public Class MandateTests

    <Fact>
    Public Sub AddMandateNumbersOnAndSaves_TheOpenedMandateKeepsItsNumber()
        ' Two AddMandate calls number the mandates 1 and 2; only the return value of the second is
        ' kept so that it can be opened.
        Dim Converter As clsConverterBase = NewConverter()
        Converter.AddMandate()
        Dim Second As Integer = Converter.AddMandate()

        Converter.CreateNewSession(Second)
        ' The opened mandate has number 2, the number AddMandate gave it, and creating its session
        ' does not renumber it.
        Assert.Equal(2, Converter.Session.MandateSettings.MandateSettingsRow.MandateNo)

        ' Dispose writes nothing: the list was saved by AddMandate
        Converter.Dispose()
        ' A fresh converter reads the list back in Init, so both entries must already be on disk
        ' before Dispose.
        Dim Reloaded As New clsConverterBase
        Reloaded.Init()
        Assert.Equal({"Neuer Mandant (1)", "Neuer Mandant (2)"}, MandateEntries(Reloaded))
    End Sub

    <Fact>
    Public Sub SwitchingMandatesSavesThePreviousOne()
        Dim Converter As clsConverterBase = NewSession()
        Dim First As Integer = Converter.Session.MandateID
        Dim Second As Integer = Converter.AddMandate()
        ' This path is changed only in memory; it comes back after the two switches only if
        ' CreateNewSession saves the previous mandate first.
        Converter.Session.MandateSettings.MandateSettingsRow.ImportPath = "/daten/import"

        Converter.CreateNewSession(Second)
        Assert.Equal(Second, Converter.Session.MandateID)
        Converter.CreateNewSession(First)

        Assert.Equal("/daten/import", Converter.Session.MandateSettings.MandateSettingsRow.ImportPath)
    End Sub

    <Fact>
    Public Sub SaveWritesNothingWhenInitFailed()
        ' Non-XML content makes Init throw; Save(True, True) on that converter must then leave the
        ' file's text as it was.
        Dim DataBaseFile As String = Path.Combine(NewDataFolder(), "GALLEREL-1Database.xml")
        File.WriteAllText(DataBaseFile, "kein XML")
        Dim Converter As New clsConverterBase
        Assert.Throws(Of clsConverterBase.ConverterInitFailedException)(Sub() Converter.Init())

        Converter.Save(True, True)

        Assert.Equal("kein XML", File.ReadAllText(DataBaseFile))
    End Sub

End Class
