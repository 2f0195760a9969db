''' <summary>
''' Lohnarten-Überleitung: ordnet einer Abrechnungsposition der Excel-Arbeitsmappe eine oder mehrere
''' Addison-Lohnarten zu. Die Überleitungen gelten für jeden Mandanten gleich und stehen deshalb in der
''' Basisdatenbank (tabWageMappings); gepflegt werden sie über die internen Funktionen.
''' </summary>
Friend Class clsWageMappings
#Region " Member "
   Private _Session As clsSession = Nothing
#End Region
#Region " clsWageMappingItem "
   ''' <summary>
   ''' Eine Lohnart zu einer Abrechnungsposition mit den Angaben, die clsXLSReader zum Buchen liest.
   ''' </summary>
   Friend Class clsWageMappingItem

      Private _Ignore As Boolean = False
      Private _LANo As Integer = 0
      Private _LANoNegativeValues As Integer = 0
      Private _NeedsAmount As Boolean = False
      Private _NeedsHours As Boolean = False
      Private _NeedsDays As Boolean = False

      Friend Sub New(ByVal Ignore As Boolean, ByVal LANo As Integer, ByVal LANoNegativeValues As Integer, _
                     ByVal NeedsAmount As Boolean, ByVal NeedsHours As Boolean, ByVal NeedsDays As Boolean)
         MyBase.New()

         _Ignore = Ignore
         _LANo = LANo
         _LANoNegativeValues = LANoNegativeValues
         _NeedsAmount = NeedsAmount
         _NeedsHours = NeedsHours
         _NeedsDays = NeedsDays

      End Sub

      Friend ReadOnly Property Ignore As Boolean
         Get
            Return _Ignore
         End Get
      End Property

      Friend ReadOnly Property LANo As Integer
         Get
            Return _LANo
         End Get
      End Property

      Friend ReadOnly Property LANoNegativeValues As Integer
         Get
            Return _LANoNegativeValues
         End Get
      End Property

      Friend ReadOnly Property NeedsAmount As Boolean
         Get
            Return _NeedsAmount
         End Get
      End Property

      Friend ReadOnly Property NeedsHours As Boolean
         Get
            Return _NeedsHours
         End Get
      End Property

      Friend ReadOnly Property NeedsDays As Boolean
         Get
            Return _NeedsDays
         End Get
      End Property

   End Class
#End Region
#Region " CTor "
   Friend Sub New(ByVal Session As clsSession)
      Me._Session = Session
   End Sub
#End Region
#Region " Methods "

   ''' <summary>
   ''' Überleitung einer Abrechnungsposition auf die Addison-Lohnarten des Abrechnungszeitraums.
   ''' </summary>
   ''' <returns>Alle Lohnarten der Position mit dem spätesten Gültig-ab, das nicht nach dem Zeitraum liegt.
   ''' Ohne Überleitung ein Eintrag mit Lohnart 0, der zum Nacharbeiten gebucht wird.</returns>
   Friend Function GetWageMapping(ByVal PositionName As String, ByVal IsTemporaryCoworker As Boolean, _
                                  ByVal PeriodMonth As Integer, ByVal PeriodYear As Integer, _
                                  ByVal XLSFileToRead As String, ByVal XLSFileName As String, ByVal WorkSheetName As String) As List(Of clsWageMappingItem)
      Dim Result As New List(Of clsWageMappingItem)
      Dim SearchName As String = PositionName.Trim.ToLower

      ' Names are compared trimmed and case-insensitively, and only rows for the same kind of
      ' coworker count. A row applies from its ValidFrom on (an earlier year, or the same year with
      ' a month not after the period); 0/0 applies always. Deleted rows of the grid are left out.
      Dim Mapping = (From CurrentWageMapping In _Session.Parent.DataSet.tabWageMappings
                     Where CurrentWageMapping.RowState <> DataRowState.Deleted _
                     AndAlso CurrentWageMapping.PositionName.Trim.ToLower = SearchName _
                     AndAlso CurrentWageMapping.TemporaryCoworker = IsTemporaryCoworker _
                     AndAlso (CurrentWageMapping.ValidFromYear < PeriodYear _
                              OrElse CurrentWageMapping.ValidFromYear = PeriodYear AndAlso CurrentWageMapping.ValidFromMonth <= PeriodMonth)).ToList

      If Mapping.Count > 0 Then
         ' Of the applicable rows, all with the latest ValidFrom are used: one position may book
         ' several wage types.
         Dim LatestYear As Integer = Mapping.Max(Function(m) m.ValidFromYear)
         Dim LatestMonth As Integer = (From m In Mapping Where m.ValidFromYear = LatestYear Select m.ValidFromMonth).Max
         For Each WageMapping As dtsConverterBase.tabWageMappingsRow In Mapping
            If WageMapping.ValidFromYear = LatestYear AndAlso WageMapping.ValidFromMonth = LatestMonth Then
               Result.Add(New clsWageMappingItem(WageMapping.Ignore, WageMapping.LANo, WageMapping.LANoNegativeValues, _
                                                 WageMapping.NeedsAmount, WageMapping.NeedsHours, WageMapping.NeedsDays))
            End If
         Next
      Else
         _Session.Log.AddLogEntry( _
            clsLog.LogTypeID.Warning, _
            "Für die Abrechnungsposition '" & PositionName.Trim & "' ist keine Lohnarten-Überleitung vorhanden." & ControlChars.CrLf & _
            "Die Position wird mit der Lohnart 0 gebucht und muss nachbearbeitet werden.", _
            XLSFileToRead, XLSFileName, WorkSheetName _
         )
         Result.Add(New clsWageMappingItem(False, 0, 0, False, False, False))
      End If

      Return Result
   End Function
#End Region
End Class
