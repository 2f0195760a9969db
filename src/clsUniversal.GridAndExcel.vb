' Exports a DataGridView's visible columns into a new, visible Excel workbook through COM interop.
' It also resolves the data field bound to a grid cell or form control, and finds or kills Excel
' processes. The export walks the grid columns in three passes: column formatting, the header row,
' then the cell values. Each pass uses a counter that advances only on visible columns, so hidden
' columns leave no gaps. GetExcelProcesses matches Excel processes to a user name, and
' IsExcelRunning and KillAllExcelInstances build on it.
Option Strict On
Option Explicit On

Imports ixnoviaUniversal
Imports System.Linq
Partial Friend Class clsUniversal

    ''' <summary>
    ''' Returns an integer from minimum to maximum inclusive. Rnd yields a value in [0,1), so Int of
    ''' the scaled product lies between 0 and maximum minus minimum. For minimum 3 and maximum 5 the
    ''' span is 3, and Rnd 0.9 gives Int(2.7) = 2, plus 3, which is 5.
    ''' </summary>
    Friend Shared Function GetRandom(minimum As Integer, maximum As Integer) As Integer
        Return CInt(Int((maximum - minimum + 1) * Rnd())) + minimum
    End Function
    ''' <summary>
    ''' Row 1 receives the header texts and the rows from 2 receive each cell's edited, formatted
    ''' value. LandScape only switches the sheet's page orientation.
    ''' </summary>
    Friend Shared Sub DataGridViewToExcel(Grid As DataGridView, LandScape As Boolean)
        Dim xlsApp As Microsoft.Office.Interop.Excel.Application = Nothing 'Excel.Application
        Dim xlsWBook As Microsoft.Office.Interop.Excel.Workbook = Nothing 'Workbook
        Dim xlsWSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing 'Worksheet
        ' R and C are reused by every pass; Excel cells and columns are 1-based, while the data
        ' array D below is filled from index 0.
        Dim R As Integer = 1
        Dim C As Integer = 1
        Dim D(,) As Object = Nothing
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Late-bound CreateObject starts a fresh Excel, and the cast to the interop type lets
            ' Option Strict accept the member calls.
            xlsApp = CType(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
            xlsWBook = xlsApp.Workbooks.Add()
            xlsWSheet = CType(xlsWBook.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)
            If LandScape Then
                xlsWSheet.PageSetup.Orientation = Microsoft.Office.Interop.Excel.XlPageOrientation.xlLandscape
            End If
            'Format normalerweise RechtsBündig
            C = 1
            ' C advances only for visible columns, so Excel column C is the C-th visible grid
            ' column, matching the header and data passes.
            For Each Column As DataGridViewColumn In Grid.Columns
                If Column.Visible Then
                    With CType(xlsWSheet.Columns(C), Microsoft.Office.Interop.Excel.Range)
                        .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                        ' Formatting keys on the name of the column's value type: dates get a
                        ' day.month.year format, strings left alignment, booleans centring, and
                        ' Double or Decimal two decimals with grouping; other types stay
                        ' right-aligned.
                        Select Case Column.ValueType.Name
                            Case "DateTime"
                                .NumberFormat = "dd.MM.yyyy"
                            Case "String"
                                .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignLeft
                            Case "Boolean"
                                .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                            Case "Double", "Decimal"
                                .NumberFormat = "#,##0.00"
                        End Select
                    End With
                    C += 1 'Zähler eine hoch
                End If
            Next
            'Kopfdaten setzen
            R = 1
            C = 1
            'Cell als Target
            For Each Column As DataGridViewColumn In Grid.Columns
                If Column.Visible Then
                    With CType(xlsWSheet.Cells(R, C), Microsoft.Office.Interop.Excel.Range)
                        'Header Aufbereiten
                        Dim S As String = Column.HeaderText
                        ' CRLF in header text becomes LF, the line break Excel uses inside a cell.
                        S = S.Replace(vbCrLf, vbLf)
                        .Value = S
                        .Interior.ColorIndex = 15
                        .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                        .Font.Bold = True
                    End With
                    C += 1 'Zähler eine hoch
                End If
            Next
            '===================================================================================
            If Grid.RowCount > 0 Then
                R = 0
                ' VB array bounds are upper indices, so D has RowCount+1 rows and ColumnCount+1
                ' columns. The block write below takes only its first RowCount by ColumnCount
                ' part, and slots past the visible columns stay empty.
                ReDim D(Grid.RowCount, Grid.ColumnCount)
                For Each R1 As DataGridViewRow In Grid.Rows
                    C = 0
                    For Each cItem As DataGridViewColumn In Grid.Columns
                        If cItem.Visible Then
                            Select Case cItem.ValueType.Name
                                Case "DateTime"
                                    Try
                                        ' EditedFormattedValue is the displayed value; converting
                                        ' it back to DateTime gives Excel a real date that the
                                        ' column's number format applies to, while text that does
                                        ' not parse is kept as shown.
                                        D(R, C) = Convert.ToDateTime(R1.Cells(cItem.Index).EditedFormattedValue)
                                    Catch ex As Exception
                                        D(R, C) = R1.Cells(cItem.Index).EditedFormattedValue
                                    End Try
                                Case "Boolean"
                                    ' Booleans export as "x" when true and as an empty cell
                                    ' otherwise.
                                    D(R, C) = ""
                                    If Convert.ToBoolean(R1.Cells(cItem.Index).EditedFormattedValue) Then D(R, C) = "x"
                                Case Else
                                    D(R, C) = R1.Cells(cItem.Index).EditedFormattedValue
                            End Select
                            C += 1
                        End If
                    Next
                    R += 1
                Next
                ' A single block assignment starting at A2 writes every value in one COM call
                ' rather than one call per cell.
                xlsWSheet.Range("A2").Resize(Grid.RowCount, Grid.ColumnCount).Value = D

                '===================================================================================
                'Optimale Breite setzen
                C = 1
                ' Any auto-fit failure is swallowed and the export carries on.
                Try
                    For Each c1 As DataGridViewColumn In Grid.Columns
                        If c1.Visible Then
                            CType(xlsWSheet.Columns(C), Microsoft.Office.Interop.Excel.Range).AutoFit
                            C += 1
                        End If
                    Next
                    ' The loop leaves C one past the last visible column, so stepping back gives
                    ' the visible column count, which is the right edge for the borders.
                    C -= 1
                Catch ex As Exception

                End Try

                'Rahmen ziehen
                R = Grid.Rows.Count + 1 'Kopfdaten
                If R < 1 Then R = 1
                If C < 1 Then C = 1 'Standardwerte
                Try
                    ' The range runs from A1 to row R and column C. With 10 grid rows and 4
                    ' visible columns, R is 11 and C is 4, giving A1:D11.
                    With xlsWSheet.Range(xlsWSheet.Cells(1, 1), xlsWSheet.Cells(R, C))
                        ' The outer edges and the inner vertical and horizontal lines all get thin
                        ' continuous borders, drawing a full grid around every table cell.
                        With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft)
                            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                            .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                        End With
                        With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                            .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                        End With
                        With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                            .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                        End With
                        With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight)
                            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                            .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                        End With
                        'Für Reihen und Spaltenumbrüche
                        With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical)
                            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                            .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                        End With
                        With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal)
                            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                            .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                        End With
                        .EntireRow.AutoFit
                    End With
                Catch ex As Exception
                End Try
            End If
            ' Excel is shown and activated only after data and formatting are in place; the
            ' instance stays open for the user.
            xlsApp.Visible = True
            xlsWBook.Activate()
            xlsWSheet.Activate()
            Cursor.Current = Cursors.Default
            ' Dropping the interop references and forcing a collection lets the runtime release
            ' the COM wrappers; Excel itself is not quit.
            D = Nothing
            xlsWSheet = Nothing
            xlsWBook = Nothing
            xlsApp = Nothing
            GC.Collect()
        Catch ex As Exception
            ' On failure the cursor is restored and the references are dropped before the
            ' exception goes to the caller.
            Cursor.Current = Cursors.Default
            xlsWSheet = Nothing
            xlsWBook = Nothing
            xlsApp = Nothing
            GC.Collect()
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Returns the data field behind a grid cell, grid column, TextBox, ComboBox or CheckBox,
    ''' testing the types in that order, and done skips the later tests once one matched. Any other
    ''' object yields an empty string, and so does an exception inside a step.
    ''' </summary>
    Friend Shared Function GetControlDataProperty(c As Object) As String
        Dim result As String = ""
        Dim done As Boolean = False
        Try
            If TypeOf c Is DataGridViewCell Then
                Dim Dc As DataGridViewCell = CType(c, DataGridViewCell)
                ' A cell reports the DataPropertyName of its owning column.
                result = Dc.DataGridView.Columns(Dc.ColumnIndex).DataPropertyName
                done = True
            End If
        Catch ex As Exception
            result = ""
        End Try
        If Not done Then
            Try
                If TypeOf c Is DataGridViewColumn Then
                    result = CType(c, DataGridViewColumn).DataPropertyName
                    done = True
                End If
            Catch ex As Exception
                result = ""
            End Try
        End If
        If Not done Then
            Try
                If TypeOf c Is TextBox Then
                    Dim TB As TextBox = CType(c, TextBox)
                    ' Only a binding on Text counts. Without one, done stays false, and the
                    ' remaining type tests cannot match a TextBox, so the result stays empty.
                    For Each bItem As Binding In TB.DataBindings
                        If bItem.PropertyName = "Text" Then
                            result = bItem.BindingMemberInfo.BindingField
                            done = True
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                result = ""
            End Try
        End If
        If Not done Then
            Try
                If TypeOf c Is ComboBox Then
                    Dim Cbo As ComboBox = CType(c, ComboBox)
                    done = True
                    If Not Cbo.DataBindings Is Nothing Then
                        result = ""
                        For Each bItem As Binding In Cbo.DataBindings
                            If bItem.PropertyName = "SelectedValue" Then
                                result = bItem.BindingMemberInfo.BindingField
                                Exit For
                            End If
                        Next
                    End If
                    ' Without a SelectedValue binding, the combo falls back to its ValueMember.
                    If result = "" Then
                        result = Cbo.ValueMember
                    End If
                End If
            Catch ex As Exception
                result = ""
            End Try
        End If
        If Not done Then
            Try
                If TypeOf c Is CheckBox Then
                    Dim Chk As CheckBox = CType(c, CheckBox)
                    done = True
                    If Not Chk.DataBindings Is Nothing Then
                        result = ""
                        For Each bItem As Binding In Chk.DataBindings
                            If bItem.PropertyName = "Checked" Then
                                result = bItem.BindingMemberInfo.BindingField
                                Exit For
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                result = ""
            End Try
        End If
        Return result
    End Function
    ''' <summary>
    ''' Win32 call that writes the id of the process owning a window into lpdwProcessId; its return
    ''' value is not used here.
    ''' </summary>
    Private Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hWnd As Integer, ByRef lpdwProcessId As IntPtr) As IntPtr

    ''' <summary>
    ''' Kills the exact process behind an interop Application by mapping its window handle Hwnd to a
    ''' process id, leaving other Excel instances running.
    ''' </summary>
    Friend Shared Sub KillExcelInstanceById(ByVal xlsApp As Microsoft.Office.Interop.Excel.Application)
        Dim procID As IntPtr
        GetWindowThreadProcessId(xlsApp.Hwnd, procID)
        Dim excelprocess As System.Diagnostics.Process
        excelprocess = System.Diagnostics.Process.GetProcessById(procID.ToInt32())
        excelprocess.Kill()
    End Sub


    ''' <summary>
    ''' Collects processes named Excel that belong to User; a blank or whitespace User returns an
    ''' empty list.
    ''' </summary>
    Friend Shared Function GetExcelProcesses(User As String) As List(Of Process)
        Dim result As New List(Of Process)
        If User.Trim.Length > 0 Then
            Dim pList() As Process = Process.GetProcessesByName("Excel")
            If Not pList Is Nothing And pList.Length > 0 Then
                For Each pItem As Process In pList
                    Dim bOK As Boolean = False
                    If Not pItem.StartInfo Is Nothing Then
                        Try
                            ' First test: an exact match on the start info user name. Any failure
                            ' just leaves the process unmatched.
                            If pItem.StartInfo.UserName = User Then
                                bOK = True
                            End If
                        Catch ex As Exception

                        End Try
                        If Not bOK Then
                            Try
                                pItem.StartInfo.LoadUserProfile = True
                                If Not pItem.StartInfo.EnvironmentVariables Is Nothing AndAlso Not pItem.StartInfo.EnvironmentVariables Is Nothing Then
                                    Dim UName As String = pItem.StartInfo.EnvironmentVariables("USERNAME")
                                    If Not UName Is Nothing AndAlso User.ToLower.EndsWith(UName.ToLower) Then
                                        bOK = True
                                    End If
                                End If
                            Catch ex As Exception

                            End Try
                        End If
                        If bOK Then
                            result.Add(pItem)
                        End If
                    End If
                Next

            End If

        End If
        Return result
    End Function
End Class 'clsUniversal
