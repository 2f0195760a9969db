''' <summary>
''' Die Regeln der Lohnbuchungen (clsWageBookings): Prüfung der Zeilen, Perioden- und Dateiliste und
''' die Zähler für Nacharbeit und Bemerkungen.
''' </summary>
Public Class WageBookingRuleTests
    Inherits PayrollTestBase

    <Fact>
    Public Sub RowChecks_CrossRulesAndFieldBounds_FaultyAndRemarkRowsAreHeldInView()
        ' Builds one booking row with a fixed name and file. The sheet name is used as the row's
        ' label in the assertions below.
        Dim Add = Sub(Sheet As String, No As Integer, LANo As Integer, Amount As Decimal, Hours As Decimal, Days As Decimal,
                      CostCenter As Integer, Month As Integer, Year As Integer, Remarks As String)
                      Session.DataSet.tabWageBookings.AddtabWageBookingsRow(No, "Max Muster", False, LANo, Amount, Hours, Days, CostCenter, Remarks,
                                                                            "/i/Lohn.XLSX", "Lohn.XLSX", Sheet, Month, Year, False, False)
                  End Sub
        ' Every bound itself is valid; one step beyond it on either side is not.
        Add("Unten", 1, 1, 99999999.99D, -999999.99D, 9999.99D, 99999999, 1, 2000, "")
        Add("Oben", 99999999, 9999, -99999999.99D, 999999.99D, -9999.99D, 1, 12, 2030, "")
        ' This row has no wage type and no value, only a remark. It passes the checks but is still
        ' expected in the held view.
        Add("Notiz", 501, 0, 0D, 0D, 0D, 10, 3, 2024, "krank")
        ' This row has a wage type but amount, hours and days are all zero, so Amount is marked
        ' with 822.
        Add("OhneWert", 501, 100, 0D, 0D, 0D, 10, 3, 2024, "")
        ' This row has days but wage type 0, so LANo is marked with 823.
        Add("OhneLA", 501, 0, 0D, 0D, 0.5D, 10, 3, 2024, "")
        Add("Drunter", 0, -1, -100000000D, -1000000D, -10000D, 0, 0, 1999, "")
        Add("Drüber", 100000000, 10000, 100000000D, 1000000D, 10000D, 100000000, 13, 2031, "")

        ' At save level, any faulty row makes the overall result carry message 813.
        Assert.Equal(813, Session.WageBookings.Validate(clsConverterBase.ValidationLevels.Save).MessageID)

        ' Each field one step past its bound is marked with its own ID, 814 to 821, and the row
        ' gets 813 after the bar. Range(813, 11) covers the IDs 813 to 823 that are looked for.
        Dim Beyond As String = "PersonalNo=814,LANo=815,Amount=817,Hours=818,Days=819,CostCenter=816,PeriodMonth=820,PeriodYear=821|813"
        ' The first three rows carry no marks, so they come out as a bare "|".
        Assert.Equal({"|", "|", "|", "Amount=822|813", "LANo=823|813", Beyond, Beyond},
                     From B In Session.DataSet.tabWageBookings Select Marks(B, Enumerable.Range(813, 11).ToArray))

        ' The held rows are the four faulty ones plus the remark-only row Notiz.
        Session.WageBookings.SetHoldInView()
        Assert.Equal({"Notiz", "OhneWert", "OhneLA", "Drunter", "Drüber"},
                     From B In Session.DataSet.tabWageBookings Where B.HoldInView Select B.SourceWorksheet)
        Session.WageBookings.ResetHoldInView()
        Assert.DoesNotContain(Session.DataSet.tabWageBookings, Function(B) B.HoldInView)
    End Sub

    <Fact>
    Public Sub ImportedRows_GivePeriodsFileListAndReworkAndRemarkCounts()
        ' There is no file list before anything has been read.
        Assert.Null(Session.WageBookings.XLSFileList)
        AddKnownMappings()
        ' A wage type still to be decided: the amount is taken, the row needs rework.
        AddWageMapping("Offen", 0, True)
        Dim March As Object(,) = Sheet("03/2024", {"Gehalt", 300}, {"Offen", 5})
        ' Puts a remark text into the March sheet array.
        March(8, 0) = "krank ab 28.03."
        ' File B holds two sheets and is booked before A.
        Book("B.XLSX", "Mrz", March, "Jan2", Sheet("01/2024", {"Gehalt", 110}))
        Book("A.XLSX", "Jan", Sheet("01/2024", {"Gehalt", 100}))

        Assert.True(Read())

        With Session.WageBookings
            ' January appears in two files but yields one period. Periods come in time order with
            ' IDs 0 and 1.
            Assert.Equal({"0 1 2024 1 / 2024", "1 3 2024 3 / 2024"},
                         From P As DataRowView In .WagePeriods Select String.Join(" ", P("PeriodID"), P("PeriodMonth"), P("PeriodYear"), P("PeriodInfo")))
            ' An empty entry comes first, then the files sorted by name, even though B was added
            ' first.
            Assert.Equal({"", "A.XLSX", "B.XLSX"}, From F As DataRowView In .XLSFileList Select CStr(F("SourceFile")))
            ' Both rows without wage type need rework; only the remark alone counts as remark.
            Assert.Equal(2, .WageBookingsToRework)
            Assert.Equal(1, .WageBookingWithRemarks)
        End With
        ' 5 bookings = March salary, the open wage type, the remark row, Jan2 and A. The open row
        ' and the remark row both lack a wage type, hence 2 to rework.
        Assert.EndsWith("Anzahl der erzeugten Lohnbuchungen: 5" & vbNewLine &
                        "Anzahl der nachzubearbeitenden Lohnbuchungen: 2" & vbNewLine &
                        "Anzahl der Lohnbuchungen mit Bemerkungen : 1" & vbNewLine &
                        "Die Daten wurden vollständig und fehlerfrei verbucht.", Summary())
    End Sub

End Class
