' Manages the wage booking rows in the session dataset's tabWageBookings table: it sets column
' defaults, builds range validators and derives views such as distinct pay periods and distinct
' source files. Validation runs in layers. Grid cells, grid rows and data rows each call the
' private Validate(FieldName, Value), which sends each field to the validator the constructor
' configured. The row-level overloads then add the cross-field rules between LANo and Amount,
' Hours and Days. Every result uses MessageID -1 for valid; any other value is a message number
' that the messenger turns into text or shows. SetHoldInView first clears all HoldInView flags
' through ResetHoldInView and then flags rows that have errors or are remark-only.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Linq
Imports PRIVONOR.clsConverterBase

Friend Class clsWageBookings

	Private _Session As clsSession = Nothing
	''' <summary>
	''' Turns message numbers into display text or shown messages; it is taken from the session's
	''' parent at construction.
	''' </summary>
	Private _Messenger As ixnoviaUniversal.Messenger

	Friend Sub New(ByVal Session As clsSession)
		_Session = Session
		_Messenger = _Session.Parent.Messenger
		' With these defaults, rows added without every value hold zeros or empty strings instead
		' of DBNull, so the typed property reads and the string conversions in the validation see
		' usable values.
		With _Session.DataSet.tabWageBookings

			.CoworkerNameColumn.DefaultValue = ""
			.IsTemporaryCoworkerColumn.DefaultValue = 0

			.PersonalNoColumn.DefaultValue = 0
			.LANoColumn.DefaultValue = 0
			.AmountColumn.DefaultValue = 0D
			.HoursColumn.DefaultValue = 0D
			.DaysColumn.DefaultValue = 0D
			.CostCenterColumn.DefaultValue = 0

			.RemarksColumn.DefaultValue = ""
			.HoldInViewColumn.DefaultValue = False

			.PeriodMonthColumn.DefaultValue = 0
			.PeriodYearColumn.DefaultValue = 0

			.NoWageMappingColumn.DefaultValue = 0

			.SourceFileFullNameColumn.DefaultValue = ""
			.SourceFileColumn.DefaultValue = ""
			.SourceWorksheetColumn.DefaultValue = ""

		End With

		' The validators are built once here and reused by every Validate call. On failure each
		' one supplies its GeneralMessage number as the MessageID.
		_PersonalNoValidator = New ixnoviaUniversal.Validators.IntegerValidator("PersonalNo")
		With _PersonalNoValidator
			.BasicType = GetType(Integer)
			.GeneralMessage = 814
			.LowerBound = 1L
			.UpperBound = 99999999L
			.EmptyAllowed = False
			.ZeroAllowed = False
		End With

		' Zero is accepted for LANo because rows with LANo 0 are counted and handled separately:
		' remark-only rows, rows to rework, and the cross-field rules in the row validation.
		_LANoValidator = New ixnoviaUniversal.Validators.IntegerValidator("LANo")
		With _LANoValidator
			.BasicType = GetType(Integer)
			.GeneralMessage = 815
			.LowerBound = 0L
			.UpperBound = 9999L
			.EmptyAllowed = False
			.ZeroAllowed = True
		End With

		_CostCenterValidator = New ixnoviaUniversal.Validators.IntegerValidator("CostCenter")
		With _CostCenterValidator
			.BasicType = GetType(Integer)
			.GeneralMessage = 816
			.LowerBound = 1L
			.UpperBound = 99999999L
			.EmptyAllowed = False
			.ZeroAllowed = False
		End With

		' Zero amounts pass this field check. The row-level rule then requires at least one of
		' Amount, Hours or Days to be non-zero whenever LANo is non-zero.
		_AmountValidator = New ixnoviaUniversal.Validators.DecimalValidator("Amount")
		With _AmountValidator
			.BasicType = GetType(Decimal)
			.GeneralMessage = 817
			.LowerBound = -99999999.99
			.UpperBound = 99999999.99
			.EmptyAllowed = False
			.ZeroAllowed = True
		End With

		_HoursValidator = New ixnoviaUniversal.Validators.DecimalValidator("Hours")
		With _HoursValidator
			.BasicType = GetType(Decimal)
			.GeneralMessage = 818
			.LowerBound = -999999.99
			.UpperBound = 999999.99
			.EmptyAllowed = False
			.ZeroAllowed = True
		End With

		_DaysValidator = New ixnoviaUniversal.Validators.DecimalValidator("Days")
		With _DaysValidator
			.BasicType = GetType(Decimal)
			.GeneralMessage = 819
			.LowerBound = -9999.99
			.UpperBound = 9999.99
			.EmptyAllowed = False
			.ZeroAllowed = True
		End With

		' Month must be 1 to 12 and year 2000 to 2030 (next block), and neither may be zero or
		' empty.
		_PeriodMonthValidator = New ixnoviaUniversal.Validators.IntegerValidator("PeriodMonth")
		With _PeriodMonthValidator
			.BasicType = GetType(Integer)
			.GeneralMessage = 820
			.LowerBound = 1L
			.UpperBound = 12L
			.EmptyAllowed = False
			.ZeroAllowed = False
		End With

		_PeriodYearValidator = New ixnoviaUniversal.Validators.IntegerValidator("PeriodYear")
		With _PeriodYearValidator
			.BasicType = GetType(Integer)
			.GeneralMessage = 821
			.LowerBound = 2000L
			.UpperBound = 2030L
			.EmptyAllowed = False
			.ZeroAllowed = False
		End With
	End Sub

	Friend ReadOnly Property Parent As clsSession
		Get
			Return _Session
		End Get
	End Property

	''' <summary>
	''' Counts every row in the table's Rows collection, including rows marked deleted but not yet
	''' accepted, unlike the CurrentRows views below.
	''' </summary>
	Friend ReadOnly Property WageBookingsCount As Integer
		Get
			Return _Session.DataSet.tabWageBookings.Count
		End Get
	End Property


	Friend ReadOnly Property WageBookingWithRemarks As Integer
		Get
			Dim Result As Integer = 0

			Try
				' Selects rows that carry only a remark: LANo, Amount, Hours and Days are all zero
				' but Remarks is not empty. If the cast fails, the result stays 0.
				Result = CInt(_Session.DataSet.tabWageBookings.Compute("Count(WageBookingID)", "LANo=0 AND Amount = 0 And Hours = 0 And Days = 0 And Remarks<>''"))
			Catch exInvalidCast As InvalidCastException
				' Wenn keine Buchungen --> Error
			End Try

			Return Result
		End Get
	End Property

	Friend ReadOnly Property WageBookingsToRework As Integer
		Get
			Dim Result As Integer = 0

			Try
				' Counts rows with no wage type whose NoWageMapping flag is set.
				Result = CInt(_Session.DataSet.tabWageBookings.Compute("Count(WageBookingID)", "LANo=0 AND NoWageMapping=True"))
			Catch exInvalidCast As InvalidCastException
				' Wenn keine Buchungen --> Error
			End Try

			Return Result
		End Get
	End Property

	''' <summary>
	''' Builds a new table of distinct periods. Bookings are read sorted by year, then month, so
	''' equal periods are adjacent, and a period row is added whenever month or year changes from
	''' the previous row. PeriodID counts from 0 in that order: months 3, 3, 4 of one year give ID 0
	''' for month 3 and ID 1 for month 4. An empty booking table yields an empty view.
	''' </summary>
	Friend ReadOnly Property WagePeriods As DataView
		Get
			Dim dtWP As New DataTable
			Dim dcWP As DataColumnCollection = dtWP.Columns

			dcWP.Add(New DataColumn("PeriodID", GetType(Integer)))
			dcWP.Add(New DataColumn("PeriodMonth", GetType(Integer)))
			dcWP.Add(New DataColumn("PeriodYear", GetType(Integer)))
			dcWP.Add(New DataColumn("PeriodInfo", GetType(String)))
			dtWP.AcceptChanges()

			Using dv As New DataView(_Session.DataSet.tabWageBookings, "", "PeriodYear, PeriodMonth", DataViewRowState.CurrentRows)

				If dv.Count > 0 Then
					' The -1 starting values match no stored month or year, not even the default
					' 0, so the first booking always opens a period and gets PeriodID 0.
					Dim actYear As Integer = -1
					Dim actMonth As Integer = -1
					Dim actPeriodID As Integer = -1

					Dim drCurrent As dtsSession.tabWageBookingsRow
					Dim drNew As DataRow

					For Each qry As DataRowView In dv
						drCurrent = CType(qry.Row, dtsSession.tabWageBookingsRow)
						If Not (drCurrent.PeriodMonth = actMonth) Or Not (drCurrent.PeriodYear = actYear) Then
							drNew = dtWP.NewRow

							actYear = drCurrent.PeriodYear
							actMonth = drCurrent.PeriodMonth
							actPeriodID += 1

							drNew("PeriodID") = actPeriodID
							drNew("PeriodYear") = actYear
							drNew("PeriodMonth") = actMonth
							drNew("PeriodInfo") = actMonth.ToString() & " / " & actYear.ToString()

							dtWP.Rows.Add(drNew)
							drNew.AcceptChanges()
						End If
					Next
				End If

			End Using


			' The returned view is not disposed here, so the caller owns it.
			Return New DataView(dtWP, "", "PeriodYear, PeriodMonth", DataViewRowState.CurrentRows)

		End Get
	End Property

	''' <summary>
	''' Single quotes are doubled so the name is a valid string literal in the filter expression:
	''' O'Brien.xlsx becomes 'O''Brien.xlsx'. Nothing is treated as an empty name. If the count
	''' cannot be cast, the result stays False.
	''' </summary>
	Friend Function HasWageBookings(ByVal SourceFile As String) As Boolean
		Dim Result As Boolean = False

		Try
			If CInt(_Session.DataSet.tabWageBookings.Compute("Count(SourceFile)", "SourceFile='" & If(SourceFile, "").Replace("'", "''") & "'")) > 0 Then
				Result = True
			End If
		Catch exInvalidCast As InvalidCastException
			' Wenn keine Buchungen --> Error
		End Try

		Return Result
	End Function

	''' <summary>
	''' Filter is used as-is as the RowFilter expression, so callers must escape literals
	''' themselves. An empty filter returns all current rows, and the caller disposes the view.
	''' </summary>
	Friend Function WageBookingsView(ByVal Filter As String) As DataView

		Return New DataView(_Session.DataSet.tabWageBookings, Filter, "", DataViewRowState.CurrentRows)

	End Function

	''' <summary>
	''' Lists distinct non-empty source file names, preceded by one empty entry that sorts first.
	''' Returns Nothing, not an empty view, when no booking has a non-empty source file, so callers
	''' must check for Nothing.
	''' </summary>
	Friend Function XLSFileList() As DataView
		Dim Result As DataView = Nothing

		Dim dt As New DataTable
		dt.Columns.Add(New DataColumn("SourceFile", GetType(String)))
		dt.AcceptChanges()
		Dim dr As DataRow = dt.NewRow
		dr("SourceFile") = ""
		dt.Rows.Add(dr)
		dt.AcceptChanges()

		Using dv As New DataView(_Session.DataSet.tabWageBookings, "", "SourceFile", DataViewRowState.CurrentRows)

			Dim lastSourceFile As String = ""
			Dim SourceFileFound As Boolean = False

			For Each qry As DataRowView In dv
				Dim drCurrent As dtsSession.tabWageBookingsRow = CType(qry.Row, dtsSession.tabWageBookingsRow)
				' Because the view is sorted by SourceFile, comparing each row only to the
				' previous name is enough to skip duplicates.
				If Not (drCurrent.SourceFile = "") And Not (drCurrent.SourceFile = lastSourceFile) Then
					lastSourceFile = drCurrent.SourceFile
					Dim drNew As DataRow = dt.NewRow
					drNew("SourceFile") = lastSourceFile
					dt.Rows.Add(drNew)
					drNew.AcceptChanges()
					SourceFileFound = True
				End If
			Next

			If SourceFileFound Then
				Result = New DataView(dt, "", "SourceFile", DataViewRowState.CurrentRows)
			End If
		End Using

		Return Result
	End Function


	''' <summary>
	''' Clears old flags first, so a row fixed since the last call loses its flag. The table-wide
	''' AcceptChanges also commits any pending edits and removes rows in Deleted state, so callers
	''' lose the ability to reject those changes.
	''' </summary>
	Friend Sub SetHoldInView()
		ResetHoldInView()

		_Session.DataSet.tabWageBookings.AcceptChanges()
		' A row is held when validation has left errors on it, or when it has no wage type but a
		' non-blank remark. Because Or does not short-circuit, Remarks.Trim is evaluated for every
		' row.
		Dim drHoldInView As List(Of dtsSession.tabWageBookingsRow) = _Session.DataSet.tabWageBookings.Where(Function(drCurrent) (drCurrent.HasErrors) Or (drCurrent.LANo = 0 And drCurrent.Remarks.Trim.Length > 0)).ToList
		If Not drHoldInView Is Nothing AndAlso drHoldInView.Count > 0 Then
			For Each dr As dtsSession.tabWageBookingsRow In drHoldInView
				dr.HoldInView = True
				' Accepting each row right after setting the flag keeps the flag change from
				' showing up as a pending modification.
				dr.AcceptChanges()
			Next
		End If

	End Sub

	''' <summary>
	''' Clears every HoldInView flag and accepts each changed row, so the flags never count as data
	''' changes.
	''' </summary>
	Friend Sub ResetHoldInView()
		_Session.DataSet.tabWageBookings.AcceptChanges()
		Dim drHoldInView As List(Of dtsSession.tabWageBookingsRow) = _Session.DataSet.tabWageBookings.Where(Function(drCurrent) (drCurrent.HoldInView)).ToList
		If Not drHoldInView Is Nothing AndAlso drHoldInView.Count > 0 Then
			For Each dr As dtsSession.tabWageBookingsRow In drHoldInView
				dr.HoldInView = False
				dr.AcceptChanges()
			Next
		End If

	End Sub

#Region " Validierung "

	''' <summary>
	''' Only DataGridViewCell is supported. A cell in the grid's new row skips the value check and
	''' returns valid. For a bound, non-deleted row, the cell's data property names the field, its
	''' edited text is validated, and the outcome is either shown (ShowMsg) or stored as column
	''' error plus row error 813 on the data row.
	''' </summary>
	Friend Function Validate(ByVal Control As Object, ByVal ShowMsg As Boolean) As clsConverterBase.ValidateResult
		Dim Result As New clsConverterBase.ValidateResult

		Result.MessageID = -1
		Result.MsgParams = {}
		Result.LogicObject = Me
		Result.InvalidFieldName = ""

		Dim IsValid As Boolean = False

		Dim ControlValue As String = ""
		Dim CheckControlName As Boolean = True

		Dim dc As DataGridViewCell = Nothing
		Dim fName As String = ""
		Dim dr As dtsSession.tabWageBookingsRow = Nothing

		If Control Is Nothing Then
			Throw New ArgumentException("Control wurde nicht angegeben!")
		End If

		If Not IsValid AndAlso TypeOf (Control) Is DataGridViewCell Then
			dc = CType(Control, DataGridViewCell)
			IsValid = True

			If dc.OwningRow.IsNewRow Then
				CheckControlName = False
			Else
				ControlValue = dc.EditedFormattedValue.ToString
			End If
		End If

		If Not IsValid Then
			Throw New ArgumentException("Control wird nicht unterstützt!")
		End If

		If CheckControlName Then
			Dim dgr As DataGridViewRow = CType(Control, DataGridViewCell).OwningRow
			If dgr Is Nothing OrElse dgr.DataBoundItem Is Nothing Then
				CheckControlName = False
			End If

			If CheckControlName Then
				If TypeOf dgr.DataBoundItem Is DataRowView Then
					dr = CType(CType(dgr.DataBoundItem, DataRowView).Row, dtsSession.tabWageBookingsRow)
				End If
				If TypeOf dgr.DataBoundItem Is DataRow Then
					dr = CType(dgr.DataBoundItem, dtsSession.tabWageBookingsRow)
				End If

				If dr.RowState = DataRowState.Deleted Then CheckControlName = False
			End If
		End If

		If CheckControlName Then
			fName = clsUniversal.GetControlDataProperty(Control)
			If fName = "" Then
				Throw New ArgumentException("Feldname für Steuerelement konnte nicht ermittelt werden!")
			End If

			' fName is a String, so this resolves to the private field overload, and its result
			' replaces the defaults set above.
			Result = Validate(fName, ControlValue)
			If Not dc Is Nothing Then
				' Errors are cleared before the new check so that a value that is now valid
				' removes an earlier error mark.
				dr.SetColumnError(fName, "")
				dr.RowError = ""

				If Result.MessageID >= 0 Then
					If ShowMsg Then
						_Messenger.Message(Result.MessageID).Show(Result.MsgParams)
					End If

					If Not ShowMsg Then
						dr.SetColumnError(fName, _Messenger.Message(Result.MessageID).Text(Result.MsgParams))
						dr.RowError = _Messenger.Message(813).Text()
					End If
				End If

				' Copies the edited text into the cell value and asks the grid to redraw that
				' cell.
				dc.Value = ControlValue
				dc.DataGridView.UpdateCellValue(dc.ColumnIndex, dc.RowIndex)
			End If
		End If

		Return Result
	End Function

	''' <summary>
	''' Checks each cell silently (ShowMsg False), which records errors on the data row, and stops
	''' at the first failing cell, so later cells are neither checked nor cleared. If all cells
	''' pass, the cross-field rules apply. For example, LANo 120 with Amount, Hours and Days all 0
	''' gives 822 on Amount, and LANo 0 with Hours 2 gives 823. The two rules exclude each other. A
	''' message is shown at most once, at the end.
	''' </summary>
	Friend Function Validate(ByVal dgr As DataGridViewRow, ByVal ShowMsg As Boolean) As clsConverterBase.ValidateResult
		Dim Result As New clsConverterBase.ValidateResult

		Result.MessageID = -1
		Result.MsgParams = {}
		Result.InvalidFieldName = ""
		Result.LogicObject = Me

		Dim IsNewRow As Boolean = dgr.IsNewRow

		Try

			For Each dc As DataGridViewCell In dgr.Cells
				Dim VR As clsConverterBase.ValidateResult = Validate(dc, False)
				If Not VR.MessageID = -1 Then
					Result = VR
					Exit For
				End If
			Next

			If Result.MessageID = -1 Then
				Dim LANo As Integer = CInt(dgr.Cells("LANo").EditedFormattedValue)
				Dim Amount As Decimal = CDec(dgr.Cells("Amount").EditedFormattedValue)
				Dim Hours As Decimal = CDec(dgr.Cells("Hours").EditedFormattedValue)
				Dim Days As Decimal = CDec(dgr.Cells("Days").EditedFormattedValue)

				If LANo <> 0 And Amount = 0 And Hours = 0 And Days = 0 Then
					Result.MessageID = 822
					Result.InvalidFieldName = "Amount"
				End If

				If LANo = 0 And (Amount <> 0 Or Hours <> 0 Or Days <> 0) Then
					Result.MessageID = 823
					Result.InvalidFieldName = "LaNo"
				End If

			End If

			If (ShowMsg And Not Result.MessageID = -1) Then
				_Messenger.Message(Result.MessageID).Show(Result.MsgParams)
			End If
		Catch ex As IndexOutOfRangeException
			' Wenn Cell nicht in DGR (z.B. bei NewRow During Initial-Loading
		End Try

		Return Result
	End Function

	''' <summary>
	''' Validates every current row and reports progress through the session's OnValidatingInit,
	''' OnValidatingProgress and OnValidatingComplete calls. All rows are checked even after a
	''' failure, and the result is 813 if any row failed. A NullReferenceException ends the loop
	''' silently without OnValidatingComplete. Any other exception calls OnValidatingFailed and is
	''' rethrown.
	''' </summary>
	Friend Function Validate(ByVal Level As clsConverterBase.ValidationLevels) As clsConverterBase.ValidateResult
		Dim Result As New clsConverterBase.ValidateResult

		Result.MessageID = -1
		Result.MsgParams = {}
		Result.InvalidFieldName = ""
		Result.LogicObject = Me

		Try
			Using dv As DataView = WageBookingsView("")
				_Session.OnValidatingInit(dv.Count)
				For i As Integer = 0 To dv.Count - 1
					If Not dv.Item(i) Is Nothing AndAlso Not dv.Item(i).Row Is Nothing Then
						Dim dr As dtsSession.tabWageBookingsRow = CType(dv.Item(i).Row, dtsSession.tabWageBookingsRow)
						_Session.OnValidatingProgress("Prüfe " & dv.Count.ToString & " Lohnbuchungen ", i)

						Dim rr As clsConverterBase.ValidateResult = Validate(dr)
						If rr.MessageID <> -1 Then
							Result.MessageID = 813
						End If
					End If
				Next
			End Using
			_Session.OnValidatingComplete()
		Catch ex As NullReferenceException
			' kein NullReference-Error
		Catch ex As Exception
			_Session.OnValidatingFailed()
			Throw ex
		End Try

		Return Result
	End Function

	''' <summary>
	''' Nothing, detached and deleted rows are skipped and reported as valid. For other rows, old
	''' errors are cleared and every column is sent to the field overload. That overload throws on
	''' unknown names, so a column added to the table must also be added to its Select Case.
	''' </summary>
	Friend Function Validate(ByVal dr As dtsSession.tabWageBookingsRow) As clsConverterBase.ValidateResult
		Dim Result As New clsConverterBase.ValidateResult

		Result.MessageID = -1
		Result.MsgParams = {}
		Result.InvalidFieldName = ""
		Result.LogicObject = Me

		Dim HasErrors As Boolean = False

		Dim IsValid As Boolean = True
		If dr Is Nothing Then
			IsValid = False
		End If

		If IsValid AndAlso ((dr.RowState = DataRowState.Detached) Or (dr.RowState = DataRowState.Deleted)) Then
			' Kein Check für Detached/Deleted Rows
			IsValid = False
		End If

		If IsValid Then

			dr.ClearErrors()

			For Each dc As DataColumn In dr.Table.Columns
				Dim VR As clsConverterBase.ValidateResult = Validate(dc.ColumnName, dr(dc.ColumnName).ToString)
				If VR.MessageID >= 0 Then
					HasErrors = True
					dr.SetColumnError(dc.ColumnName, _Messenger.Message(VR.MessageID).Text(VR.MsgParams))
				End If
			Next dc

			' Spezielle Prüfungen
			If Not HasErrors Then
				' The cross-field rules run only when every field passed, so a row shows either
				' field errors or one cross-field error.
				If Not dr.LANo = 0 And dr.Amount = 0 And dr.Hours = 0 And dr.Days = 0 Then
					dr.SetColumnError("Amount", _Messenger.Message(822).Text)
					HasErrors = True
				End If

			End If


			If Not HasErrors Then
				If dr.LANo = 0 And (dr.Amount <> 0 Or dr.Hours <> 0 Or dr.Days <> 0) Then
					dr.SetColumnError("LANo", _Messenger.Message(823).Text)
					HasErrors = True
				End If
			End If

			If HasErrors Then
				dr.RowError = _Messenger.Message(813).Text
				Result.MessageID = 813
			End If

			If Not HasErrors Then dr.RowError = ""

		End If

		Return Result
	End Function

	''' <summary>
	''' Returns MessageID -1 when the value passes or the field has no rule. Otherwise it returns
	''' the failing validator's GeneralMessage, with empty MsgParams. InvalidFieldName is set to the
	''' field name whether or not the check failed.
	''' </summary>
	Private Function Validate(ByVal FieldName As String, ByVal Value As String) As clsConverterBase.ValidateResult
		Dim MsgID As Integer = -1
		Dim MsgParams As String() = {}

		Dim VR As New clsConverterBase.ValidateResult

		Select Case FieldName
			Case "WageBookingID", "CoworkerName", "IsTemporaryCoworker", "HoldInView",
				"SourceFileFullName", "SourceFile", "SourceWorksheet", "Remarks", "NoWageMapping"
				' keine Prüfung

			Case "PersonalNo" : If Not _PersonalNoValidator.Validate(Value) Then MsgID = CInt(_PersonalNoValidator.GeneralMessage)
			Case "LANo" : If Not _LANoValidator.Validate(Value) Then MsgID = CInt(_LANoValidator.GeneralMessage)
			Case "Amount" : If Not _AmountValidator.Validate(Value) Then MsgID = CInt(_AmountValidator.GeneralMessage)
			Case "Hours" : If Not _HoursValidator.Validate(Value) Then MsgID = CInt(_HoursValidator.GeneralMessage)
			Case "Days" : If Not _DaysValidator.Validate(Value) Then MsgID = CInt(_DaysValidator.GeneralMessage)
			Case "CostCenter" : If Not _CostCenterValidator.Validate(Value) Then MsgID = CInt(_CostCenterValidator.GeneralMessage)

			' Periodeninfo
			Case "PeriodMonth" : If Not _PeriodMonthValidator.Validate(Value) Then MsgID = CInt(_PeriodMonthValidator.GeneralMessage)
			Case "PeriodYear" : If Not _PeriodYearValidator.Validate(Value) Then MsgID = CInt(_PeriodYearValidator.GeneralMessage)

			Case Else
				Throw New ArgumentException("Feld " & FieldName & " nicht bekannt!")

		End Select

		VR.MessageID = MsgID
		VR.MsgParams = MsgParams
		VR.InvalidFieldName = FieldName
		VR.LogicObject = Me

		Return VR
	End Function

	''' <summary>
	''' Assigned only in the constructor; the private field overload uses them to check values
	''' against the bounds set there.
	''' </summary>
	Private _PersonalNoValidator As ixnoviaUniversal.Validators.IntegerValidator = Nothing
	Private _LANoValidator As ixnoviaUniversal.Validators.IntegerValidator = Nothing
	Private _CostCenterValidator As ixnoviaUniversal.Validators.IntegerValidator = Nothing

	Private _AmountValidator As ixnoviaUniversal.Validators.DecimalValidator = Nothing
	Private _DaysValidator As ixnoviaUniversal.Validators.DecimalValidator = Nothing
	Private _HoursValidator As ixnoviaUniversal.Validators.DecimalValidator = Nothing

	Private _PeriodMonthValidator As ixnoviaUniversal.Validators.IntegerValidator = Nothing
	Private _PeriodYearValidator As ixnoviaUniversal.Validators.IntegerValidator = Nothing

#End Region

End Class
