' Stand-in for Microsoft Excel: the Application (an Excel instance) of the Excel object model,
' without COM. Its process is a placeholder that ends by itself when the program ends.

''' <summary>
''' An Excel instance. Real Excel runs as its own process, which the program ends by the id of
''' the instance's window (clsUniversal.KillExcelInstanceById), so each instance starts a
''' placeholder process standing for it; Hwnd is that process's id. The instance is shown by
''' writing the active workbook to standard output.
''' </summary>
<System.Runtime.InteropServices.ProgId("Excel.Application")>
Public Class Application

    Private ReadOnly _Workbooks As Workbooks
    Private ReadOnly _Placeholder As Process
    Private _Visible As Boolean = False

    Public Sub New()
        MyBase.New()

        _Workbooks = New Workbooks(Me)
        Dim Info As New ProcessStartInfo("tail", "--pid=" & Process.GetCurrentProcess.Id.ToString & " -f /dev/null")
        Info.UseShellExecute = False
        _Placeholder = Process.Start(Info)

    End Sub

    Public ReadOnly Property Workbooks As Workbooks
        Get
            Return _Workbooks
        End Get
    End Property

    Public Property ShowWindowsInTaskbar As Boolean = True

    Public ReadOnly Property Hwnd As Integer
        Get
            Return _Placeholder.Id
        End Get
    End Property

    ''' <summary>
    ''' Setting True shows the active workbook: its full name, the active sheet's name and that
    ''' sheet's used cells row by row, tab-separated.
    ''' </summary>
    Public Property Visible As Boolean
        Get
            Return _Visible
        End Get
        Set(value As Boolean)
            _Visible = value
            If value AndAlso _Workbooks.Active IsNot Nothing Then
                Dim Sheet As Worksheet = _Workbooks.Active.ActiveSheet
                Console.WriteLine(_Workbooks.Active.FullName)
                Console.WriteLine(Sheet.Name)
                For Row As Integer = 1 To Sheet.LastRow
                    Dim Cells As New List(Of String)
                    For Column As Integer = 1 To Sheet.LastColumn
                        Cells.Add(Convert.ToString(Sheet.GetValue(Row, Column)))
                    Next
                    Console.WriteLine(String.Join(vbTab, Cells))
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Closes all workbooks without saving. The process stays until it is ended by its id or the
    ''' program ends.
    ''' </summary>
    Public Sub Quit()
        While _Workbooks.Count > 0
            _Workbooks(1).Close(False)
        End While
    End Sub

End Class
