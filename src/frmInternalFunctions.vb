''' <summary>
''' Debugging dialog for a converter and its session. It opens frmInternalTables modally on either
''' dataset, renumbers the session's mapping rows, unlocks the converter's XML files and writes
''' dataset schemas to a folder the user picks. The session is read from the converter once, in the
''' constructor. Buttons that need the session show message 765 and stop when it was Nothing at that
''' point.
''' </summary>
Friend Class frmInternalFunctions
    Private Enum DataSetTypes
        ConverterBase
        Session
    End Enum

#Region " Windows Form Designer generated code "

    Friend Sub New(Converter As clsConverterBase)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        TopLevel = True
        CenterToScreen()

        _Converter = Converter
        ' Cached once and never refreshed here, so a session the converter creates later is not
        ' seen by this form.
        _Session = _Converter.Session

    End Sub

    Private _Converter As clsConverterBase = Nothing
    Private _Session As clsSession = Nothing

    Private Sub ButtonShowBaseDataSet_Click(sender As Object, e As EventArgs) Handles ButtonShowBaseDataSet.Click

        Dim myFormInternalTables As frmInternalTables

        myFormInternalTables = New frmInternalTables(DataSetToShow:=_Converter.DataSet)
        myFormInternalTables.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so Dispose is called
        ' explicitly to release it.
        myFormInternalTables.Close()
        myFormInternalTables.Dispose()

    End Sub

    Private Sub ButtonShowSessionDataset_Click(sender As Object, e As EventArgs) Handles ButtonShowSessionDataset.Click

        Dim myFormInternalTables As frmInternalTables

        If _Session IsNot Nothing Then

            myFormInternalTables = New frmInternalTables(DataSetToShow:=_Session.DataSet)
            myFormInternalTables.ShowDialog()
            myFormInternalTables.Close()
            myFormInternalTables.Dispose()

        Else

            _Converter.Messenger.Message(765).Show()

        End If

    End Sub

    Private Sub ButtonSetPersonalNoMappings_Click(sender As Object, e As EventArgs) Handles ButtonSetPersonalNoMappings.Click

        Dim myCounter As Integer = 0

        If _Session Is Nothing Then
            _Converter.Messenger.Message(765).Show()
            Exit Sub
        End If
        ' Numbers rows 1..n in the table's enumeration order; with three rows, the mapping values
        ' become 1, 2 and 3, overwriting earlier values.
        For Each myRow As dtsSession.tabPersonalNoMappingsRow In _Session.DataSet.tabPersonalNoMappings

            myCounter += 1

            myRow.PersonalNoAddison = myCounter
            ' Accepting each row marks it Unchanged, so the renumbering does not appear as a
            ' pending change in the session dataset.
            myRow.AcceptChanges()

        Next

    End Sub

    Private Sub ButtonSetCostCenterMappings_Click(sender As Object, e As EventArgs) Handles ButtonSetCostCenterMappings.Click

        Dim myCounter As Integer = 0

        If _Session Is Nothing Then
            _Converter.Messenger.Message(765).Show()
            Exit Sub
        End If
        ' Same numbering as the personal number mappings, applied to the cost center table.
        For Each myRow As dtsSession.tabCostCenterMappingsRow In _Session.DataSet.tabCostCenterMappings

            myCounter += 1

            myRow.CostCenterAddison = myCounter
            myRow.AcceptChanges()

        Next

    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        DialogResult = DialogResult.OK
        Close()

    End Sub

    Private Sub frmInternalFunctions_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        LabelDatabasePath.Text = _Converter.DataPath

    End Sub

    Private Sub ButtonUnlockXMLFiles_Click(sender As Object, e As EventArgs) Handles ButtonUnlockXMLFiles.Click

        ' Message 780 is shown after the unlock call returns, without checking any result.
        _Converter.XMLUnlock()
        _Converter.Messenger.Message(780).Show()

    End Sub

    Private Sub ButtonExportBaseDataSetSchema_Click(sender As Object, e As EventArgs) Handles ButtonExportBaseDataSetSchema.Click
        ExportDatasetForDoku(DataSetType:=DataSetTypes.ConverterBase)
    End Sub

    Private Sub ButtonExportSessionDataset_Click(sender As Object, e As EventArgs) Handles ButtonExportSessionDataset.Click
        ExportDatasetForDoku(DataSetType:=DataSetTypes.Session)
    End Sub

    Private Sub ExportDatasetForDoku(DataSetType As DataSetTypes)

        Dim myDatasetFilename As String = ""
        Dim myExportPathFilename As String = ""
        Dim myDataSet As DataSet = Nothing
        Dim myFolderBrowserDialog As New FolderBrowserDialog

        myFolderBrowserDialog.Description = "Exportverzeichnis festlegen"

        If myFolderBrowserDialog.ShowDialog = DialogResult.OK Then

            Select Case DataSetType

                Case DataSetTypes.ConverterBase

                    myDatasetFilename = "PRIVONOR_BaseExportForDoku.XML"

                    ' A new dtsConverterBase instance is written here, not _Converter.DataSet, so
                    ' the loaded data is not what gets exported.
                    myDataSet = New dtsConverterBase

                Case DataSetTypes.Session

                    myDatasetFilename = "PRIVONOR_SessionExportForDoku.XML"

                    myDataSet = New dtsSession

            End Select

            ' Joins the folder and the file name with a backslash.
            myExportPathFilename = myFolderBrowserDialog.SelectedPath & "\" & myDatasetFilename

            ' An existing export is deleted first, so a repeated export replaces the earlier file.
            If System.IO.File.Exists(myExportPathFilename) Then System.IO.File.Delete(myExportPathFilename)

            ' WriteSchema puts the inline XSD in front of the data, so the file documents the
            ' table structure.
            myDataSet.WriteXml(myExportPathFilename, XmlWriteMode.WriteSchema)

            myDataSet.Dispose()
            myDataSet = Nothing

            MsgBox("Das Dataset wurde unter dem Namen" & vbCrLf & myDatasetFilename & vbCrLf & "exportiert", vbOKOnly + vbInformation)

        End If

        ' Reached whether or not the user confirmed the folder, so the dialog is disposed in both
        ' cases.
        myFolderBrowserDialog.Dispose()

    End Sub

#End Region
End Class
