' Imports a folder of Excel payroll workbooks into the session's wage-booking table. Read opens
' each workbook through Excel automation, copies every worksheet into an in-memory value array and
' passes it to CreateWageBookings. That method flattens the sheet into non-empty cells through
' GetRanges, then finds period, cost center, employee name, personal number and the wage-position
' area in a fixed order, each step searching from the cell the one before it found. Positions are
' translated through the session's personal-number, cost-center and wage mappings into
' tabWageBookings rows, and every problem goes to the session log with file and sheet context.
' Read clears log and tables first, so each call starts empty, and it ends with a summary entry
' and a Boolean that is False whenever a file failed or a mapping entry had to be added.
Imports Microsoft.Office.Interop

Friend Class clsXLSReader

#Region " Exceptions"

   ''' <summary>
   ''' Thrown by Read when the import folder holds no file whose extension starts with ".XLS"; it is
   ''' raised before any session event or Excel work, so nothing has been cleared yet.
   ''' </summary>
   Friend Class NoXLSFilesFoundException
      Inherits ApplicationException

   End Class

   ''' <summary>
   ''' Thrown by Read when stopping the user's running Excel processes fails; OnReadingFailed has
   ''' already been raised and the message of the underlying exception is passed on.
   ''' </summary>
   Friend Class XLSTerminationException
      Inherits ApplicationException

      Friend Sub New(ByVal Message As String)
         MyBase.New(Message)

      End Sub

   End Class

   ''' <summary>
   ''' Result of GetCostCenter; on failure text, row and column are reset to empty and zero, and
   ''' GetCostCenter never assigns Ignore, so it keeps the structure default False.
   ''' </summary>
   Private Structure GetCostCenterResult
      Dim Success As Boolean
      Dim CostCenter As String
      Dim CostCenterRow As Integer
      Dim CostCenterColumn As Integer
      Dim Ignore As Boolean

   End Structure

   ''' <summary>
   ''' Result of GetPeriod: position of the period cell plus parsed month and year. All four numbers
   ''' stay zero unless Success, which is why Read can treat a non-zero month and year as a found
   ''' period.
   ''' </summary>
   Private Structure GetPeriodResult
      Dim Success As Boolean
      Dim PeriodRow As Integer
      Dim PeriodColumn As Integer
      Dim PeriodMonth As Integer
      Dim PeriodYear As Integer

   End Structure

   ''' <summary>
   ''' Result of GetPersonalName; its row and column are the anchor from which GetPersonalNo
   ''' searches to the right.
   ''' </summary>
   Private Structure GetPersonalNameResult
      Dim Success As Boolean
      Dim PersonalName As String
      Dim PersonalNameRow As Integer
      Dim PersonalNameColumn As Integer

   End Structure

   ''' <summary>
   ''' Result of GetPersonalNo; the number is the raw sheet text after label characters were
   ''' stripped, before any mapping.
   ''' </summary>
   Private Structure GetPersonalNoResult
      Dim Success As Boolean
      Dim PersonalNo As String
      Dim PersonalNoRow As Integer
      Dim PersonalNoColumn As Integer

   End Structure

   ''' <summary>
   ''' Bounds found by GetWagePositionsArea: data rows lie strictly between the "Bezeichnung" header
   ''' row and the "Monatsergebnis" row, columns up to AreaEndColumn hold name and values, and cells
   ''' right of it are read as remarks. AreaDaysColumn is zero when the sheet has no "Tage" header.
   ''' </summary>
   Private Structure GetWagePositionsAreaResult
      Dim Success As Boolean
      Dim AreaStartRow As Integer
      Dim AreaDataStartRow As Integer
      Dim AreaStartColumn As Integer
      Dim AreaEndRow As Integer
      Dim AreaDataEndRow As Integer
      Dim AreaEndColumn As Integer
      Dim AreaAmountColumn As Integer
      Dim AreaHoursColumn As Integer
      Dim AreaDaysColumn As Integer

   End Structure

   ''' <summary>
   ''' WagePositionItems is Nothing whenever Success is False, so callers must check Success before
   ''' iterating.
   ''' </summary>
   Private Structure GetWagePositionItemsResult
      Dim Success As Boolean
      Dim WagePositionItems As List(Of clsWagePositionItem)

   End Structure

   Private Structure GetLastRowAndColResult

      Dim LastRow As Integer
      Dim LastColumn As Integer

   End Structure

   ''' <summary>
   ''' Summary of one worksheet for Read. PeriodMonth and PeriodYear are filled as soon as GetPeriod
   ''' succeeds, even if a later step fails; the two flags report whether a mapping lookup added a
   ''' new entry.
   ''' </summary>
   Private Structure CreateWageBookingsResult
      Dim Success As Boolean
      Dim WageBookingsCreated As Integer
      Dim PersonalNoMappingAdded As Boolean
      Dim CostCenterMappingAdded As Boolean
      Dim PeriodMonth As Integer
      Dim PeriodYear As Integer

   End Structure

#End Region

   ''' <summary>
   ''' Session shared with the rest of the program: this class reads mappings and settings from it,
   ''' writes rows into its DataSet, writes to its Log and raises its reading events.
   ''' </summary>
   Private _Session As clsSession = Nothing

   ''' <summary>
   ''' Every method dereferences the session without checking, so a valid session must be passed
   ''' here.
   ''' </summary>
   Friend Sub New(ByVal Session As clsSession)
      MyBase.New()

      _Session = Session

   End Sub

   ''' <summary>
   ''' Exposes the session given to the constructor.
   ''' </summary>
   Friend ReadOnly Property Parent As clsSession
      Get
         Return _Session

      End Get

   End Property

   ''' <summary>
   ''' Empties the log, the booking table and the file-period table and accepts changes, so the
   ''' emptied tables become the unchanged baseline for the new import.
   ''' </summary>
   Private Sub Clear()
      _Session.Log.Clear()

      With _Session.DataSet
         .tabWageBookings.Clear()
         .tabXLSFiles.Clear()
         .AcceptChanges()
      End With

   End Sub

   ''' <summary>
   ''' Returns True only when every file was processed without a failed sheet and no personal-number
   ''' or cost-center mapping was added. Session events frame the run: OnReadingInit with the file
   ''' count, OnReadingProgress per sheet, then OnReadingComplete, or OnReadingFailed before an
   ''' exception leaves the method. Problems inside a sheet are logged and the import goes on; only
   ''' a missing file list, a failure stopping Excel, or an unexpected exception propagate.
   ''' </summary>
   Friend Function Read(ByVal ImportPath As String) As Boolean
      Dim ReadOK As Boolean = True
      Dim FilesSucceed As Integer = 0
      Dim PersonalNoMappingsAdded As Integer = 0
      Dim CostCenterMappingsAdded As Integer = 0

      Dim XLSApp As Excel.Application = Nothing

      'Prüfen, ob überhaupt XLSFiles vorhanden sind
      Dim XLSFiles As List(Of String) = GetXLSFiles(ImportPath)
      ' GetXLSFiles returns an empty list rather than Nothing for a folder without matches, so the
      ' Count test is the one that normally raises the exception.
      If XLSFiles Is Nothing OrElse XLSFiles.Count <= 0 Then
         Throw New NoXLSFilesFoundException()
      End If

      _Session.OnReadingInit(XLSFiles.Count)
      ' Excel processes of the current user are stopped before a new Excel.Application is created;
      ' if that fails the data has not been cleared yet and the caller receives an
      ' XLSTerminationException.
      Try
         'Am besten vorher alle laufenden Excelinstanzen beenden
         clsUniversal.KillAllExcelInstances(My.User.Name)
      Catch ex As Exception
         _Session.OnReadingFailed()
         Throw New XLSTerminationException(ex.Message)
      End Try

      ' Clearing happens only after the file list and the Excel shutdown succeeded, so a failed
      ' start leaves the previous result intact.
      Call Clear()
      _Session.DataSet.AcceptChanges()

      Try
         ' Written after Clear, so this entry opens the fresh log with the run time and the number
         ' of workbooks.
         _Session.Log.AddLogEntry(clsLog.LogTypeID.Info, "Konvertierung vom:" & Format(Now, "dd.MM.yyyy HH:mm") & ", Einlesen von " & XLSFiles.Count.ToString & " Excel-Arbeitsmappen", "", "", "")

         'XLS-Anwedung starten
         XLSApp = New Excel.Application

         'Dateien einlesen
         For iFile As Integer = 0 To XLSFiles.Count - 1

            ' XLSBooked becomes True once any sheet succeeds, XLSProcessed stays True only if the
            ' workbook opened, has sheets and no sheet failed, XLSWBCreated records whether at
            ' least one booking row was written, and XLSOK gates the sheet loop.
            Dim XLSBooked As Boolean = False
            Dim XLSProcessed As Boolean = True
            Dim XLSWBCreated As Boolean = False
            Dim XLSOK As Boolean = True

            'ACHTUNG: Der Excel-Pfad und der Dateiname müssen immer 
            '         in Variablen zwischengespeichert werden, da  
            '         die beiden Eigenschaften sonst bei jedem Zugriff neu  
            '         in eine Hilfsvariable geladen werden, die alle durchzuführenden
            '         Funktionen ausführt.  Dies führt bei großen Perositonslisten zu erheblichen
            '         Performanceeinbußen. 
            Dim FileToRead As String = XLSFiles(iFile)
            ' FileName joins the bare name and extension with a dot; it appears in every log entry
            ' of this file next to the full path.
            Dim FileInfo As ixnoviaUniversal.Files.SplitFileNameResult = ixnoviaUniversal.Files.SplitFileName(FileToRead)
            Dim FileName As String = FileInfo.FileName & "." & FileInfo.Extension
            Dim WorkBook As Excel.Workbook = Nothing
            Try
               WorkBook = XLSApp.Workbooks.Open(FileToRead)
            Catch ex As Exception
               ' A file that Excel cannot open gets the warning below, and the import goes on.
            End Try
            ' A workbook that cannot be opened or has no sheets is marked unprocessed: besides
            ' this warning it receives both failure entries further down and counts as not
            ' processed in the summary.
            If WorkBook Is Nothing Then
               XLSOK = False
               XLSProcessed = False
               _Session.Log.AddLogEntry(clsLog.LogTypeID.Warning, "Die Excel-Arbeitsmappe konnte nicht geöffnet werden oder ist keine Excel-Datei.", FileToRead, FileName, "")

            ElseIf WorkBook.Worksheets Is Nothing OrElse WorkBook.Worksheets.Count <= 0 Then
               XLSOK = False
               XLSProcessed = False
               _Session.Log.AddLogEntry(clsLog.LogTypeID.Warning, "Die Excel-Arbeitsmappe enthält keine Tabellenblätter.", FileToRead, FileName, "")

            End If

            If XLSOK Then
               Dim PeriodBooked As Boolean = False

               ' Excel worksheet collections are 1-based, hence the loop from 1 to Count.
               For iSheet As Integer = 1 To WorkBook.Worksheets.Count
                  Dim WorkSheet As Excel.Worksheet = WorkBook.Worksheets(iSheet)

                  ' The progress index is the zero-based file index, so a listener sees the same
                  ' index for every sheet of one workbook.
                  _Session.OnReadingProgress("Lese Excel-Datei " & (iFile + 1).ToString & " von " & XLSFiles.Count.ToString _
                                             & ", Tabelle " & iSheet.ToString & " von " & WorkBook.Worksheets.Count.ToString _
                                             , iFile)

                  'Pause, damit Benutzereingaben möglich sind
                  System.Threading.Thread.Sleep(30)

                  ' The read block covers at least 75 rows by 35 columns and grows to the sheet's
                  ' last used cell when that lies further out; e.g. a last cell at row 120, column
                  ' 20 gives a block of 120 by 35. Keeping the block larger than one cell also
                  ' ensures that Range.Value returns a two-dimensional array and not a single
                  ' value.
                  Dim LastRow As Integer = 75
                  Dim LastCol As Integer = 35
                  With WorkSheet
                     Dim Last As Excel.Range = .Range("A1").SpecialCells(Excel.XlCellType.xlCellTypeLastCell)

                     'Letzte benutzte Zelle nur übernehmen,
                     'wenn sie größer als die Vorgabewerte ist
                     If Last.Row > LastRow Then
                        LastRow = Last.Row
                     End If
                     If Last.Column > LastCol Then
                        LastCol = Last.Column
                     End If

                  End With

                  ' One Value call copies the whole block into a 1-based Object(,) array starting
                  ' at A1, so array indices equal sheet rows and columns and all later parsing
                  ' works on this copy.
                  Dim ValueArray(,) As Object = CType(WorkSheet.Range("A1").Resize(LastRow, LastCol).Value, Object(,))
                  Dim Result As CreateWageBookingsResult = CreateWageBookings(FileToRead, FileName, WorkSheet.Name, ValueArray)
                  If Result.Success Then
                     XLSBooked = True
                     If Result.WageBookingsCreated > 0 Then
                        XLSWBCreated = True
                     End If
                  End If

                  ' Only the first sheet of a workbook that reports a valid period adds a
                  ' tabXLSFiles row; later sheets with other periods are not recorded. A sheet
                  ' that failed after its period was found still supplies that period.
                  If Result.PeriodMonth <> 0 And Result.PeriodYear <> 0 And PeriodBooked = False Then
                     _Session.DataSet.tabXLSFiles.AddtabXLSFilesRow(FileToRead, Result.PeriodMonth, Result.PeriodYear).AcceptChanges()
                     PeriodBooked = True
                  End If

                  ' Added mappings are counted only for sheets whose result is a failure, at most
                  ' one per mapping kind and sheet; the counts are reported in the summary.
                  If Result.Success = False Then
                     XLSProcessed = False
                     If Result.PersonalNoMappingAdded = True Then
                        PersonalNoMappingsAdded += 1
                     End If
                     If Result.CostCenterMappingAdded = True Then
                        CostCenterMappingsAdded += 1
                     End If
                     _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Das Tabellenblatt wurde nicht verbucht.", FileToRead, FileName, WorkSheet.Name)
                  End If

               Next

            End If

            ' Logged for a workbook in which no sheet succeeded, including one that could not be
            ' opened or had no sheets.
            If XLSBooked = False Then
               _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "In der dieser Excel-Arbeitsmappe wurde keine einzige Tabelle verbucht.", FileToRead, FileName, "")
            End If

            ' A file counts as succeeded when no sheet failed, even if no booking was created, for
            ' example when every sheet's employee or cost center is set to be ignored by the
            ' mappings; the message then says so.
            If XLSProcessed Then
               Dim XLSMsg As String = ""
               If XLSWBCreated = True Then
                  XLSMsg = "Die Excel-Arbeitsmappe wurde vollständig verbucht."
               Else
                  XLSMsg = "Die Excel-Arbeitsmappe wurde vollständig ohne Fehler verarbeitet," & vbNewLine _
                         & "es wurden jedoch keine Lohnbuchungen erzeugt."
               End If
               _Session.Log.AddLogEntry(clsLog.LogTypeID.Info, XLSMsg, FileToRead, FileName, "")
               FilesSucceed += 1
            End If

            If XLSProcessed = False Then
               _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Die Excel-Arbeitsmappe wurde nicht vollständig verbucht.", FileToRead, FileName, "")

            End If

            ' Workbooks are closed without saving, so the import never changes the source files.
            If Not WorkBook Is Nothing Then WorkBook.Close(False)

         Next

         ' After Quit, the process of this application object is ended through
         ' KillExcelInstanceById and the reference is cleared, so the Catch block does not repeat
         ' the shutdown.
         XLSApp.Quit()
         clsUniversal.KillExcelInstanceById(XLSApp)

         XLSApp = Nothing

         _Session.OnReadingComplete()

         ' Example: 5 files with 3 succeeded give 2 not processed, a Failure entry and a result of
         ' False. Added mappings also make the result False and append instructions, but alone
         ' they leave the entry type at Info.
         Dim LogMsgType As clsLog.LogTypeID = clsLog.LogTypeID.Info
         Dim NumOfFilesToProcess As Integer = XLSFiles.Count
         Dim NumOfFilesNotProcessed As Integer = NumOfFilesToProcess - FilesSucceed
         If NumOfFilesNotProcessed <> 0 Then
            'Es sind Files nicht erfolgreich verbucht
            ReadOK = False
            LogMsgType = clsLog.LogTypeID.Failure

         End If
         Dim LogMsg As String = "Zusammenfassung:" & vbNewLine _
                              & "Anzahl der zu verbuchenden Excel-Dateien: " & NumOfFilesToProcess.ToString & vbNewLine _
                              & "davon fehlerfrei verbucht: " & FilesSucceed.ToString & vbNewLine _
                              & "davon nicht oder mit Fehlern verbucht: " & NumOfFilesNotProcessed.ToString

         If PersonalNoMappingsAdded > 0 Then
            'Es sind Personalnummernüberleitungen angelegt worden
            ReadOK = False
            LogMsg &= vbNewLine _
                    & "Es wurden " & PersonalNoMappingsAdded.ToString & " Personalnummernüberleitungen angelegt." & vbNewLine _
                    & "Ergänzen Sie die Personalnummernüberleitungen und wiederholen Sie den Import."

         End If

         If CostCenterMappingsAdded > 0 Then
            'Es sind Kostenstellenüberleitungen angelegt worden
            ReadOK = False
            LogMsg &= vbNewLine _
                    & "Es wurden " & CostCenterMappingsAdded.ToString & " Kostenstellenüberleitungen angelegt." & vbNewLine _
                    & "Ergänzen Sie die Kostenstellenüberleitungen und wiederholen Sie den Import."

         End If

         ' Booking counts come from the session's WageBookings; the rework and remarks counts are
         ' appended only when at least one booking exists.
         LogMsg &= vbNewLine _
                 & "Anzahl der erzeugten Lohnbuchungen: " & _Session.WageBookings.WageBookingsCount.ToString

         If _Session.WageBookings.WageBookingsCount > 0 Then
            'Lohnbuchungen zum Nacharbeiten ausgeben
            '-> bereits vorhanden über Filter
            LogMsg &= vbNewLine _
                    & "Anzahl der nachzubearbeitenden Lohnbuchungen: " & _Session.WageBookings.WageBookingsToRework.ToString

            'Lohnbuchungen mit Bemerkungen ausgeben
            '-> bereits vorhanden über Filter
            LogMsg &= vbNewLine _
                    & "Anzahl der Lohnbuchungen mit Bemerkungen : " & _Session.WageBookings.WageBookingWithRemarks.ToString

         End If

         ' The closing sentence follows ReadOK, so it also reports incomplete data when only
         ' mappings were added.
         If ReadOK = True Then
            LogMsg &= vbNewLine & "Die Daten wurden vollständig und fehlerfrei verbucht."
         Else
            LogMsg &= vbNewLine & "Die Daten wurden nicht vollständig verbucht oder sind fehlerbehaftet."
         End If

         _Session.Log.AddLogEntry(LogMsgType, LogMsg, "", "", "")

      Catch ex As Exception
         ' On an unexpected exception the failure event is raised and a started Excel instance is
         ' quit and ended before the exception is thrown again.
         _Session.OnReadingFailed()

         If Not XLSApp Is Nothing Then
            XLSApp.Quit()
            clsUniversal.KillExcelInstanceById(XLSApp)
            XLSApp = Nothing
         End If
         Throw ex
      End Try

      'Ok, alles erledigt
      Return ReadOK

   End Function

   ''' <summary>
   ''' Turns one sheet's value array into booking rows. The steps form a chain gated by
   ''' WageBookingOK: cells, temporary-wage check, period, cost center, name, personal number, area,
   ''' items, then the two mappings; the first failing step logs its reason and later steps are
   ''' skipped. The name search needs the period cell and the number search needs the name cell, so
   ''' the order cannot be changed freely. An ignored employee or cost center yields Success with
   ''' zero bookings.
   ''' </summary>
   Private Function CreateWageBookings(ByVal XLSFileToRead As String _
                                       , ByVal XLSFileName As String _
                                       , ByVal WorkSheetName As String _
                                       , ByVal DataArray As Object(,) _
                                       ) As CreateWageBookingsResult
      Dim CreateOK As New CreateWageBookingsResult

      'OK-Flag für Aufbereitung der Lohnbuchung
      Dim WageBookingOK As Boolean = True
      Dim WageBookingIgnored As Boolean = False

      'Prüfungsergebnisse der Funktionen
      Dim GetPeriodResult As New GetPeriodResult
      Dim GetCostCenterResult As New GetCostCenterResult
      Dim GetPersonalNameResult As New GetPersonalNameResult
      Dim GetPersonalNoResult As New GetPersonalNoResult
      Dim GetWagePositionsAreaResult As New GetWagePositionsAreaResult
      Dim GetWagePositionItemsResult As New GetWagePositionItemsResult

      'Anzahl der aktuell erzeuten Lohnbuchungen bei diesem Aufruf
      Dim WageBookingsCreated As Integer = 0

      Dim PersonalNoMappingResult As New clsPersonalNoMappings.GetAddisonPersonalNoResult
      Dim CostCenterMappingResult As New clsCostCenterMappings.GetAddisonCostCenterResult

      Dim PersonalNoMappingAdded As Boolean = False
      Dim CostCenterMappingAdded As Boolean = False

      'Ranges aus dem Datenarray erzeugen
      Dim Ranges As List(Of clsRange) = GetRanges(DataArray)
      ' An empty sheet produces no cells and fails here without its own log entry; Read then logs
      ' that the sheet was not booked.
      If Ranges Is Nothing OrElse Ranges.Count <= 0 Then
         WageBookingOK = False
      End If

      'Aushilfen werden nicht unterstützt
      If WageBookingOK Then
         ' Sheets with a cell starting with "Aushilf" in the top six rows are rejected as a whole;
         ' the match is case-sensitive.
         Dim Aushilfen As List(Of clsRange) = (From CurrentRange As clsRange In Ranges _
                                               Where CurrentRange.Value.StartsWith("Aushilf") _
                                                 And CurrentRange.Row <= 6 _
                                               ).ToList
         If Not Aushilfen Is Nothing AndAlso Aushilfen.Count > 0 Then
            'Die Tabelle enthält Aushilfslöhne
            _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Die Tabelle enthält Abrechnungsdaten zu Aushilfslöhnen." & vbNewLine _
                                     & "Diese werden nicht unterstützt.", XLSFileToRead, XLSFileName, WorkSheetName)
            WageBookingOK = False
         End If
      End If

      'Abrechnungszeitraum
      If WageBookingOK Then
         ' The period cell found here is the anchor for the cost-center and name searches that
         ' follow.
         GetPeriodResult = GetPeriod(Ranges, XLSFileToRead, XLSFileName, WorkSheetName)
         If GetPeriodResult.Success = False Then
            WageBookingOK = False
         End If
      End If

      'Kostenstelle
      If WageBookingOK Then
         ' The cost center is searched right of and not above the period cell.
         GetCostCenterResult = GetCostCenter(Ranges, GetPeriodResult.PeriodRow, GetPeriodResult.PeriodColumn, XLSFileToRead, XLSFileName, WorkSheetName)
         If GetCostCenterResult.Success = False Then
            WageBookingOK = False
         End If
      End If

      'Personen-Nr. und Mitarbeitername
      If WageBookingOK Then
         ' The name is searched below the period cell in the same column.
         GetPersonalNameResult = GetPersonalName(Ranges, GetPeriodResult.PeriodRow, GetPeriodResult.PeriodColumn, XLSFileToRead, XLSFileName, WorkSheetName)
         If GetPersonalNameResult.Success = False Then
            WageBookingOK = False
         End If
      End If

      If WageBookingOK Then
         ' The personal number is searched right of the name cell on the same row.
         GetPersonalNoResult = GetPersonalNo(Ranges, GetPersonalNameResult.PersonalNameRow, GetPersonalNameResult.PersonalNameColumn, XLSFileToRead, XLSFileName, WorkSheetName)
         If GetPersonalNoResult.Success = False Then
            WageBookingOK = False
         End If
      End If

      If WageBookingOK Then
         ' The area search is independent of the header cells found so far and looks for its own
         ' key words.
         GetWagePositionsAreaResult = GetWagePositionsArea(Ranges, XLSFileToRead, XLSFileName, WorkSheetName)
         If GetWagePositionsAreaResult.Success = False Then
            WageBookingOK = False
         End If
      End If

      If WageBookingOK Then
         ' Items are read only when the area was found, so the area bounds passed here are never
         ' the zeroed failure values.
         GetWagePositionItemsResult = GetWagePositionItems(Ranges, GetWagePositionsAreaResult, XLSFileToRead, XLSFileName, WorkSheetName)
         If GetWagePositionItemsResult.Success = False Then
            WageBookingOK = False
         End If
      End If

      'Überleitung Personalnummer
      If WageBookingOK Then
         ' The personal-number lookup gets period, raw number and name and logs with file and
         ' sheet context. Its three outcomes act independently: Success False fails the sheet,
         ' Ignore suppresses all bookings without failing it, and Added records that a new mapping
         ' entry was created. Ignore is evaluated even when Success is False.
         PersonalNoMappingResult = _Session.PersonalNoMappings.GetAddisonPersonalNo(GetPeriodResult.PeriodMonth, GetPeriodResult.PeriodYear, GetPersonalNoResult.PersonalNo _
                                                                          , GetPersonalNameResult.PersonalName _
                                                                          , XLSFileToRead, XLSFileName, WorkSheetName)

         If PersonalNoMappingResult.Success = False Then
            WageBookingOK = False
         End If

         ' An ignored employee keeps WageBookingOK True, so the sheet still counts as successful
         ' in Read although no rows are written.
         If PersonalNoMappingResult.Ignore Then
            WageBookingIgnored = True
            _Session.Log.AddLogEntry(clsLog.LogTypeID.Warning, "Personal-Nr. " & GetPersonalNoResult.PersonalNo & ", " & GetPersonalNameResult.PersonalName _
                                     & " wird ignoriert." & vbNewLine _
                                     & "Für diese Personal-Nr. werden keine Lohnbuchungen erzeugt.", XLSFileToRead, XLSFileName, WorkSheetName)
         End If

         If PersonalNoMappingResult.Added Then
            PersonalNoMappingAdded = True
         End If
      End If

      'Überleitung Kostenstelle
      If WageBookingOK And Not WageBookingIgnored Then
         ' Runs only when the employee is not ignored; it has the same three outcomes as the
         ' personal-number lookup.
         CostCenterMappingResult = _Session.CostCenterMappings.GetAddisonCostCenter(GetPeriodResult.PeriodMonth, GetPeriodResult.PeriodYear _
                                                                         , GetCostCenterResult.CostCenter _
                                                                         , XLSFileToRead, XLSFileName, WorkSheetName)
         If CostCenterMappingResult.Success = False Then
            WageBookingOK = False
         End If

         If CostCenterMappingResult.Ignore Then
            WageBookingIgnored = True
            _Session.Log.AddLogEntry(clsLog.LogTypeID.Warning, "Die Kostenstelle " & GetCostCenterResult.CostCenter _
                                     & " wird ignoriert." & vbNewLine _
                                     & "Für diese Kostenstelle werden keine Lohnbuchungen erzeugt.", XLSFileToRead, XLSFileName, WorkSheetName)
         End If

         If CostCenterMappingResult.Added Then
            CostCenterMappingAdded = True
         End If

      End If

      'Alle Prüfungen durchlaufen und alle Lohnbuchungen erzeugen, mit Prüfung
      If WageBookingOK And Not WageBookingIgnored Then
         ' The wage mapping may return several entries per position, so one position can produce
         ' several rows, one for each entry not marked Ignore; the employee's IsTemporaryCoworker
         ' flag takes part in the lookup.
         For Each WagePosition As clsWagePositionItem In GetWagePositionItemsResult.WagePositionItems

            'Überleitungsmapping zum Positionsnamen ermitteln
            Dim WageMap As List(Of clsWageMappings.clsWageMappingItem) = _Session.WageMappings.GetWageMapping(WagePosition.PositionName _
                                                                                                               , PersonalNoMappingResult.IsTemporaryCoworker _
                                                                                                               , GetPeriodResult.PeriodMonth _
                                                                                                               , GetPeriodResult.PeriodYear _
                                                                                                               , XLSFileToRead, XLSFileName, WorkSheetName)

            ' An ignored mapping entry skips only itself; other entries of the same position are
            ' still booked.
            For Each WageMapEntry As clsWageMappings.clsWageMappingItem In WageMap

               'Positionsname überspringen, wenn dieser ignoriert werden soll.
               If WageMapEntry.Ignore = True Then
                  Continue For
               End If

               'relevanteTeile aus dem Mapping gewinnen
               Dim PositionLANo As Integer = WageMapEntry.LANo

               'Zahlenwerte runden.
               Dim PositionAmount As Decimal = Math.Round(WagePosition.Amount, 2, MidpointRounding.AwayFromZero)
               ' Hours and days are rounded like the amount, to two places away from zero: 12.345
               ' becomes 12.35 and -12.345 becomes -12.35.
               Dim PositionHours As Decimal = Math.Round(WagePosition.Hours, 2, MidpointRounding.AwayFromZero)
               Dim PositionDays As Decimal = Math.Round(WagePosition.Days, 2, MidpointRounding.AwayFromZero)

               'Benötigte Felder prüfen
               Dim NeedsValues As New List(Of String)
               ' NeedsValues collects the values the mapping requires and SetValues those of them
               ' that are non-zero. Example: amount and hours required with amount 20 and hours 0
               ' give two needed and one set, so a failure entry for the missing hours is logged
               ' below.
               Dim SetValues As New List(Of String)

               'Vorzeichenbehaftete LANo berücksichtigen, so fern eine negative LANo definiert ist
               If WageMapEntry.LANoNegativeValues <> 0 Then
                  'Nur bei negativen Werten
                  If WageMapEntry.NeedsAmount AndAlso PositionAmount < 0 Then
                     ' When the mapping defines a wage type for negative values and any required
                     ' value is negative, that type replaces LANo; e.g. LANo 100, negative type
                     ' 101 and a required amount of -50 give 101. A negative value the mapping
                     ' does not require never switches the type.
                     PositionLANo = WageMapEntry.LANoNegativeValues
                  End If
                  If WageMapEntry.NeedsHours AndAlso PositionHours < 0 Then
                     PositionLANo = WageMapEntry.LANoNegativeValues
                  End If
                  If WageMapEntry.NeedsDays AndAlso PositionDays < 0 Then
                     PositionLANo = WageMapEntry.LANoNegativeValues
                  End If
               End If

               ' NewtabWageBookingsRow creates a detached row; it enters the table only when added
               ' further down.
               Dim WagebRow As dtsSession.tabWageBookingsRow = _Session.DataSet.tabWageBookings.NewtabWageBookingsRow

               With WagebRow
                  .PersonalNo = PersonalNoMappingResult.PersonalNoAddison
                  .CoworkerName = GetPersonalNameResult.PersonalName
                  .IsTemporaryCoworker = PersonalNoMappingResult.IsTemporaryCoworker

                  .LANo = PositionLANo

                  ' Values the mapping does not require are stored as zero even when the sheet has
                  ' a value for them.
                  .Amount = 0
                  .Hours = 0
                  .Days = 0

                  If WageMapEntry.NeedsAmount Then
                     .Amount = PositionAmount
                     NeedsValues.Add("Amount")
                     If PositionAmount <> 0 Then
                        SetValues.Add("Amount")
                     End If
                  End If
                  If WageMapEntry.NeedsHours Then
                     .Hours = PositionHours
                     NeedsValues.Add("Hours")
                     If PositionHours <> 0 Then
                        SetValues.Add("Hours")
                     End If
                  End If
                  If WageMapEntry.NeedsDays Then
                     .Days = PositionDays
                     NeedsValues.Add("Days")
                     If PositionDays <> 0 Then
                        SetValues.Add("Days")
                     End If
                  End If

                  .CostCenter = CostCenterMappingResult.CostCenterAddison
                  .Remarks = WagePosition.Remarks
                  ' The position's own remarks come first, then a line naming the source position;
                  ' remarks gathered from cells right of the value columns begin with a space
                  ' because each cell is appended with one.
                  If .Remarks.Length > 0 Then
                     .Remarks &= vbNewLine
                  End If
                  .Remarks &= "Abrechnungsposition: '" & WagePosition.PositionName & "'"

                  .SourceFileFullName = XLSFileToRead
                  .SourceFile = XLSFileName
                  .SourceWorksheet = WorkSheetName
                  .PeriodMonth = GetPeriodResult.PeriodMonth
                  .PeriodYear = GetPeriodResult.PeriodYear

                  .HoldInView = False

                  'Wurde kein Überleitungssatz gefunden?
                  .NoWageMapping = False
                  ' A zero LANo marks a missing wage mapping, except for a row with all three
                  ' values and the cost center at zero that carries remarks, which counts as a
                  ' pure remark row.
                  If PositionLANo = 0 Then
                     .NoWageMapping = True
                     If .Amount = 0 And .Hours = 0 And .Days = 0 And .CostCenter = 0 And .Remarks.Length > 0 Then
                        .NoWageMapping = False
                     End If
                  End If

               End With

               ' Missing required values are logged as failures but leave WageBookingOK unchanged,
               ' so the row is still stored with zeros and the sheet can still succeed.
               If NeedsValues.Count > 0 _
               And NeedsValues.Count <> SetValues.Count Then
                  'Nicht alle erforderlichen Werte wurden aus dem Excel gezogen

                  For Each NeedsValue As String In NeedsValues
                     If SetValues.Contains(NeedsValue) Then
                        Continue For
                     End If
                     Select Case NeedsValue
                        Case "Amount"
                           _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Für die Abrechnungsposition '" & WagePosition.PositionName & "' wurde der erforderliche Betrag nicht angegeben.", XLSFileToRead, XLSFileName, WorkSheetName)
                        Case "Hours"
                           _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Für die Abrechnungsposition '" & WagePosition.PositionName & "' wurde der erforderliche Stundenwert nicht angegeben.", XLSFileToRead, XLSFileName, WorkSheetName)
                        Case "Days"
                           _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Für die Abrechnungsposition '" & WagePosition.PositionName & "' wurden die erforderlichen Tage nicht angegeben.", XLSFileToRead, XLSFileName, WorkSheetName)
                     End Select

                  Next

               End If

               If WagebRow.Amount = 0 _
               And WagebRow.Hours = 0 _
               And WagebRow.Days = 0 _
               And WagebRow.Remarks.Length = 0 Then
                  'KEINE WageBookings erzeugen, wenn kein Wert und nur die pure MapeRow vorhanden ist

               Else
                  ' The row is accepted right after being added so it is unchanged in the DataSet,
                  ' then the session's WageBookings checks it; the counter drives Read's
                  ' XLSWBCreated flag.
                  _Session.DataSet.tabWageBookings.AddtabWageBookingsRow(WagebRow)
                  WagebRow.AcceptChanges()

                  _Session.WageBookings.Validate(WagebRow)

                  'Anzahl der Lohnbuchungen hochzählen
                  WageBookingsCreated += 1
               End If

            Next

            If WageBookingOK = False Then
               Exit For

            End If

         Next

      End If

      ' Success mirrors WageBookingOK; period and mapping flags are returned whatever the outcome
      ' so Read can record the period and count added mappings.
      CreateOK.Success = True
      If WageBookingOK = False Then
         CreateOK.Success = False
      End If

      CreateOK.CostCenterMappingAdded = CostCenterMappingAdded
      CreateOK.PersonalNoMappingAdded = PersonalNoMappingAdded

      CreateOK.WageBookingsCreated = WageBookingsCreated

      CreateOK.PeriodMonth = GetPeriodResult.PeriodMonth
      CreateOK.PeriodYear = GetPeriodResult.PeriodYear

      Return CreateOK

   End Function

   ''' <summary>
   ''' Uses the first cell, in row-then-column order, whose text starts with "Lohnabrechnung" in any
   ''' case, and reads month and year from the text after that word. Example: "Lohnabrechnung
   ''' 03/2015" becomes " 03/2015", splits into " 03" and "2015", and yields month 3 and year 2015,
   ''' as Convert.ToInt32 accepts surrounding spaces. Exactly two parts on "/" are required, the
   ''' month must be 1 to 12 and the year 2013 to 2030; any failure writes one log entry and returns
   ''' all zeros.
   ''' </summary>
   Private Function GetPeriod(ByVal Ranges As List(Of clsRange), ByVal XLSFileToRead As String, ByVal XLSFileName As String, ByVal WorkSheetName As String) As GetPeriodResult
      Dim PeriodOK As Boolean = True
      Dim PeriodStr As String = ""
      Dim PeriodParts() As String = New String() {}

      Dim PeriodMonth As Integer = 0
      Dim PeriodYear As Integer = 0
      Dim PeriodRow As Integer = 0
      Dim PeriodColumn As Integer = 0

      'Abrechnungszeitraum auslesen
      Dim PeriodRanges As List(Of clsRange) = (From CurrentRange As clsRange In Ranges _
                                                      Where CurrentRange.Value.ToLower.StartsWith("lohnabrechnung")).ToList
      'pro Datei nur ein Stichtag erlaubt - der erste
      If PeriodRanges Is Nothing OrElse PeriodRanges.Count <= 0 Then
         _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Abrechnungszeitraum konnte nicht ermittelt werden." & vbNewLine _
                                  & "Kein Eintrag 'Lohnabrechnung ...' gefunden", XLSFileToRead, XLSFileName, WorkSheetName)
         PeriodOK = False
      End If

      If PeriodOK Then
         'Stichtage auseinandernehmen
         PeriodStr = PeriodRanges(0).Value.ToLower.Trim
         ' The text was lowercased first, so the word is removed whatever its case; Replace
         ' removes every occurrence.
         PeriodStr = PeriodStr.Replace("lohnabrechnung", "")
         PeriodParts = PeriodStr.Split(New String() {"/"}, StringSplitOptions.None)
         If PeriodParts Is Nothing OrElse PeriodParts.Length <> 2 Then
            _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Abrechnungszeitraum konnte nicht ermittelt werden." & vbNewLine _
                                     & "Zeitraum nicht gefunden, oder unvollständig.", XLSFileToRead, XLSFileName, WorkSheetName)
            PeriodOK = False

         End If
      End If

      If PeriodOK Then
         Try
            'Zeilen- und Spalteninfo sowie der Monat- und das Jahr
            PeriodRow = PeriodRanges(0).Row
            PeriodColumn = PeriodRanges(0).Column
            ' Non-numeric parts such as a month name make Convert throw, which the Catch turns
            ' into a logged failure.
            PeriodMonth = Convert.ToInt32(PeriodParts(0))
            PeriodYear = Convert.ToInt32(PeriodParts(1))

         Catch ex As Exception
            _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Abrechnungszeitraum " & PeriodStr & " kann nicht in Monmat und Jahr zerlegt werden.", XLSFileToRead, XLSFileName, WorkSheetName)
            PeriodOK = False

         End Try

      End If

      'Monatsvalidierung
      If PeriodOK _
      AndAlso (PeriodMonth < 1 _
           Or PeriodMonth > 12) _
      Then
         ' Validation is chained through PeriodOK, so at most one reason is logged per sheet.
         _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Monat des Abrechnungszeitraums ist ungültig (" & PeriodMonth.ToString & ")", XLSFileToRead, XLSFileName, WorkSheetName)
         PeriodOK = False
      End If

      'Jahrvalidierung
      If PeriodOK _
      AndAlso (PeriodYear < 2013 _
               Or PeriodYear > 2030) _
      Then
         _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Jahr des Abrechnungszeitraums ist ungültig (" & PeriodYear.ToString & ")", XLSFileToRead, XLSFileName, WorkSheetName)
         PeriodOK = False
      End If

      ' Defaults are zero so a failed search never leaks a partial row, column or month to the
      ' caller.
      Dim FuncResult As New GetPeriodResult
      FuncResult.Success = False
      FuncResult.PeriodRow = 0
      FuncResult.PeriodColumn = 0
      FuncResult.PeriodYear = 0
      FuncResult.PeriodMonth = 0

      If PeriodOK Then
         FuncResult.Success = True
         FuncResult.PeriodRow = PeriodRow
         FuncResult.PeriodColumn = PeriodColumn
         FuncResult.PeriodYear = PeriodYear
         FuncResult.PeriodMonth = PeriodMonth
      End If

      Return FuncResult

   End Function

   ''' <summary>
   ''' Takes the first cell not above the period row and right of the period column, ordered by row
   ''' then column: on the period row this is the next filled cell to the right, otherwise the
   ''' leftmost such cell of the next lower row that has one. Only when no such cell exists does it
   ''' fall back to any cell starting with "Filiale". Example: "Filiale: 1203 Nord" loses "Filiale"
   ''' and ":", is trimmed to "1203 Nord" and cut at the first space to "1203".
   ''' </summary>
   Private Function GetCostCenter(ByVal Ranges As List(Of clsRange), ByVal PeriodRow As Integer, ByVal PeriodColumn As Integer, ByVal XLSFileToRead As String, ByVal XLSFileName As String, ByVal WorkSheetName As String) As GetCostCenterResult

      Dim CostCenterOK As Boolean = True

      Dim CostCenterRanges As List(Of clsRange) = Nothing
      Dim CostCenter As String = ""
      Dim CostCenterRow As Integer = 0
      Dim CostCenterColumn As Integer = 0

      'Die Kostenstelle muss nach und rechts vom Abrechnungstext stehen
      '-> sonst ist es keine Kostenstelle
      'Sortierung: zuerst Zeile, dann Spalte
      CostCenterRanges = (From CurrentRange As clsRange In Ranges _
                         Where CurrentRange.Row >= PeriodRow _
                           And CurrentRange.Column > PeriodColumn _
                         Order By CurrentRange.Row, CurrentRange.Column).ToList

      'wenn keine Kostenstelle gefunden worden ist, dann nach dem Wort "Filiale" suchen
      If CostCenterRanges Is Nothing OrElse CostCenterRanges.Count <= 0 Then
         ' The fallback search ignores case, but the removal of "Filiale" below is case-sensitive.
         CostCenterRanges = (From CurrentRange As clsRange In Ranges _
                             Where CurrentRange.Value.ToLower.StartsWith("filiale")).ToList
      End If

      If CostCenterRanges Is Nothing OrElse CostCenterRanges.Count <= 0 Then
         CostCenterOK = False
         _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Die Kostenstelle konnte nicht ermittelt werden.", XLSFileToRead, XLSFileName, WorkSheetName)
      End If

      If CostCenterOK Then
         CostCenter = CostCenterRanges(0).Value
         CostCenter = CostCenter.Replace("Filiale", "")
         CostCenter = CostCenter.Replace(":", "")
         CostCenter = CostCenter.Trim

         'Der Text kann auch die Kostenstellenbezeichnung enthalten nach dem Firstspace -> ababbrechen tun
         Dim cPos As Integer = CostCenter.IndexOf(" ")
         ' Only the text before the first space is kept; a value that starts with a space cannot
         ' occur here because it was trimmed.
         If cPos >= 0 Then
            'Es darf keine Kostenstellenbezeichnung mitgeliefert werden
            CostCenter = CostCenter.Substring(0, cPos)
         End If

         CostCenterRow = CostCenterRanges(0).Row
         CostCenterColumn = CostCenterRanges(0).Column

         If Len(CostCenter) = 0 Then
            CostCenterOK = False
            _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Die Kostenstelle ist ungültig. Sie enthält nur das Wort 'Studio'", XLSFileToRead, XLSFileName, WorkSheetName)
         End If

      End If

      ' FuncResult is a structure, so every field starts at its default before being assigned.
      Dim FuncResult As GetCostCenterResult

      If CostCenterOK = False Then
         FuncResult.Success = False
         FuncResult.CostCenter = ""
         FuncResult.CostCenterRow = 0
         FuncResult.CostCenterColumn = 0
      Else
         FuncResult.Success = True
         FuncResult.CostCenter = CostCenter
         FuncResult.CostCenterRow = CostCenterRow
         FuncResult.CostCenterColumn = CostCenterColumn
      End If

      Return FuncResult

   End Function

   ''' <summary>
   ''' Uses the topmost filled cell in the period's column below the period row as the employee
   ''' name. If that cell contains "datum" in any case it is taken as a date line and the step fails
   ''' instead of looking further down. Row and column of the name cell are returned because
   ''' GetPersonalNo searches from there.
   ''' </summary>
   Private Function GetPersonalName(ByVal Ranges As List(Of clsRange), ByVal PeriodRow As Integer, ByVal PeriodColumn As Integer, ByVal XLSFileToRead As String, ByVal XLSFileName As String, ByVal WorkSheetName As String) As GetPersonalNameResult

      Dim PersonalNameOK As Boolean = True
      Dim PersonalNameRanges As List(Of clsRange) = Nothing
      Dim PersonalName As String = ""
      Dim PersonalNameRow As Integer = 0
      Dim PersonalNameColumn As Integer = 0

      'Namen auslesen - oberste gültige Zeile nehmen
      'Dazu müssen in der gleichen Spalte und Zeile größer als der Periodentext zu finden sein.
      PersonalNameRanges = (From CurrentRange As clsRange In Ranges _
                            Where CurrentRange.Row > PeriodRow _
                              And CurrentRange.Column = PeriodColumn _
                            Order By CurrentRange.Row).ToList

      If PersonalNameRanges Is Nothing OrElse PersonalNameRanges.Count <= 0 Then
         PersonalNameOK = False
         _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Der Name des Mitarbeiters konnte nicht ermittelt werden.", XLSFileToRead, XLSFileName, WorkSheetName)
      End If

      'Prüfen auf "Abrechnung vom Datum" in der ersten Zeile nach dem Period
      If PersonalNameOK Then

         ' Only the first cell below the period is tested; a name further down is never
         ' considered.
         If PersonalNameRanges(0).Value.ToLower.Contains("datum") Then
            PersonalNameOK = False
            _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Der Name des Mitarbeiters konnte nicht ermittelt werden.", XLSFileToRead, XLSFileName, WorkSheetName)
         End If
      End If

      If PersonalNameOK Then
         PersonalName = PersonalNameRanges(0).Value.Trim
         PersonalNameRow = PersonalNameRanges(0).Row
         PersonalNameColumn = PersonalNameRanges(0).Column

         If Len(PersonalName) = 0 Then
            PersonalNameOK = False
            _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Der Name des Mitarbeiters ist ungültig.", XLSFileToRead, XLSFileName, WorkSheetName)
         End If

      End If

      Dim FuncResult As GetPersonalNameResult

      If PersonalNameOK = False Then
         FuncResult.Success = False
         FuncResult.PersonalName = ""
         FuncResult.PersonalNameRow = 0
         FuncResult.PersonalNameColumn = 0
      Else
         FuncResult.Success = True
         FuncResult.PersonalName = PersonalName
         FuncResult.PersonalNameRow = PersonalNameRow
         FuncResult.PersonalNameColumn = PersonalNameColumn
      End If

      Return FuncResult

   End Function

   ''' <summary>
   ''' Takes the nearest filled cell right of the name on the same row and strips the labels "Pers",
   ''' "Nr", "." and ":". Example: "Pers.Nr.: 123" becomes ".Nr.: 123", then "..: 123", ": 123", "
   ''' 123" and after trimming "123". The removals are case-sensitive and any text after the number
   ''' is kept.
   ''' </summary>
   Private Function GetPersonalNo(ByVal Ranges As List(Of clsRange), ByVal PersonalNameRow As Integer, ByVal PersonalNameColumn As Integer, ByVal XLSFileToRead As String, ByVal XLSFileName As String, ByVal WorkSheetName As String) As GetPersonalNoResult
      Dim PersonalNoOK As Boolean = True
      Dim PersonalNoRanges As List(Of clsRange) = Nothing
      Dim PersonalNo As String = ""
      Dim PersonalNoRow As Integer = 0
      Dim PersonalNoColumn As Integer = 0

      'Pers.Nr. auslesen - erste Spalte rechts vom Personennamen nehmen
      'Dazu müssen in derselben Zeile und in einer größeren Spalte als bei Personennamen zu finden sein.
      PersonalNoRanges = (From CurrentRange As clsRange In Ranges _
                          Where CurrentRange.Row = PersonalNameRow _
                            And CurrentRange.Column > PersonalNameColumn _
                          Order By CurrentRange.Column).ToList

      If Not (Not PersonalNoRanges Is Nothing And PersonalNoRanges.Count > 0) Then
         PersonalNoOK = False
         _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Die Personal-Nr. des Mitarbeiters konnte nicht ermittelt werden.", XLSFileToRead, XLSFileName, WorkSheetName)
      End If

      If PersonalNoOK Then
         PersonalNo = PersonalNoRanges(0).Value
         'richtige Eintragszeile und Spalte finden
         'bei Excel-Dateien, die bearbeitet und gespeichert wurden, kann es sein, dass leere Zellen davor stehen...
         PersonalNoRow = PersonalNoRanges(0).Row
         PersonalNoColumn = PersonalNoRanges(0).Column

         ' If the cell held only the label, nothing remains after stripping and the step fails
         ' below.
         PersonalNo = PersonalNo.Replace("Pers", "")
         PersonalNo = PersonalNo.Replace("Nr", "")
         PersonalNo = PersonalNo.Replace(".", "")
         PersonalNo = PersonalNo.Replace(":", "")
         PersonalNo = PersonalNo.Trim

         If PersonalNo.Trim.Length = 0 Then
            PersonalNoOK = False
            _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Die Personal-Nr. des Mitarbeiters ist ungültig.", XLSFileToRead, XLSFileName, WorkSheetName)
         End If

      End If

      Dim FuncResult As GetPersonalNoResult
      If PersonalNoOK = False Then
         FuncResult.Success = False
         FuncResult.PersonalNo = ""
         FuncResult.PersonalNoRow = 0
         FuncResult.PersonalNoColumn = 0
      Else
         FuncResult.Success = True
         FuncResult.PersonalNo = PersonalNo
         FuncResult.PersonalNoRow = PersonalNoRow
         FuncResult.PersonalNoColumn = PersonalNoColumn
      End If

      Return FuncResult

   End Function

   ''' <summary>
   ''' Locates the block with three searches on trimmed text in any case: the first cell starting
   ''' with "Abrechnung", in row-then-column order, fixes start row and column; below it in the same
   ''' column the first "Bezeichnung" cell is the header row and the first "Monatsergebnis" cell the
   ''' end row. Cells starting with "Lohnabrechnung" do not match because the test is on the start
   ''' of the text. Data rows run from the row after the header to the row before the end.
   ''' </summary>
   Private Function GetWagePositionsArea(ByVal Ranges As List(Of clsRange) _
                                         , ByVal XLSFileToRead As String _
                                         , ByVal XLSFileName As String _
                                         , ByVal WorkSheetName As String _
                                         ) As GetWagePositionsAreaResult

      Dim AreaOK As Boolean = True
      Dim AreaStartRow As Integer = 0
      Dim AreaTitleRow As Integer = 0
      Dim AreaEndRanges As List(Of clsRange) = Nothing
      Dim AreaDataStartRow As Integer = 0
      Dim AreaDataEndRow As Integer = 0
      Dim AreaEndRow As Integer = 0
      Dim AreaStartColumn As Integer = 0
      Dim AreaAmountColumn As Integer = 0
      Dim AreaHoursColumn As Integer = 0
      Dim AreaDaysColumn As Integer = 0
      Dim AreaEndColumn As Integer = 0    'größte Spalte der Spaltenüberschriften

      'Definitionsbereich der Abrechnungsdaten ermitteln

      'Zeilen ermitteln
      '1) Start, minimum Kriterium ist ein * Abrechnung-* Wort
      If AreaOK Then
         ' Ordering by row then column makes the topmost, then leftmost, match the start of the
         ' area.
         Dim AreaTitleRanges As List(Of clsRange) = (From CurrentRange As clsRange In Ranges _
                                                     Where CurrentRange.Value.ToLower.Trim.StartsWith("abrechnung") _
                                                     Order By CurrentRange.Row, CurrentRange.Column).ToList

         If AreaTitleRanges Is Nothing OrElse AreaTitleRanges.Count <= 0 Then
            AreaOK = False
            _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Der Beginn des Abrechnungsbereiches konnte nicht ermittelt werden ('Abrechnung fehlt')!.", XLSFileToRead, XLSFileName, WorkSheetName)

         Else
            AreaStartRow = AreaTitleRanges(0).Row
            AreaStartColumn = AreaTitleRanges(0).Column
         End If

      End If

      '2) Abrechnungsbereich Titelzeile: Wort "Bezeichnung" in der Startspalte unterhalb des Beginns
      If AreaOK Then
         ' The header must lie in the start column below the start row; the topmost match is used.
         Dim TitleRowRanges As List(Of clsRange) = (From CurrentRange As clsRange In Ranges _
                                                    Where CurrentRange.Row > AreaStartRow _
                                                      And CurrentRange.Column = AreaStartColumn _
                                                      And CurrentRange.Value.ToLower.Trim.StartsWith("bezeichnung") _
                                                    Order By CurrentRange.Row).ToList

         If TitleRowRanges Is Nothing OrElse TitleRowRanges.Count <= 0 Then
            AreaOK = False
            _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Der Beginn des Abrechnungsbereiches konnte nicht ermittelt werden ('Bezeichnung' fehlt).", XLSFileToRead, XLSFileName, WorkSheetName)

         Else
            AreaTitleRow = TitleRowRanges(0).Row
         End If
      End If

      '3) Endkriterium: in der Startspalte unterhalb des Beginns ein Eintrag, der mit
      '   "Monatsergebnis" beginnt
      If AreaOK Then
         ' The end row is searched independently of the header row, so it is not required to lie
         ' below it.
         AreaEndRanges = (From CurrentRange As clsRange In Ranges _
                         Where CurrentRange.Row > AreaStartRow _
                           And CurrentRange.Column = AreaStartColumn _
                           And CurrentRange.Value.ToLower.Trim.StartsWith("monatsergebnis") _
                         Order By CurrentRange.Row).ToList
         If AreaEndRanges Is Nothing OrElse AreaEndRanges.Count <= 0 Then
            AreaOK = False
            _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Das Ende des Abrechnungsbereiches konnte nicht ermittelt werden ('Monatsergebnis' fehlt).", XLSFileToRead, XLSFileName, WorkSheetName)

         Else
            AreaEndRow = AreaEndRanges(0).Row
            AreaDataEndRow = AreaEndRow - 1
         End If

      End If

      'Spaltenüberschriften in der Zeile der Bezeichnung suchen, Daten beginnen in der Zeile darunter
      If AreaOK Then
         ' If "Monatsergebnis" lies above or directly under the header, the data end row is
         ' smaller than the data start row and the item loop runs zero times.
         AreaDataStartRow = AreaTitleRow + 1

         Dim WageDefRanges As List(Of clsRange) = (From CurrentRange As clsRange In Ranges _
                                                   Where CurrentRange.Row = AreaTitleRow _
                                                     And CurrentRange.Column > AreaStartColumn _
                                                   Order By CurrentRange.Column).ToList

         If Not (Not WageDefRanges Is Nothing And WageDefRanges.Count > 0) Then
            AreaOK = False
            _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Die Spaltenüberschriften des Abrechnungsbereiches konnten nicht ermittelt werden ('€, Std., Tage' fehlt).", XLSFileToRead, XLSFileName, WorkSheetName)

         Else
            ' Each header right of the start column is lowercased, stripped of "." and ":",
            ' trimmed and compared exactly, so "Std.", "STD:" and "std" all mark the hours column.
            ' AreaEndColumn is the rightmost recognised header; e.g. "€" in column 3, "Std." in 4
            ' and "Tage" in 5 give 5, and unrecognised headers do not extend the area. A header
            ' occurring twice gives its role to the later column.
            For Each CurrentRange As clsRange In WageDefRanges
               Dim CheckText As String = CurrentRange.Value.ToLower
               CheckText = CheckText.Replace(".", "")
               CheckText = CheckText.Replace(":", "")
               CheckText = CheckText.Trim
               Dim IsWageDefCol = False
               Select Case CheckText
                  Case "€"
                     AreaAmountColumn = CurrentRange.Column
                     IsWageDefCol = True
                  Case "std"
                     AreaHoursColumn = CurrentRange.Column
                     IsWageDefCol = True
                  Case "tage"
                     AreaDaysColumn = CurrentRange.Column
                     IsWageDefCol = True
               End Select
               If IsWageDefCol _
               AndAlso AreaEndColumn < CurrentRange.Column Then
                  AreaEndColumn = CurrentRange.Column
               End If

            Next

            'Fehlermeldungen pro Spaltendefinitionskürzel ausgeben
            If AreaAmountColumn = 0 Then
               ' Amount and hours headers are required; each missing one logs its own entry, while
               ' a missing days header leaves the days column at zero.
               AreaOK = False
               _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Die Spaltenüberschriften des Abrechnungsbereiches für € konnte nicht ermittelt werden.", XLSFileToRead, XLSFileName, WorkSheetName)
            End If
            'AreaDaysColumn wird nicht geprüft.
            If AreaHoursColumn = 0 Then
               AreaOK = False
               _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Die Spaltenüberschriften des Abrechnungsbereiches für Std. konnte nicht ermittelt werden.", XLSFileToRead, XLSFileName, WorkSheetName)
            End If

         End If

      End If

      Dim Result As New GetWagePositionsAreaResult
      If AreaOK = False Then
         Result.Success = False
         Result.AreaStartRow = 0
         Result.AreaDataStartRow = 0
         Result.AreaEndRow = 0
         Result.AreaDataEndRow = 0
         Result.AreaStartColumn = 0
         Result.AreaEndColumn = 0
         Result.AreaAmountColumn = 0
         Result.AreaHoursColumn = 0
         Result.AreaDaysColumn = 0
      Else
         Result.Success = True
         Result.AreaStartRow = AreaStartRow
         Result.AreaDataStartRow = AreaDataStartRow
         Result.AreaEndRow = AreaEndRow
         Result.AreaDataEndRow = AreaDataEndRow
         Result.AreaStartColumn = AreaStartColumn
         Result.AreaEndColumn = AreaEndColumn
         Result.AreaAmountColumn = AreaAmountColumn
         Result.AreaHoursColumn = AreaHoursColumn
         Result.AreaDaysColumn = AreaDaysColumn
      End If

      Return Result

   End Function

   ''' <summary>
   ''' Reads each data row into at most one position item, then appends up to two "Bemerkung" items
   ''' built from text below the area. Any unparsable value stops the scan and fails the whole
   ''' sheet, returning no items. Rows with a name but all values zero are dropped silently, while a
   ''' non-zero value without a name fails the sheet.
   ''' </summary>
   Private Function GetWagePositionItems(ByVal Ranges As List(Of clsRange) _
                                         , ByVal WagePositionsArea As GetWagePositionsAreaResult _
                                         , ByVal XLSFileToRead As String _
                                         , ByVal XLSFileName As String _
                                         , ByVal WorkSheetName As String _
                                         ) As GetWagePositionItemsResult

      'Items (Lohnbuchungen) aus dem Abrechnungsbereich lesen und die Liste füllen
      Dim GetItemsOK As Boolean = True

      Dim WagePositionItems As New List(Of clsWagePositionItem)

      With WagePositionsArea

         Dim PositionDataAreaFinished As Boolean = False

         'Daten-Range
         For RowIndex As Integer = .AreaDataStartRow To .AreaDataEndRow
            ' Only cells from the start column rightward count, in column order, so the name is
            ' read before values and remarks; blank rows have no cells and are passed over.
            Dim CurrentRowRanges As List(Of clsRange) = (From CurrentRange As clsRange In Ranges _
                                                         Where CurrentRange.Row = RowIndex _
                                                           And CurrentRange.Column >= .AreaStartColumn _
                                                         Order By CurrentRange.Column).ToList

            'Schleife durch die aktuelle Row
            If Not (CurrentRowRanges Is Nothing OrElse CurrentRowRanges.Count <= 0) Then
               'Es gibt eine Rowrange. Diese Auswerten
               Dim PositionName As String
               Dim PositionAmount As Decimal = 0
               Dim PositionHours As Decimal = 0
               Dim PositionDays As Decimal = 0
               Dim PositionRemarks As String = ""

               'Die Startspalte enthält den Namen der Abrechnungsposition
               PositionName = ""
               For Each CurrentPosRange As clsRange In CurrentRowRanges
                  'ACHTUNG: Reihenfolge muss den Daten laut Vorlage entsprechen!!!!!
                  If CurrentPosRange.Column <= .AreaEndColumn Then
                     'Positionsdatenbereich
                     Select Case CurrentPosRange.Column
                        ' Select Case takes the first matching column, and cells in value columns
                        ' that carry no recognised header are ignored. Values are parsed with
                        ' Decimal.TryParse in the current culture, the same culture in which
                        ' GetRanges turned the cell contents into text.
                        Case .AreaStartColumn
                           PositionName = CurrentPosRange.Value.Trim
                        Case .AreaAmountColumn
                           If Decimal.TryParse(CurrentPosRange.Value, PositionAmount) = False Then
                              GetItemsOK = False
                              _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Ungültiger Betrag in Zeile " & RowIndex.ToString _
                                                       , XLSFileToRead, XLSFileName, WorkSheetName)
                           End If
                        Case .AreaHoursColumn
                           If Decimal.TryParse(CurrentPosRange.Value, PositionHours) = False Then
                              GetItemsOK = False
                              _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Ungültiger Stundenwert in Zeile " & RowIndex.ToString _
                                                       , XLSFileToRead, XLSFileName, WorkSheetName)
                           End If
                           If GetItemsOK Then
                              ' Days may also be written as text such as "2 Tage" in the cell
                              ' right of the hours, which GetDayValue reads; when the sheet also
                              ' has a days column, PositionDays keeps whichever assignment comes
                              ' later in column order.
                              PositionDays = GetDayValue(CurrentPosRange, CurrentRowRanges)
                           End If

                        Case .AreaDaysColumn
                           If Decimal.TryParse(CurrentPosRange.Value, PositionDays) = False Then
                              GetItemsOK = False
                              _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Ungültiger Tageswert in Zeile " & RowIndex.ToString _
                                                       , XLSFileToRead, XLSFileName, WorkSheetName)
                           End If

                     End Select

                  ElseIf CurrentPosRange.Column > .AreaEndColumn Then
                     'Bemerkung
                     PositionRemarks &= " " & CurrentPosRange.Value
                  End If

                  'Abbrechen?
                  If GetItemsOK = False Then
                     Exit For
                  End If
               Next

               'Daten werden nur gestellt, wenn in der Arbeitszeile ein Positionsname und ein Betrag bzw. Tage-Wert angegeben sind.
               If GetItemsOK Then
                  ' Example: a row with hours 8 and no name fails the sheet, a row "Gehalt" with
                  ' amount 0, hours 0 and days 0 is skipped, and "Gehalt" with amount 1500 becomes
                  ' an item.
                  If (PositionAmount <> 0 Or PositionHours <> 0 Or PositionDays <> 0) _
                  And PositionName.Length = 0 Then
                     GetItemsOK = False
                     _Session.Log.AddLogEntry(clsLog.LogTypeID.Failure, "Wertangaben ohne Bezeichnung der Abrechnungsposition in Zeile " & RowIndex.ToString _
                                              , XLSFileToRead, XLSFileName, WorkSheetName)
                  End If

                  If GetItemsOK Then
                     If (PositionAmount <> 0 Or PositionHours <> 0 Or PositionDays <> 0) _
                     And PositionName.Length > 0 Then
                        WagePositionItems.Add(New clsWagePositionItem(PositionName, PositionAmount, PositionHours, PositionDays, PositionRemarks))
                     End If

                  End If

               End If

            End If

            'Abbrechen, wenn aktuell die Zeile zu lesen nicht ok ist
            If GetItemsOK = False Then
               Exit For
            End If
         Next

         'Gibt es einen Bemerkungsbereich unterhalb des Definitionsbereiches?
         If GetItemsOK Then
            ' Every cell below the "Monatsergebnis" row from the start column rightward, in
            ' row-then-column order, is joined with line breaks into one remark item; this
            ' includes any sum row that the search below looks at.
            Dim RemarksLines As List(Of clsRange) = (From CurrentRange As clsRange In Ranges _
                                                     Where CurrentRange.Row > .AreaEndRow _
                                                       And CurrentRange.Column >= .AreaStartColumn _
                                                     Order By CurrentRange.Row, CurrentRange.Column).ToList
            If Not (RemarksLines Is Nothing OrElse RemarksLines.Count <= 0) Then
               Dim RemarksText As String = ""
               For Each Line As clsRange In RemarksLines
                  If RemarksText.Length > 0 Then
                     RemarksText &= vbNewLine
                  End If
                  RemarksText &= Line.Value
               Next

               'Bemerkung als Positionsitem hinzufügen. Dieser Positionsname wird in keiner Mappingtabelle zu finden sein und liefert immer ein Mapping für die Lohnart 0
               WagePositionItems.Add(New clsWagePositionItem("Bemerkung", 0, 0, 0, RemarksText))
            End If
         End If

      End With

      'Wenn die Monatssumme existiert, dann eine Bemerkung dazu hineinschreiben
      If GetItemsOK Then
         ' The anonymous type's properties are writable, so it serves as search state: DataOK
         ' gates the steps and FirstRow becomes the row after the sum value.
         Dim MonthSumRangesResult As New With {.DataOK = True, .FirstColumn = 0, .FirstRow = 0}

         With MonthSumRangesResult

            '1) Monatssummen
            ' ab der breich unterhalb des Abrechnungsbereiches
            ' in der ersten Spalte rechts enthalten sein
            Dim SumDataRow As List(Of clsRange) = (From CurrentRange As clsRange In Ranges _
                                                   Where CurrentRange.Row > WagePositionsArea.AreaEndRow _
                                                     And CurrentRange.Column = WagePositionsArea.AreaStartColumn _
                                                   Order By CurrentRange.Row, CurrentRange.Column).ToList

            ' Exactly one cell must lie below the end row in the start column; none or several
            ' cells skip the sum remark without failing.
            If SumDataRow Is Nothing OrElse SumDataRow.Count <> 1 Then
               .DataOK = False
            End If

            'Prüfen, ob die Suchrow eine Zahl enthält. Das Feld rechts darunter zeigt dann auf die Bemerkungsrow
            If .DataOK Then
               ' The cells right of that single cell on its row are ordered by column, so the last
               ' entry is the rightmost.
               Dim SumDataCol As List(Of clsRange) = (From CurrentRange As clsRange In Ranges _
                                                      Where CurrentRange.Row = SumDataRow(0).Row _
                                                        And CurrentRange.Column > SumDataRow(0).Column _
                                                      Order By CurrentRange.Column, CurrentRange.Row).ToList

               If SumDataCol Is Nothing OrElse SumDataCol.Count <= 0 Then
                  .DataOK = False
               End If

               'Enthält das Teilrange einen Numerischen Wert?
               If .DataOK Then
                  Dim Value As New Decimal
                  ' The rightmost cell must parse as a number; e.g. a sum on row 40 gives FirstRow
                  ' 41, and the strict greater-than in the search below takes remark cells from
                  ' row 42 onward, left of the start column only.
                  If Decimal.TryParse(SumDataCol(SumDataCol.Count - 1).Value, Value) = True Then
                     .FirstRow = SumDataCol(SumDataCol.Count - 1).Row + 1
                  Else
                     .DataOK = False
                  End If
               End If

            End If
         End With

         '2) Bemerkung. Muss ganz links unterhalb der Monatssumme liegen
         If GetItemsOK AndAlso MonthSumRangesResult.DataOK Then
            ' Unlike the first remark search, this one looks only at columns left of the area's
            ' start column.
            Dim RemarksLines As List(Of clsRange) = (From CurrentRange As clsRange In Ranges _
                                                     Where CurrentRange.Row > MonthSumRangesResult.FirstRow _
                                                       And CurrentRange.Column < WagePositionsArea.AreaStartColumn _
                                                     Order By CurrentRange.Row, CurrentRange.Column).ToList
            If Not (RemarksLines Is Nothing OrElse RemarksLines.Count <= 0) Then
               Dim RemarksText As String = ""
               For Each Line As clsRange In RemarksLines
                  If RemarksText.Length > 0 Then
                     RemarksText &= vbNewLine
                  End If
                  RemarksText &= Line.Value
               Next

               'Bemerkung als Positionsitem hinzufügen. Dieser Positionsname wird in keiner Mappingtabelle zu finden sein und liefert immer ein Mapping für die Lohnart 0
               WagePositionItems.Add(New clsWagePositionItem("Bemerkung", 0, 0, 0, RemarksText))
            End If
         End If
      End If

      Dim result As New GetWagePositionItemsResult

      ' On failure the list is withheld entirely, so items read before the failing row are
      ' discarded.
      If GetItemsOK = False Then
         result.Success = False
         result.WagePositionItems = Nothing
      Else
         result.Success = True
         result.WagePositionItems = WagePositionItems
      End If

      Return result

   End Function

   ''' <summary>
   ''' Looks at the nearest filled cell right of the hours cell in the same row. The text,
   ''' lowercased and without spaces, must contain "tag"; its leading digits and commas are parsed
   ''' as the day count. Example: "1,5 Tage" becomes "1,5tage", the prefix "1,5" is kept and gives
   ''' 1.5 under a culture with a decimal comma. Text not starting with a digit or comma, such as
   ''' "Tage 2", yields 0, as does a prefix that does not parse.
   ''' </summary>
   Private Function GetDayValue(ByVal HoursPosValue As clsRange, ByVal PositionValues As List(Of clsRange)) As Decimal

      'Den ersten Wert rechts der Stundenspalte prüfen, ob es ein Tageswert ist
      '(Text mit "tag", der mit den Ziffern des Tageswertes beginnt)

      Dim GetDayResult As Decimal = 0

      ' PositionValues is already ordered by column, and filtering keeps that order, so the first
      ' match is the nearest cell.
      Dim RightOfHoursRanges As List(Of clsRange) = (From CurrentPosValue As clsRange In PositionValues _
                                                     Where CurrentPosValue.Column >= HoursPosValue.Column + 1 _
                                                       And CurrentPosValue.Row = HoursPosValue.Row _
                                                     ).ToList
      If Not (RightOfHoursRanges Is Nothing OrElse RightOfHoursRanges.Count <= 0) Then

         'Range auf Tageswert prüfen
         Dim ToCheckRange As clsRange = RightOfHoursRanges(0)

         Dim ToCheckOk As Boolean = True
         Dim ToCheckValue As String = ""

         ' GetRanges never creates empty values, so this test matters only for lists built
         ' elsewhere.
         If ToCheckRange.Value Is Nothing OrElse ToCheckRange.Value.Trim.Length <= 0 Then
            'Enthält keinen Wert, also ignorieren
            ToCheckOk = False
         End If

         If ToCheckOk Then
            'Prüfen, ob es ein Tageswert ist
            ToCheckValue = ToCheckRange.Value.ToLower.Replace(" ", "")
            If ToCheckValue.Length = 0 Then
               ToCheckOk = False
            End If
         End If

         If ToCheckOk Then
            If ToCheckValue.Contains("tag") = False Then
               'Range enthält keinen Tageswert, also ist die Range ungültig. Zurückgeben
               ToCheckOk = False
            End If
         End If

         If ToCheckOk Then
            'Führende Ziffern und Kommas des Textes übernehmen
            Dim XLSDayValueOnlyNumber As String = ""
            ' Collection stops at the first character that is neither digit nor comma, so "2tage3"
            ' yields "2".
            For i As Integer = 0 To ToCheckValue.Length - 1
               Dim XLSDayChar As String = ToCheckValue.Substring(i, 1)
               Select Case XLSDayChar
                  Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", ","
                     XLSDayValueOnlyNumber &= XLSDayChar
                  Case Else
                     Exit For
               End Select
            Next

            'den abgetrennten Tageswerttext konvertieren
            If XLSDayValueOnlyNumber.Length > 0 Then
               'prüfen, ob es Ziffern fr werte gibt, da es sonst immer 0 ergibt.
               If Decimal.TryParse(XLSDayValueOnlyNumber, GetDayResult) = False Then
                  GetDayResult = 0
               End If
            End If

         End If

      End If

      Return GetDayResult

   End Function

#Region "clsRange"

   ''' <summary>
   ''' Immutable snapshot of one non-empty cell: row and column as in the 1-based value array, which
   ''' match the sheet because the array starts at A1, and the trimmed text.
   ''' </summary>
   Private Class clsRange

      Private _Row As Integer = 0
      Private _Column As Integer = 0
      Private _Value As String = ""

      Friend Sub New(ByVal Row As Integer, ByVal Column As Integer, ByVal Value As String)
         MyBase.New()

         _Row = Row
         _Column = Column
         _Value = Value

      End Sub

      Friend ReadOnly Property Row As Integer
         Get
            Return _Row

         End Get
      End Property

      Friend ReadOnly Property Column As Integer
         Get
            Return _Column

         End Get
      End Property

      Friend ReadOnly Property Value As String
         Get
            Return _Value

         End Get
      End Property

   End Class

#End Region

#Region "clsWagePositionItem"

   ''' <summary>
   ''' Abrechnungsposition einer Zeile des Abrechnungsbereiches
   ''' mit Bezeichnung, Betrag, Stunden, Tagen und Bemerkung
   ''' </summary>
   Private Class clsWagePositionItem

      Private _PositionName As String = ""
      Private _Amount As Decimal = 0
      Private _Hours As Decimal = 0
      Private _Days As Decimal = 0
      Private _Remarks As String = ""

      ''' <summary>
      ''' Values are stored as given; remark items are created with zero amount, hours and days and
      ''' carry only their text.
      ''' </summary>
      Friend Sub New(ByVal PositionName As String, ByVal Amount As Decimal, ByVal Hours As Decimal, ByVal Days As Decimal, ByVal Remarks As String)
         MyBase.New()

         _PositionName = PositionName
         _Amount = Amount
         _Hours = Hours
         _Days = Days
         _Remarks = Remarks

      End Sub

      Friend ReadOnly Property PositionName As String
         Get
            Return _PositionName

         End Get
      End Property

      Friend ReadOnly Property Amount As Decimal
         Get
            Return _Amount

         End Get
      End Property

      Friend ReadOnly Property Hours As Decimal
         Get
            Return _Hours

         End Get
      End Property

      Friend ReadOnly Property Days As Decimal
         Get
            Return _Days

         End Get
      End Property

      Friend ReadOnly Property Remarks As String
         Get
            Return _Remarks

         End Get
      End Property

   End Class

#End Region

   ''' <summary>
   ''' Walks the array row by row and, within a row, column by column, keeping only cells whose text
   ''' is non-empty after trimming. This row-major order is why a first match in an unordered query,
   ''' such as the period search, is the topmost then leftmost cell. Values become text through
   ''' ToString, so numbers appear in the current culture's format.
   ''' </summary>
   Private Function GetRanges(ByVal DataArray As Object(,)) As List(Of clsRange)
      Dim XLSRanges As New List(Of clsRange)
      If Not DataArray Is Nothing Then
         'Ranges erzeugen
         Dim MaxRows As Integer = DataArray.GetUpperBound(0)
         Dim MaxCols As Integer = DataArray.GetUpperBound(1)
         ' Loops start at 1 because the array returned by Excel is 1-based; a Nothing array leaves
         ' the list empty, which CreateWageBookings treats as failure.
         For CurrentRow As Integer = 1 To MaxRows
            For CurrentCol As Integer = 1 To MaxCols
               Dim CellObject As Object = DataArray(CurrentRow, CurrentCol)
               If Not CellObject Is Nothing Then
                  Dim CellValue As String = CellObject.ToString.Trim
                  If CellValue.Length > 0 Then
                     XLSRanges.Add(New clsRange(CurrentRow, CurrentCol, CellValue))
                  End If
               End If
            Next
         Next
      End If

      Return XLSRanges

   End Function

   ''' <summary>
   ''' Prefers the session's last used import path when it is non-empty and still exists; otherwise
   ''' returns the import path from the mandate settings without checking that it exists.
   ''' </summary>
   Friend Function GetCurrentImportPath() As String
      If _Session.LastUsedImportPath.Length > 0 Then
         If IO.Directory.Exists(_Session.LastUsedImportPath) Then
            Return _Session.LastUsedImportPath
         End If
      End If

      Return _Session.MandateSettings.MandateSettingsRow.ImportPath

   End Function

   ''' <summary>
   ''' Never returns Nothing; a folder without matches gives an empty list, while a missing folder
   ''' makes Directory.GetFiles throw, which propagates out of Read before any session event.
   ''' </summary>
   Private Function GetXLSFiles(ByVal ImportPath As String) As List(Of String)
      Dim XLSFiles As New List(Of String)
      ' Only the folder itself is searched, not subfolders; the extension is upper-cased before
      ' the prefix test, so .xls, .xlsx, .xlsm and .xlsb all qualify in any case.
      Dim RawFiles() As String = IO.Directory.GetFiles(ImportPath).Where(Function(F) IO.Path.GetExtension(F).ToUpper.StartsWith(".XLS")).ToArray
      If Not (RawFiles Is Nothing OrElse RawFiles.Count <= 0) Then
         XLSFiles.AddRange(RawFiles)
      End If
      Return XLSFiles
   End Function

End Class
