' Wraps the single mandate settings row of the session data set, validates its fields and reports
' changes of mandate number or name. Three Validate overloads share one set of field rules. A
' level-based overload checks the whole row, and a control-based one checks a bound text box and
' can also fill an ErrorProvider and show the message. Both call the private field check. Results
' use MessageID -1 for success and otherwise a message number for the session's Messenger. A
' ColumnChanged handler on the settings table passes the new number and name to
' clsSession.OnMandateSettingsChanged.
Imports ixnoviaUniversal.Messenger
Imports ixnoviaUniversal.Validators

Friend Class clsMandateSettings
    Private _Session As clsSession = Nothing
    Private _Messenger As ixnoviaUniversal.Messenger = Nothing

    ''' <summary>
    ''' Held WithEvents so that _dtMandateSettings_ColumnChanged receives edits made to the settings
    ''' table.
    ''' </summary>
    Private WithEvents _dtMandateSettings As dtsSession.tabMandateSettingsDataTable = Nothing

    ''' <summary>
    ''' A single path validator serves all three path fields. Its GeneralMessage is reassigned
    ''' before each check, so the message it holds belongs to the field checked last.
    ''' </summary>
    Private _PathValidator As PathValidator
    Private _MandateNoValidator As IntegerValidator

    Friend Sub New(ByVal Session As clsSession)
        _Session = Session
        _Messenger = Session.Parent.Messenger

        _dtMandateSettings = _Session.DataSet.tabMandateSettings

        _PathValidator = New PathValidator("Pfade")
        _PathValidator.EmptyAllowed = False

        _MandateNoValidator = New IntegerValidator("MandanteNo")
        ' MandateNo must be a non-empty integer from 1 to 99999. A failure reports message 773
        ' with the two bounds as parameters.
        With _MandateNoValidator
            .BasicType = GetType(Integer)
            .EmptyAllowed = False
            .ZeroAllowed = True
            .LowerBound = 1
            .UpperBound = 99999
            .GeneralMessage = 773
        End With
    End Sub

    Friend ReadOnly Property Parent() As clsSession
        Get
            Return _Session
        End Get
    End Property

    ''' <summary>
    ''' Always row 0 of tabMandateSettings, so the table must hold at least one row or reading this
    ''' property throws.
    ''' </summary>
    Friend ReadOnly Property MandateSettingsRow As dtsSession.tabMandateSettingsRow
        Get
            Return CType(_Session.DataSet.tabMandateSettings.Rows(0), dtsSession.tabMandateSettingsRow)
        End Get
    End Property

    ''' <summary>
    ''' Checks the fields one operation needs. Import checks ImportPath; Export checks MandateNo,
    ''' MandateName, ExportPath and ArchiveRootPath; Archivate checks ArchiveRootPath. The first
    ''' failure is returned at once. Each level must list every column of the table or it throws an
    ''' ApplicationException, so a new column needs a case in all three blocks. Any other level
    ''' checks nothing.
    ''' </summary>
    Friend Function Validate(ByVal Level As clsConverterBase.ValidationLevels) As clsConverterBase.ValidateResult
        ' If every checked field passes, the result returned is the last field's passing result,
        ' e.g. MessageID -1 with InvalidFieldName "ImportPath" for Import. If nothing is checked,
        ' this initial value is returned.
        Dim Result As New clsConverterBase.ValidateResult With {.MessageID = -1, .MsgParams = {}, .InvalidFieldName = ""}

        'Set reference to object for which message was raises (used in messaging)
        Result.LogicObject = Me

        For Each ColumnX As DataColumn In _Session.DataSet.tabMandateSettings.Columns

            If Level = clsConverterBase.ValidationLevels.Import Then
                Select Case ColumnX.ColumnName
                    Case "MandateID",
                         "MandateNo",
                         "MandateName",
                         "ExportPath",
                         "ArchiveRootPath"
                        'do nothing
                    Case "ImportPath"
                        'Validate field
                        Result = Validate(ColumnX.ColumnName, MandateSettingsRow(ColumnX.ColumnName).ToString)
                        If Result.MessageID <> -1 Then Return Result
                    Case Else
                        Throw New ApplicationException("Validierung für unbekanntes Feld " & ColumnX.ColumnName)
                End Select
            End If

            If Level = clsConverterBase.ValidationLevels.Export Then
                Select Case ColumnX.ColumnName
                    Case "MandateID",
                         "ImportPath"
                        'do nothing
                    Case "MandateNo",
                         "MandateName",
                         "ExportPath",
                         "ArchiveRootPath"
                        'Validate field
                        Result = Validate(ColumnX.ColumnName, MandateSettingsRow(ColumnX.ColumnName).ToString)
                        If Result.MessageID <> -1 Then Return Result
                    Case Else
                        Throw New ApplicationException("Validierung für unbekanntes Feld " & ColumnX.ColumnName)
                End Select
            End If

            If Level = clsConverterBase.ValidationLevels.Archivate Then
                Select Case ColumnX.ColumnName
                    Case "MandateID",
                         "ImportPath",
                         "MandateNo",
                         "MandateName",
                         "ExportPath"
                        'Do nothing
                    Case "ArchiveRootPath"
                        'Validate field
                        Result = Validate(ColumnX.ColumnName, MandateSettingsRow(ColumnX.ColumnName).ToString)
                        If Result.MessageID <> -1 Then Return Result
                    Case Else
                        Throw New ApplicationException("Validierung für unbekanntes Feld " & ColumnX.ColumnName)
                End Select
            End If

        Next

        'No validation error
        Return Result
    End Function

    'Called for validation of text box controls (optionally set error on errorprovider - optionally show validation messages)
    Friend Function Validate(ByVal Control As Windows.Forms.Control, ByVal ErrorProvider As Windows.Forms.ErrorProvider, ByVal ShowMsg As Boolean) As clsConverterBase.ValidateResult
        ' Only TextBox controls are checked. Any other control returns this result with MessageID
        ' -1 and leaves the ErrorProvider untouched.
        Dim Result As New clsConverterBase.ValidateResult With {.MessageID = -1, .MsgParams = {}, .InvalidFieldName = ""}
        'Set reference to object for which message was raises (used in messaging)
        Result.LogicObject = Me


        'Get value 

        'Checks if validation should be performed
        Dim DoValidate As Boolean = False
        'Value to validate (converted to string)
        Dim ValueString As String = ""
        'Name of field validated
        Dim FieldName As String = ""


        If Control Is Nothing Then Throw New ArgumentException("Control wurde nicht angegeben!")

        If TypeOf Control Is Windows.Forms.TextBox Then
            With CType(Control, Windows.Forms.TextBox)
                DoValidate = True
                ValueString = .Text
            End With
        End If

        If DoValidate Then

            'Get name of field validated
            FieldName = clsUniversal.GetControlDataProperty(Control)
            ' An empty name from clsUniversal.GetControlDataProperty stops here. A name the field
            ' check does not know throws inside that check instead.
            If FieldName = "" Then Throw New ArgumentException("Feldname konnte nicht ermittelt werden!")

            'Validate value
            Result = Validate(FieldName, ValueString)

            If Not ErrorProvider Is Nothing Then
                ' Any earlier error is cleared first, so a value that now passes removes the error
                ' icon.
                ErrorProvider.SetError(Control, "")                       'Clear error on error provider
                ErrorProvider.SetIconAlignment(Control, Windows.Forms.ErrorIconAlignment.MiddleLeft)
            End If

            'Validation error
            If Result.MessageID >= 0 Then

                'Show Msg in error provider
                If Not ErrorProvider Is Nothing Then ErrorProvider.SetError(Control, _Messenger.Message(Result.MessageID).Text(Result.MsgParams))

                'Show Msg
                If ShowMsg Then _Messenger.Message(Result.MessageID).Show(Result.MsgParams)
            End If
        End If

        Return Result
    End Function

    'Called for direct validation of field and value
    Private Function Validate(ByVal FieldName As String, ByVal Value As String) As clsConverterBase.ValidateResult
        ' Applies the rule for one field. MessageID stays -1 when the value passes, and an unknown
        ' field name throws an ArgumentException.
        Dim MessageID As Integer = -1
        Dim Params() As String = {}

        Select Case FieldName
            Case "MandateID"                 'no validation
            Case "MandateName"
                If Value.Trim.Length = 0 Then MessageID = 744
            Case "MandateNo"
                If Not _MandateNoValidator.Validate(Value) Then
                    MessageID = _MandateNoValidator.GeneralMessage
                    ' ReDim Params(2) creates three elements. The bounds fill the first two, "1"
                    ' and "99999", and the third stays Nothing.
                    ReDim Params(2)
                    Params(0) = _MandateNoValidator.LowerBound.ToString
                    Params(1) = _MandateNoValidator.UpperBound.ToString
                End If

            Case "ImportPath"
                ' Set before Validate because the shared path validator reports whatever
                ' GeneralMessage it currently holds.
                _PathValidator.GeneralMessage = 42
                If Not _PathValidator.Validate(Value) Then
                    MessageID = _PathValidator.GeneralMessage
                End If

                ' A valid path must also differ from the other two paths, compared trimmed and
                ' lower-cased. ImportPath " C:\Data" against ExportPath "c:\data" gives 43. Select
                ' Case takes the first matching Case, so if the export and archive paths are equal
                ' to each other, 43 wins over 44.
                If MessageID = -1 Then
                    Select Case Value.Trim.ToLower
                        Case MandateSettingsRow.ExportPath.ToLower.Trim
                            MessageID = 43
                        Case MandateSettingsRow.ArchiveRootPath.ToLower.Trim
                            MessageID = 44

                    End Select
                End If

            Case "ExportPath"
                _PathValidator.GeneralMessage = 45
                If Not _PathValidator.Validate(Value) Then MessageID = _PathValidator.GeneralMessage

                ' Same distinctness test as for ImportPath: equal to the import path gives 46,
                ' equal to the archive root gives 47.
                If MessageID = -1 Then
                    Select Case Value.Trim.ToLower
                        Case MandateSettingsRow.ImportPath.ToLower.Trim
                            MessageID = 46
                        Case MandateSettingsRow.ArchiveRootPath.ToLower.Trim
                            MessageID = 47

                    End Select
                End If
            Case "ArchiveRootPath"
                _PathValidator.GeneralMessage = 48
                If Not _PathValidator.Validate(Value) Then MessageID = _PathValidator.GeneralMessage
                ' Equal to the import path gives 49, equal to the export path gives 50.
                If MessageID = -1 Then
                    Select Case Value.Trim.ToLower
                        Case MandateSettingsRow.ImportPath.ToLower.Trim
                            MessageID = 49
                        Case MandateSettingsRow.ExportPath.ToLower.Trim
                            MessageID = 50
                    End Select
                End If

            Case Else
                Throw New ArgumentException("Feld " & FieldName & " nicht bekannt!")

        End Select

        ' Every outcome, pass or fail, carries the field name and this object for messaging.
        Return New clsConverterBase.ValidateResult With {.MessageID = MessageID, .MsgParams = Params, .InvalidFieldName = FieldName, .LogicObject = Me}
    End Function

    ''' <summary>
    ''' Forwards only changes that matter. The row must exist and be neither Deleted nor Detached,
    ''' the column must be MandateNo or MandateName, and the row's Current value must differ from
    ''' the proposed value.
    ''' </summary>
    Private Sub _dtMandateSettings_ColumnChanged(sender As Object, e As DataColumnChangeEventArgs) Handles _dtMandateSettings.ColumnChanged
        Dim DoRaiseChangeEvent As Boolean = True

        If e.Row Is Nothing Then
            DoRaiseChangeEvent = False
        End If

        'Only raise change event for data row changes
        If DoRaiseChangeEvent Then
            If e.Row.RowState = DataRowState.Deleted Or e.Row.RowState = DataRowState.Detached Then
                DoRaiseChangeEvent = False
            End If
        End If

        'Only raise change event for columns MandateNo and MandateName
        If DoRaiseChangeEvent Then
            Select Case e.Column.ColumnName
                Case _dtMandateSettings.MandateNoColumn.ColumnName,
                     _dtMandateSettings.MandateNameColumn.ColumnName
                    'OK
                Case Else
                    DoRaiseChangeEvent = False
            End Select
        End If

        'Only raise change event for value changes
        If DoRaiseChangeEvent Then
            ' Reads row 0 through MandateSettingsRow rather than e.Row. With the single settings
            ' row these are the same row.
            If Not MandateSettingsRow(e.Column, DataRowVersion.Current).Equals(e.ProposedValue) Then
                Select Case e.Column.ColumnName
                    Case _dtMandateSettings.MandateNoColumn.ColumnName,
                         _dtMandateSettings.MandateNameColumn.ColumnName
                        Dim RowX As dtsSession.tabMandateSettingsRow = CType(e.Row, dtsSession.tabMandateSettingsRow)

                        ' Passes number and name together, even when only one of them changed.
                        _Session.OnMandateSettingsChanged(RowX.MandateNo, RowX.MandateName)
                End Select
            End If
        End If
    End Sub


End Class
