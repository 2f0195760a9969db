#Region "clsArchivar"

''' <summary>
''' Verschiebt die eingelesenen Excel-Arbeitsmappen in das Archiv des Mandanten.
''' </summary>
Friend Class clsArchivar

#Region "Member"

    Private _Session As clsSession

#End Region

#Region "Methoden"

    ''' <summary>
    ''' clsArchivar New
    ''' </summary>
    ''' <param name="Session">Parent-Session</param>
    Friend Sub New(Session As clsSession)

        MyBase.New()

        _Session = Session

    End Sub 'New

    ''' <summary>
    ''' Jede in tabXLSFiles erfasste Arbeitsmappe nach &lt;ArchiveRootPath&gt;\&lt;MandantNr&gt;\&lt;JJJJ&gt;-&lt;MM&gt;\ verschieben.
    ''' Archivierte Einträge werden aus tabXLSFiles entfernt, nicht mehr vorhandene Arbeitsmappen
    ''' werden mit einer Warnung protokolliert und übersprungen.
    ''' </summary>
    ''' <returns>Anzahl der verschobenen Arbeitsmappen</returns>
    Friend Function Archivate() As Integer

        Dim intResult As Integer = 0
        Dim ArchiveRootPath As String = _Session.MandateSettings.MandateSettingsRow.ArchiveRootPath
        Dim MandateNo As Integer = _Session.MandateSettings.MandateSettingsRow.MandateNo

        'Kopie der Liste, da archivierte Zeilen während der Schleife entfernt werden
        Dim XLSFiles As List(Of dtsSession.tabXLSFilesRow) = _Session.DataSet.tabXLSFiles.ToList

        _Session.OnArchivatingInit(XLSFiles.Count)

        Try
            For iFile As Integer = 0 To XLSFiles.Count - 1
                Dim XLSFile As dtsSession.tabXLSFilesRow = XLSFiles(iFile)
                Dim FileToMove As String = XLSFile.XLSFileName
                Dim FileName As String = IO.Path.GetFileName(FileToMove)

                _Session.OnArchivatingProgress("Archiviere Excel-Datei " & (iFile + 1).ToString & " von " & XLSFiles.Count.ToString, iFile)

                If Not IO.File.Exists(FileToMove) Then
                    _Session.Log.AddLogEntry(clsLog.LogTypeID.Warning, "Die Excel-Arbeitsmappe wurde nicht gefunden und daher nicht archiviert.", FileToMove, FileName, "")
                    Continue For
                End If

                'Archivordner je Mandant und Abrechnungszeitraum anlegen
                Dim ArchivePath As String = IO.Path.Combine(ArchiveRootPath, MandateNo.ToString, XLSFile.PeriodYear.ToString("0000") & "-" & XLSFile.PeriodMonth.ToString("00"))
                IO.Directory.CreateDirectory(ArchivePath)

                'Eine vorhandene Datei gleichen Namens wird ersetzt
                Dim ArchiveFile As String = IO.Path.Combine(ArchivePath, FileName)
                If IO.File.Exists(ArchiveFile) Then
                    IO.File.Delete(ArchiveFile)
                End If
                IO.File.Move(FileToMove, ArchiveFile)

                XLSFile.Delete()
                XLSFile.AcceptChanges()
                intResult += 1
            Next

            _Session.OnArchivatingComplete()

        Catch ex As Exception
            _Session.OnArchivatingFailed()
            Throw
        End Try

        Return intResult

    End Function 'Archivate()

#End Region

End Class

#End Region
