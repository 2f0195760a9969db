' Checks for and ends a user's Excel processes, both built on GetExcelProcesses.
Partial Class clsUniversal
    'Prüft, ob eine Excel-Instanz zu einem Benutzer läuft
    Public Shared Function IsExcelRunning(UserName As String) As Process
        Dim result As Process = Nothing
        If UserName.Trim.Length > 0 Then
            Dim lAll As List(Of Process) = GetExcelProcesses(UserName) 'Liste der laufenden Excel Anwendungen
            If Not lAll Is Nothing And lAll.Count > 0 Then
                ' Returns the first matching process, or Nothing when the name is blank or nothing
                ' matches.
                result = lAll.Item(0)
            End If
        End If
        Return result
    End Function
    'Beendet alle laufenden Excel Anwendungen eines Benutzers
    Public Shared Function KillAllExcelInstances(UserName As String) As Integer
        Dim result As Integer = 0
        If UserName.Trim.Length > 0 Then
            Dim lAll As List(Of Process) = GetExcelProcesses(UserName)
            If Not lAll Is Nothing AndAlso lAll.Count > 0 Then
                For Each pItem As Process In lAll
                    Try
                        pItem.Kill()
                        ' Each successful kill is followed by a three-second pause and counted; a
                        ' process whose Kill throws is skipped and not counted.
                        Threading.Thread.Sleep(3000)
                        result += 1
                    Catch ex As Exception

                    End Try
                Next
            End If
        End If
        Return result
    End Function
End Class
