#Region "clsAddisonWriter"

''' <summary>
''' Schreibt die Lohnbuchungen der Session als Importdatei für Addison-Top-Lohn.
''' </summary>
Friend Class clsAddisonWriter

#Region "Member"

    Private _Session As clsSession

#End Region

#Region "Methoden"

    ''' <summary>
    ''' clsAddisonWriter New
    ''' </summary>
    ''' <param name="Session">Parent-Session</param>
    Friend Sub New(Session As clsSession)

        MyBase.New()

        _Session = Session

    End Sub 'New

    ''' <summary>
    ''' Lohnbuchungen je Abrechnungszeitraum in eine Textdatei &lt;MandantNr&gt;_&lt;JJJJ&gt;_&lt;MM&gt;.txt schreiben.
    ''' Felder mit ';' getrennt: Mandant-Nr., Personal-Nr., Jahr, Monat, Lohnart, Betrag, Stunden, Tage, Kostenstelle.
    ''' Buchungen ohne Lohnart (Bemerkungen, Nacharbeit) werden nicht geschrieben.
    ''' </summary>
    ''' <param name="ExportPath">Der Ordner, in den die Dateien geschrieben werden</param>
    ''' <returns>Anzahl der geschriebenen Lohnbuchungen</returns>
    Friend Function Write(ExportPath As String) As Integer

        Dim intResult As Integer = 0
        Dim MandateNo As Integer = _Session.MandateSettings.MandateSettingsRow.MandateNo
        'Dezimalzahlen mit Komma und zwei Nachkommastellen
        Dim Culture As Globalization.CultureInfo = Globalization.CultureInfo.GetCultureInfo("de-DE")

        For Each Period As DataRowView In _Session.WageBookings.WagePeriods
            Dim PeriodYear As Integer = CInt(Period("PeriodYear"))
            Dim PeriodMonth As Integer = CInt(Period("PeriodMonth"))
            Dim Lines As New Text.StringBuilder

            Using dv As DataView = _Session.WageBookings.WageBookingsView("PeriodYear=" & PeriodYear.ToString & " AND PeriodMonth=" & PeriodMonth.ToString & " AND LANo<>0")
                dv.Sort = "PersonalNo, LANo"
                For Each drv As DataRowView In dv
                    Dim dr As dtsSession.tabWageBookingsRow = CType(drv.Row, dtsSession.tabWageBookingsRow)
                    Lines.Append(String.Join(";", MandateNo.ToString, dr.PersonalNo.ToString, PeriodYear.ToString, PeriodMonth.ToString, dr.LANo.ToString,
                                             dr.Amount.ToString("0.00", Culture), dr.Hours.ToString("0.00", Culture), dr.Days.ToString("0.00", Culture),
                                             dr.CostCenter.ToString) & vbCrLf)
                    intResult += 1
                Next
            End Using

            'Eine vorhandene Datei gleichen Namens wird ersetzt (UTF-8 ohne BOM, die Felder sind reines ASCII)
            Dim FileName As String = MandateNo.ToString & "_" & PeriodYear.ToString("0000") & "_" & PeriodMonth.ToString("00") & ".txt"
            IO.File.WriteAllText(IO.Path.Combine(ExportPath, FileName), Lines.ToString)
        Next

        Return intResult

    End Function 'Write()

#End Region

End Class

#End Region
