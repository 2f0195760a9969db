''' <summary>
''' Programmstart: legt den Konverter an, initialisiert ihn und zeigt die Mandantenübersicht
''' (frmConverterManager).
''' </summary>
Module modMain

    Private _Converter As clsConverterBase = Nothing

    Friend Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        ' Exceptions in event handlers end here instead of in the default dialog.
        AddHandler Application.ThreadException, Sub(sender, e) EmergencyEnd(e.Exception)

        ' Until the message file is loaded there is no Messenger, so this failure uses MsgBox.
        Try
            _Converter = New clsConverterBase
        Catch ex As ApplicationException
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        Try
            Try
                _Converter.Init()
            Catch ex As clsConverterBase.ConverterInitUserAbortedException
                Exit Sub
            Catch ex As clsConverterBase.ConverterInitFailedException
                _Converter.Messenger.Message(903).Show(ex.Message)
                Exit Sub
            End Try

            Application.Run(New frmConverterManager(_Converter))
        Catch ex As Exception
            EmergencyEnd(ex)
        Finally
            _Converter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Notsicherung, Meldung und Programmende bei einem unbehandelten Fehler.
    ''' </summary>
    Private Sub EmergencyEnd(ex As Exception)
        Try
            _Converter.Save(True, True)
        Catch SaveEx As Exception
            ' Die Meldung wird auch ohne Notsicherung gezeigt.
        End Try
        _Converter.Messenger.Message(904).Show(ex.Message)
        _Converter.Dispose()
        End
    End Sub

End Module
