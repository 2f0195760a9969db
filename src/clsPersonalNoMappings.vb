' Keeps a session's table that maps personnel numbers from another program to Addison personnel
' numbers, and checks that table's contents. GetAddisonPersonalNo looks up the mapping that
' applies to a pay period. If none applies, it appends an unfilled placeholder row and logs a
' failure. The Validate overloads work on a grid cell, a grid row and the whole table, and all of
' them reach the private per-field check, which turns a column name and text into a message ID,
' where -1 means valid. Failures are stored as column and row error texts on the table rows, and
' SetHoldInView then flags every row that still carries a row error.
Imports ixnoviaSplashScreen
Imports ixnoviaUniversal
Imports ixnoviaUniversal.Validators

Friend Class clsPersonalNoMappings
#Region " Member "
    ''' <summary>
    ''' Supplies the data set, the log and, through its parent, the messenger; it must not be
    ''' Nothing, because the constructor dereferences it at once.
    ''' </summary>
    Private _Session As clsSession = Nothing
    ''' <summary>
    ''' Turns message IDs into texts for error marks, or shows them directly when a Validate call is
    ''' asked to show messages.
    ''' </summary>
    Private _Messenger As Messenger

    ''' <summary>
    ''' Each validator is set up once in the constructor and reused by the per-field Validate; its
    ''' GeneralMessage becomes the message ID reported when its check fails.
    ''' </summary>
    Private _PersonalNoAddisonValidator As IntegerValidator = Nothing
    Private _ValidFromMonthValidator As IntegerValidator = Nothing
    Private _ValidFromYearValidator As IntegerValidator = Nothing
#End Region
#Region " CTor "
   ''' <summary>
   ''' The column defaults give rows created without explicit values an empty origin and name,
   ''' Addison number 0, both flags False and valid-from 0/0, which is the undated state used by the
   ''' lookup and the placeholder rows.
   ''' </summary>
   Friend Sub New(ByVal Session As clsSession)
      Me._Session = Session
      Me._Messenger = _Session.Parent.Messenger
      With _Session.DataSet.tabPersonalNoMappings
         .PersonalNoOriginColumn.DefaultValue = ""
         .PersonalNoAddisonColumn.DefaultValue = 0
         .CoworkerNameColumn.DefaultValue = ""

         .TemporaryCoworkerColumn.DefaultValue = False
         .IgnoreColumn.DefaultValue = False

         .ValidFromMonthColumn.DefaultValue = 0
         .ValidFromYearColumn.DefaultValue = 0

         .HoldInViewColumn.DefaultValue = False
      End With

      'Initialisiere die Validierer
      _PersonalNoAddisonValidator = New IntegerValidator("PersonalNoAddison")
      With _PersonalNoAddisonValidator
         .BasicType = GetType(Integer)
         .GeneralMessage = 789
         .EmptyAllowed = False
         .ZeroAllowed = False
         .LowerBound = 0
         .UpperBound = 99999999
      End With

      ' Month and year may be 0 so that undated mappings pass the field check; the row-level
      ' checks then require the two to be zero or nonzero together.
      _ValidFromMonthValidator = New IntegerValidator("ValidFromMonth")
      With _ValidFromMonthValidator
         .BasicType = GetType(Integer)
         .GeneralMessage = 808
         .EmptyAllowed = False
         .ZeroAllowed = True
         .LowerBound = 0
         .UpperBound = 12
      End With

      _ValidFromYearValidator = New IntegerValidator("ValidFromYear")
      With _ValidFromYearValidator
         .BasicType = GetType(Integer)
         .GeneralMessage = 809
         .EmptyAllowed = False
         .ZeroAllowed = True
         .LowerBound = 2013
         .UpperBound = 2030
      End With
  End Sub
#End Region
#Region " Property "
    Friend ReadOnly Property Parent As clsSession
        Get
            Return _Session
        End Get
    End Property

   ''' <summary>
   ''' Builds a new view on every access, holding only current rows, so deleted rows drop out. It is
   ''' sorted by year, month and origin, which puts undated 0/0 rows first.
   ''' </summary>
   Friend ReadOnly Property PersonalNoMappingsView As DataView
      Get
         Return New DataView(_Session.DataSet.tabPersonalNoMappings, "", "ValidFromYear, ValidFromMonth, PersonalNoOrigin", DataViewRowState.CurrentRows)
      End Get
   End Property
#End Region
#Region " Methods "

   ''' <summary>
   ''' Success is True only when an existing mapping with a nonzero Addison number was found; Added
   ''' is True only when a placeholder row was appended by this call.
   ''' </summary>
   Friend Structure GetAddisonPersonalNoResult
      ''' <summary>
      ''' Flag, ob erfolgreich AddisonPersonalNr ermittelt worden ist.
      ''' </summary>
      Friend Success As Boolean
      Friend Added As Boolean
      Friend PersonalNoAddison As Integer
      Friend Ignore As Boolean
      Friend IsTemporaryCoworker As Boolean
   End Structure

   ''' <summary>
   ''' Überleitung der Personal.-Nr. von einem anderen Programm auf die in der Addison-Personal-Nr. verwendete Personal-Nr.
    ''' </summary>
    ''' <param name="PersonalNoOrigin">Personal -Nr." aus anderem Programm</param>
    ''' <returns>Personal-Nr. der Personal-Nrn.-Überleitung</returns>
   Friend Function GetAddisonPersonalNo(ByVal PeriodMonth As Integer, ByVal PeriodYear As Integer, _
                                        ByVal PersonalNoOrigin As String, ByVal CoworkerName As String, _
                                        ByVal XLSFileToRead As String, ByVal XLSFileName As String, ByVal WorkSheetName As String) As GetAddisonPersonalNoResult
      ' Both inputs are trimmed before the emptiness checks, so text made only of whitespace is
      ' rejected as empty; a Nothing argument fails on Trim before reaching them.
      PersonalNoOrigin = PersonalNoOrigin.Trim
      CoworkerName = CoworkerName.Trim
      If PersonalNoOrigin.Length = 0 Then Throw New ApplicationException("PersonalNoOriginal darf nicht leer sein!")
      If CoworkerName.Length = 0 Then Throw New ApplicationException("CoworkerName darf nicht leer sein!")

      ' Keeps mappings for the trimmed origin number that already apply in the period: same year
      ' with ValidFromMonth up to PeriodMonth, or any earlier year. For period 3/2020, rows dated
      ' 5/2019 and 2/2020 match and 4/2020 does not. A 0/0 row matches every positive PeriodYear
      ' and sorts first, so it is used only when no dated mapping applies.
      Dim Mapping = (From CurrentPersonalNoMapping In _Session.DataSet.tabPersonalNoMappings
                    Where CurrentPersonalNoMapping.PersonalNoOrigin.Trim = PersonalNoOrigin _
                    And (CurrentPersonalNoMapping.ValidFromYear = PeriodYear And CurrentPersonalNoMapping.ValidFromMonth <= PeriodMonth _
                    Or CurrentPersonalNoMapping.ValidFromYear < PeriodYear) _
                    Order By CurrentPersonalNoMapping.ValidFromYear, CurrentPersonalNoMapping.ValidFromMonth).ToList

        ' Result is a structure, so any field not assigned below keeps False or 0.
        Dim Result As GetAddisonPersonalNoResult
        Dim PersonalNoFound As Boolean = False
        If Not Mapping Is Nothing AndAlso Mapping.Count > 0 Then
            Dim PersonalNoMapping As dtsSession.tabPersonalNoMappingsRow = Mapping(0)
            ' The newest applicable mapping (the last after sorting) is used.
            If Mapping.Count > 1 Then PersonalNoMapping = Mapping(Mapping.Count - 1)
            Result.Success = True
            Result.Added = False
            Result.PersonalNoAddison = PersonalNoMapping.PersonalNoAddison
            Result.Ignore = PersonalNoMapping.Ignore
            Result.IsTemporaryCoworker = PersonalNoMapping.TemporaryCoworker
            ' A found mapping whose Addison number is still 0 has not been completed, for example
            ' a placeholder added by an earlier call. The result then has Success False and Added
            ' False, which lets the caller tell it apart from a mapping appended just now.
            If PersonalNoMapping.PersonalNoAddison = 0 Then Result.Success = False
            'Name aktualisieren
            If PersonalNoMapping.CoworkerName <> CoworkerName Then
               _Session.Log.AddLogEntry( _
                  clsLog.LogTypeID.Warning, _
                  "Der Name des Mitarbeiters mit der Personal-Nr." & PersonalNoOrigin & " wurde von " & PersonalNoMapping.CoworkerName & " in " & CoworkerName & " geändert." & ControlChars.CrLf & _
                  "Bitte prüfen Sie die Personal-Nr. Evtl. wird die Personal-Nr. mehrfach verwendet!", _
                  XLSFileToRead, XLSFileName, WorkSheetName _
               )
               ' The stored name takes the new value, and AcceptChanges commits it, so the row
               ' stays Unchanged and the rename is not held as a pending edit.
               PersonalNoMapping.CoworkerName = CoworkerName
               PersonalNoMapping.AcceptChanges()
            End If
            PersonalNoFound = True
        End If
        ' Reached only when no mapping applies to the period, including when no row exists for
        ' this origin number at all.
        If Not PersonalNoFound Then
            Dim ValidFromMonth As Integer = 0
            Dim ValidFromYear As Integer = 0
            If Not Mapping Is Nothing AndAlso Mapping.Count > 0 Then
                ValidFromMonth = PeriodMonth
                ValidFromYear = PeriodYear
            End If
            ' The placeholder holds the trimmed origin number and name, Addison number 0 and both
            ' flags False. With the period values set above it is undated, so once the Addison
            ' number is filled in it applies to every later period.
            Dim PersonalNoMapping = _Session.DataSet.tabPersonalNoMappings.AddtabPersonalNoMappingsRow( _
                PersonalNoOrigin, 0, CoworkerName, _
                False, False, ValidFromMonth, ValidFromYear, False)
            ' Committing the new row leaves it Unchanged rather than Added.
            PersonalNoMapping.AcceptChanges()
            Result.Success = False
            Result.Added = True
            Result.PersonalNoAddison = 0
            Result.Ignore = False
            Result.IsTemporaryCoworker = False
            ' Later calls for the same origin number find this placeholder and return Success
            ' False until a user enters the Addison number.
            _Session.Log.AddLogEntry( _
                clsLog.LogTypeID.Failure, _
                "Für den Mitarbeiter " & CoworkerName & ", Personal-Nr.: " & PersonalNoOrigin & " ist keine Personal-Nrn.-Überleitung vorhanden." & ControlChars.CrLf & _
                "Die Überleitung wurde angelegt, muss aber um die Addison-Personal-Nr. ergänzt werden.", _
                XLSFileToRead, XLSFileName, WorkSheetName _
            )
        End If
        Return Result
    End Function

   ''' <summary>
   ''' Old flags are cleared first, so afterwards only rows that currently carry a row error are
   ''' flagged. The row errors come from the cell and row Validate overloads. The AcceptChanges
   ''' calls commit every pending change of the table, including user edits, and remove rows marked
   ''' as deleted.
   ''' </summary>
   Friend Sub SetHoldInView()
      Me.ResetHoldInView()
      _Session.DataSet.tabPersonalNoMappings.AcceptChanges()
      Dim InvalidRows = (From drCurrent In _Session.DataSet.tabPersonalNoMappings _
      Where drCurrent.RowError <> "").ToList
      If Not InvalidRows Is Nothing AndAlso InvalidRows.Count > 0 Then
         For Each MappingRow As dtsSession.tabPersonalNoMappingsRow In InvalidRows
            MappingRow.HoldInView = True
            MappingRow.AcceptChanges()
         Next
      End If
   End Sub

   ''' <summary>
   ''' Each cleared flag is committed at once, so changing HoldInView never leaves a row in the
   ''' Modified state.
   ''' </summary>
   Friend Sub ResetHoldInView()
      _Session.DataSet.tabPersonalNoMappings.AcceptChanges()
      Dim HoldInViewRows = (From drCurrent In _Session.DataSet.tabPersonalNoMappings _
      Where drCurrent.HoldInView).ToList
      If Not HoldInViewRows Is Nothing AndAlso HoldInViewRows.Count > 0 Then
         For Each MappingRow As dtsSession.tabPersonalNoMappingsRow In HoldInViewRows
            MappingRow.HoldInView = False
            MappingRow.AcceptChanges()
         Next
      End If
    End Sub

    ''' <summary>
    ''' Einzelnes Steuerelement validieren
    ''' </summary>
   Friend Function Validate(ByVal Control As Object, ByVal ShowMsg As Boolean) As clsConverterBase.ValidateResult
      ' Starts as valid (-1). Only a cell that is validated and fails replaces this result.
      Dim Result As New clsConverterBase.ValidateResult
      Result.MessageID = -1
      Result.MsgParams = New String() {}
      Result.LogicObject = Me
      Result.InvalidFieldName = ""

        Dim CtrlTypeFound As Boolean = False
        Dim CtrlValue As String = ""
        Dim ValidateControl As Boolean = True
        Dim CurrentCell As DataGridViewCell = Nothing
        Dim FieldName As String = ""
      Dim CurrentPersonalNoMapping As dtsSession.tabPersonalNoMappingsRow = Nothing

        ' Only DataGridViewCell is supported as a control; any other non-Nothing object ends in
        ' the ArgumentException below.
        If Control Is Nothing Then Throw New ArgumentException("Control wurde nicht angegeben!")

        'Welcher Steuerelementtyp? Wert ermitteln
        '//////////////////////////////////////////////////////////////////
        If Not CtrlTypeFound AndAlso TypeOf Control Is DataGridViewCell Then
            CurrentCell = CType(Control, DataGridViewCell)
         CtrlTypeFound = True
         ' The grid's empty new-row line is not checked, and a valid result is returned for it.
         If CurrentCell.OwningRow.IsNewRow Then
            ValidateControl = False
         Else
            ' EditedFormattedValue gives the text currently being typed, so a check made during
            ' editing sees the user's input before it is committed.
            CtrlValue = CurrentCell.EditedFormattedValue.ToString
         End If
        End If
        If Not CtrlTypeFound Then Throw New ArgumentException("Control wird nicht unterstützt!")
      '//////////////////////////////////////////////////////////////////

        'Tabellenzeile ermitteln
        '//////////////////////////////////////////////////////////////////
        If ValidateControl Then
            Dim CurrentRow As DataGridViewRow = CType(Control, DataGridViewCell).OwningRow
            If CurrentRow Is Nothing OrElse CurrentRow.DataBoundItem Is Nothing Then
                ValidateControl = False
            End If
            If ValidateControl Then
                ' The grid row may be bound through a DataRowView or directly to a DataRow; both
                ' paths lead to the same typed table row.
                If TypeOf CurrentRow.DataBoundItem Is DataRowView Then _
                    CurrentPersonalNoMapping = CType(CType(CurrentRow.DataBoundItem, DataRowView).Row, dtsSession.tabPersonalNoMappingsRow)
                If TypeOf CurrentRow.DataBoundItem Is DataRow Then _
                    CurrentPersonalNoMapping = CType(CurrentRow.DataBoundItem, dtsSession.tabPersonalNoMappingsRow)
                ' A deleted row is not checked, and the valid default result is returned.
                If CurrentPersonalNoMapping.RowState = DataRowState.Deleted Then ValidateControl = False
            End If
        End If
        '//////////////////////////////////////////////////////////////////

        'Control validieren
        '//////////////////////////////////////////////////////////////////
        If ValidateControl Then
            ' The cell's bound property name must be one of the names known to the per-field
            ' check, otherwise that check throws ArgumentException.
            FieldName = clsUniversal.GetControlDataProperty(Control)
            If FieldName = "" Then Throw New ArgumentException("Feldname für Steuerelement konnte nicht ermittelt werden!")
            ' The result is replaced by the per-field result, so InvalidFieldName names this field
            ' even when it is valid.
            Result = Validate(FieldName, CtrlValue)
            'Visualisiere Ergebnis
            If Not CurrentCell Is Nothing _
                Then
                ' Old errors on this column and the row error are cleared first, so correcting a
                ' value removes its mark; other columns keep their own errors.
                CurrentPersonalNoMapping.SetColumnError(FieldName, "")
                CurrentPersonalNoMapping.RowError = ""
                If Result.MessageID >= 0 Then
                    ' With ShowMsg True the message is only shown and no error text is stored on
                    ' the row.
                    If ShowMsg Then _Messenger.Message(Result.MessageID).Show(Result.MsgParams)
               If Not ShowMsg Then
                  ' With ShowMsg False the failure is kept as a column error plus the general row
                  ' error 790, which SetHoldInView later picks up.
                  CurrentPersonalNoMapping.SetColumnError(FieldName, _Messenger.Message(Result.MessageID).Text(Result.MsgParams))
                  CurrentPersonalNoMapping.RowError = _Messenger.Message(790).Text()
                End If
            End If
                ' The edited text is written back to the cell and the cell is redrawn, whether or
                ' not it passed the check.
                CurrentCell.Value = CtrlValue
                CurrentCell.DataGridView.UpdateCellValue(CurrentCell.ColumnIndex, CurrentCell.RowIndex)
            End If
        End If
      '//////////////////////////////////////////////////////////////////

        Return Result
    End Function

    ''' <summary>
    ''' ganze Zeile validieren
    ''' </summary>
    ''' <param name="dgr">zu validierende Zeile</param>
    Friend Function Validate(ByVal dgr As DataGridViewRow, ByVal ShowMsg As Boolean) As clsConverterBase.ValidateResult
      ' Checks the cells first, then month/year pairing, then uniqueness, and reports only the
      ' first failure found. An IndexOutOfRangeException inside the Try returns the result built
      ' up to that point; any other exception is rethrown.
      Dim Result As New clsConverterBase.ValidateResult
      Result.MessageID = -1
      Result.MsgParams = New String() {}
      Result.InvalidFieldName = ""
      Result.LogicObject = Me

      Try

         Dim CurrentPeriodMonth As Integer = 0
         Dim CurrentPeriodYear As Integer = 0

         ' Every cell is checked with ShowMsg False, so failures are stored on the row and a
         ' message is shown at most once, at the end. The loop stops at the first failing cell.
         For Each CurrentCell As DataGridViewCell In dgr.Cells
            Dim CellValidateResult = Me.Validate(CurrentCell, False)
            If CellValidateResult.MessageID <> -1 Then
               Result = CellValidateResult
               Exit For
            End If
         Next

         'Prüfen, ob die Überleitung schon existiert
         '/////////////////////////////////////////////////////////////////
         CurrentPeriodMonth = 0
         CurrentPeriodYear = 0
         If Result.MessageID = -1 Then
            ' Month and year come from the committed cell values, while the origin below uses the
            ' text being edited.
            CurrentPeriodMonth = Convert.ToInt32(dgr.Cells("ValidFromMonth").Value)
            CurrentPeriodYear = Convert.ToInt32(dgr.Cells("ValidFromYear").Value)
            ' VB gives And a higher precedence than Or, so this reads as one zero and one nonzero.
            ' Month 3 with year 0 gives 810, while 0/0 and 3/2020 both pass.
            If CurrentPeriodMonth <> 0 And CurrentPeriodYear = 0 _
               Or CurrentPeriodMonth = 0 And CurrentPeriodYear <> 0 Then
               Result.MessageID = 810
               Result.InvalidFieldName = "ValidFromMonth"
            End If
         End If

         If Result.MessageID = -1 Then
            ' The row's own ID is left out of the duplicate search, so a row never clashes with
            ' itself.
            Dim PersonalNoMappingID As Integer = CInt(dgr.Cells("PersonalNoMappingID").Value)
            Dim PersonalNoOrigin As String = dgr.Cells("PersonalNoOrigin").EditedFormattedValue.ToString.Trim.ToLower

            ' Duplicate key is the trimmed, lower-cased origin number plus ValidFromMonth and
            ' ValidFromYear, so " a1" and "A1" in the same period clash. Deleted rows are skipped.
            Dim Mapping = (From CurrentMapping As dtsSession.tabPersonalNoMappingsRow _
                       In _Session.DataSet.tabPersonalNoMappings _
                       Where CurrentMapping.RowState <> DataRowState.Deleted _
                       Where Not CurrentMapping.PersonalNoMappingID = PersonalNoMappingID _
                       And CurrentMapping.PersonalNoOrigin.Trim.ToLower = PersonalNoOrigin _
                       And CurrentMapping.ValidFromMonth = CurrentPeriodMonth _
                       And CurrentMapping.ValidFromYear = CurrentPeriodYear).ToList
            If Not Mapping Is Nothing AndAlso Mapping.Count > 0 Then
               Result.MessageID = 791
               Result.InvalidFieldName = "ValidFromMonth"
            End If
         End If
         '/////////////////////////////////////////////////////////////////
            If ShowMsg _
             And Not Result.MessageID = -1 Then _Messenger.Message(Result.MessageID).Show(Result.MsgParams)
        Catch ex As IndexOutOfRangeException
            'Nicht zu validieren
        Catch ex As Exception
            Throw ex
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' komplette Tabelle validieren
    ''' </summary>
   Friend Function Validate(ByVal Level As clsConverterBase.ValidationLevels) As clsConverterBase.ValidateResult
      ' Validates every row shown in the view instead of stopping at the first failure, so every
      ' invalid row gets its error marks. Any failure collapses the overall result to the general
      ' message 790.
      Dim Result As New clsConverterBase.ValidateResult
      Result.MessageID = -1
      Result.MsgParams = New String() {}
      Result.InvalidFieldName = ""
      Result.LogicObject = Me

      For Each MappingRowView As DataRowView In PersonalNoMappingsView
         Dim MappingRow = CType(MappingRowView.Row, dtsSession.tabPersonalNoMappingsRow)
         Dim MappingResult = Validate(MappingRow)
         If MappingResult.MessageID <> -1 Then Result.MessageID = 790
      Next
      Return Result
    End Function

   ''' <summary>
   ''' Unlike the grid-based checks, this works on stored values, keeps going across columns and
   ''' records errors on the row itself. Errors are cleared at the start, so the error marks reflect
   ''' only this run.
   ''' </summary>
   Private Function Validate(dr As dtsSession.tabPersonalNoMappingsRow) As clsConverterBase.ValidateResult
      Dim Result As New clsConverterBase.ValidateResult()
      Result.MessageID = -1
      Result.MsgParams = New String() {}
      Result.InvalidFieldName = ""
      Result.LogicObject = Me

      Dim RowHasError As Boolean = False

      Dim ValidateRow As Boolean = True
      If dr Is Nothing Then ValidateRow = False
      If ValidateRow AndAlso (dr.RowState = DataRowState.Detached Or dr.RowState = DataRowState.Deleted) Then ValidateRow = True

      If ValidateRow Then
         'Zelle validieren
         '////////////////////////////////////////////////////////////////////
         dr.ClearErrors()
         ' Every column of the table goes through the per-field check, so a column added to the
         ' table without a matching case there makes this throw ArgumentException.
         For Each dcCurrent As DataColumn In dr.Table.Columns
            ' ToString turns a DBNull field into an empty string, so a missing origin or name
            ' fails as empty.
            Dim ValResult = Me.Validate(dcCurrent.ColumnName, dr(dcCurrent.ColumnName).ToString)
            If ValResult.MessageID >= 0 Then
               RowHasError = True
               dr.SetColumnError(dcCurrent.ColumnName, _Messenger.Message(ValResult.MessageID).Text(ValResult.MsgParams))
            End If
         Next
         If Not RowHasError Then
            ' Uses the same rule as the row check on the grid: a month without a year, or the
            ' reverse, is marked on the month column with 810.
            If dr.ValidFromMonth <> 0 And dr.ValidFromYear = 0 _
               Or dr.ValidFromMonth = 0 And dr.ValidFromYear <> 0 Then
               dr.SetColumnError("ValidFromMonth", _Messenger.Message(810).Text)
               RowHasError = True
            End If
         End If

         If Not RowHasError Then
            ' Also leaves out detached rows and compares stored values; the origin numbers are
            ' trimmed and lower-cased on both sides.
            Dim Mapping = (From CurrentMapping As dtsSession.tabPersonalNoMappingsRow _
                       In _Session.DataSet.tabPersonalNoMappings _
                       Where CurrentMapping.RowState <> DataRowState.Deleted _
                       AndAlso CurrentMapping.RowState <> DataRowState.Detached _
                       AndAlso CurrentMapping.PersonalNoMappingID <> dr.PersonalNoMappingID _
                       AndAlso CurrentMapping.ValidFromMonth = dr.ValidFromMonth _
                       AndAlso CurrentMapping.ValidFromYear = dr.ValidFromYear _
                       AndAlso CurrentMapping.PersonalNoOrigin.Trim.ToLower = dr.PersonalNoOrigin.Trim.ToLower).ToList
            If Not Mapping Is Nothing AndAlso Mapping.Count > 0 Then
               dr.SetColumnError("ValidFromMonth", _Messenger.Message(791).Text())
               RowHasError = True
            End If
         End If

         If Not RowHasError Then
            ' Only rows that are not ignored need an Addison number, so an ignored mapping may
            ' keep 0.
            If Not dr.Ignore AndAlso dr.PersonalNoAddison = 0 Then
               dr.SetColumnError("PersonalNoAddison", _Messenger.Message(799).Text)
               RowHasError = True
            End If
         End If
         '////////////////////////////////////////////////////////////////////

         'Zeilenvalidierung
         '////////////////////////////////////////////////////////////////////
         If RowHasError Then
            ' Any column error also sets the general row error text, which is what SetHoldInView
            ' looks for.
            dr.RowError = _Messenger.Message(790).Text()
            Result.MessageID = 790
         End If
         If Not RowHasError Then
            dr.RowError = ""
         End If
         '////////////////////////////////////////////////////////////////////
      End If

      Return Result
   End Function

   ''' <summary>
   ''' Turns one column name and its text into a message ID, -1 when valid. MsgParams stays empty
   ''' and InvalidFieldName is the given name in every case.
   ''' </summary>
   Private Function Validate(ByVal FieldName As String, ByVal Value As String) As clsConverterBase.ValidateResult
      Dim MessageID As Integer = -1
      Dim MsgParams() As String = {}
      Select Case FieldName
         ' These columns exist but have no rule; they always count as valid.
         Case "PersonalNoMappingID", _
                 "Ignore", "TemporaryCoworker", _
                 "HoldInView"
            ' Vorhanden, aber nicht zu prüfen
         Case "PersonalNoOrigin"
            ' Text made only of whitespace counts as empty and gives 792; the name check below
            ' works the same way with 793.
            If Value.Trim.Length = 0 Then
               MessageID = 792
            End If
         Case "ValidFromMonth"
            If Not _ValidFromMonthValidator.Validate(Value) Then
               MessageID = Convert.ToInt32(_ValidFromMonthValidator.GeneralMessage)
            End If
         Case "ValidFromYear"
            ' Year bounds are 2013 to 2030, with 0 allowed for undated rows.
            If Not _ValidFromYearValidator.Validate(Value) Then
               MessageID = Convert.ToInt32(_ValidFromYearValidator.GeneralMessage)
            End If
         Case "PersonalNoAddison"
            If Not _PersonalNoAddisonValidator.Validate(Value) Then
               MessageID = CInt(_PersonalNoAddisonValidator.GeneralMessage)
            End If
         Case "CoworkerName"
            If Value.Trim.Length = 0 Then
               MessageID = 793
            End If
         Case Else
            ' Any name not listed above is an error in the caller's column setup, not invalid user
            ' input, so it throws instead of returning a message ID.
            Throw New ArgumentException("Feld " & FieldName & " nicht bekannt!")
      End Select
      Dim Result As New clsConverterBase.ValidateResult
      Result.MessageID = MessageID
      Result.MsgParams = MsgParams
      Result.InvalidFieldName = FieldName
      Result.LogicObject = Me
      Return Result
   End Function
#End Region
End Class
