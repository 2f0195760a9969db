' Stand-in for Microsoft Excel: Workbooks, Workbook and Sheets of the Excel object model. Workbooks
' are read with ExcelDataReader and never written.

''' <summary>
''' The open workbooks of an Application, counted from 1.
''' </summary>
Public Class Workbooks

    Private ReadOnly _Application As Application
    Private ReadOnly _Items As New List(Of Workbook)
    Private _Added As Integer = 0

    Friend Sub New(Application As Application)
        MyBase.New()

        _Application = Application

    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return _Items.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Integer) As Workbook
        Get
            Return _Items(Index - 1)
        End Get
    End Property

    Friend Property Active As Workbook = Nothing

    ''' <summary>
    ''' Reads the values of all sheets (numbers as Double, text as String, dates as Date, booleans
    ''' as Boolean). Throws, as Excel does, when the file can't be read as a workbook.
    ''' </summary>
    Public Function Open(FileName As String) As Workbook
        Dim Book As New Workbook(Me, FileName)
        Using Stream As IO.FileStream = IO.File.Open(FileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            Using Reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(Stream)
                Do
                    Dim Sheet As New Worksheet(Book, Reader.Name)
                    Dim Row As Integer = 0
                    While Reader.Read()
                        Row += 1
                        For Column As Integer = 1 To Reader.FieldCount
                            Sheet.SetValue(Row, Column, Reader.GetValue(Column - 1))
                        Next
                    End While
                    Book.Worksheets.Add(Sheet)
                Loop While Reader.NextResult()
            End Using
        End Using
        _Items.Add(Book)
        Book.Activate()
        Return Book
    End Function

    ''' <summary>
    ''' A new empty workbook with one sheet, named as a German Excel names them.
    ''' </summary>
    Public Function Add() As Workbook
        _Added += 1
        Dim Book As New Workbook(Me, "Mappe" & _Added.ToString)
        Book.Worksheets.Add(New Worksheet(Book, "Tabelle1"))
        _Items.Add(Book)
        Book.Activate()
        Return Book
    End Function

    Friend Sub Remove(Book As Workbook)
        _Items.Remove(Book)
        If Active Is Book Then
            Active = _Items.LastOrDefault
        End If
    End Sub

End Class

''' <summary>
''' An open workbook: the path it was opened from and its sheets.
''' </summary>
Public Class Workbook

    Private ReadOnly _Workbooks As Workbooks
    Private ReadOnly _FullName As String
    Private ReadOnly _Worksheets As New Sheets

    Friend Sub New(Workbooks As Workbooks, FullName As String)
        MyBase.New()

        _Workbooks = Workbooks
        _FullName = FullName

    End Sub

    Public ReadOnly Property FullName As String
        Get
            Return _FullName
        End Get
    End Property

    Public ReadOnly Property Worksheets As Sheets
        Get
            Return _Worksheets
        End Get
    End Property

    ''' <summary>
    ''' The sheet last activated, else the first.
    ''' </summary>
    Friend Property ActiveSheet As Worksheet
        Get
            If _ActiveSheet Is Nothing Then Return _Worksheets(1)
            Return _ActiveSheet
        End Get
        Set(value As Worksheet)
            _ActiveSheet = value
        End Set
    End Property
    Private _ActiveSheet As Worksheet = Nothing

    Public Sub Activate()
        _Workbooks.Active = Me
    End Sub

    ''' <summary>
    ''' Closes the workbook. The file is never written, whatever SaveChanges says.
    ''' </summary>
    Public Sub Close(Optional SaveChanges As Object = Nothing)
        _Workbooks.Remove(Me)
    End Sub

End Class

''' <summary>
''' The sheets of a workbook, counted from 1.
''' </summary>
Public Class Sheets

    Private ReadOnly _Items As New List(Of Worksheet)

    Public ReadOnly Property Count As Integer
        Get
            Return _Items.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Integer) As Worksheet
        Get
            Return _Items(Index - 1)
        End Get
    End Property

    Friend Sub Add(Sheet As Worksheet)
        _Items.Add(Sheet)
    End Sub

End Class
