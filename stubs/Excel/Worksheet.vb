' Stand-in for Microsoft Excel: Worksheet and PageSetup of the Excel object model. A sheet keeps
' only its cells' values.

''' <summary>
''' A sheet of a workbook. Rows and columns count from 1.
''' </summary>
Public Class Worksheet

    Friend Const MaxRows As Integer = 1048576
    Friend Const MaxColumns As Integer = 16384

    Private ReadOnly _Workbook As Workbook
    Private ReadOnly _Name As String
    Private ReadOnly _Values As New Dictionary(Of Long, Object)
    Private ReadOnly _PageSetup As New PageSetup

    Friend Sub New(Workbook As Workbook, Name As String)
        MyBase.New()

        _Workbook = Workbook
        _Name = Name

    End Sub

    Public ReadOnly Property Name As String
        Get
            Return _Name
        End Get
    End Property

    Public ReadOnly Property PageSetup As PageSetup
        Get
            Return _PageSetup
        End Get
    End Property

    ''' <summary>
    ''' Cell1 and Cell2 are "A1"-style addresses ("A1" or "A1:C3") or ranges; with both, the range
    ''' spans from one to the other.
    ''' </summary>
    Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
        Get
            Dim First As Range = ToRange(Cell1)
            Dim Last As Range = If(Cell2 Is Nothing, First, ToRange(Cell2))
            Dim Row As Integer = Math.Min(First.Row, Last.Row)
            Dim Column As Integer = Math.Min(First.Column, Last.Column)
            Return New Range(Me, Row, Column,
                             Math.Max(First.Row + First.RowCount, Last.Row + Last.RowCount) - Row,
                             Math.Max(First.Column + First.ColumnCount, Last.Column + Last.ColumnCount) - Column)
        End Get
    End Property

    Public ReadOnly Property Cells(Row As Integer, Column As Integer) As Range
        Get
            Return New Range(Me, Row, Column, 1, 1)
        End Get
    End Property

    Public ReadOnly Property Columns(Index As Integer) As Range
        Get
            Return New Range(Me, 1, Index, MaxRows, 1)
        End Get
    End Property

    Public Sub Activate()
        _Workbook.ActiveSheet = Me
        _Workbook.Activate()
    End Sub

    Private Function ToRange(Cell As Object) As Range
        If TypeOf Cell Is Range Then Return DirectCast(Cell, Range)
        Dim Corners() As String = CStr(Cell).Replace("$", "").ToUpperInvariant.Split(":"c)
        Dim First() As Integer = ToRowAndColumn(Corners(0))
        Dim Last() As Integer = ToRowAndColumn(Corners(Corners.Length - 1))
        Return New Range(Me, First(0), First(1), Last(0) - First(0) + 1, Last(1) - First(1) + 1)
    End Function

    ''' <summary>
    ''' "B3" gives {3, 2}.
    ''' </summary>
    Private Shared Function ToRowAndColumn(Address As String) As Integer()
        Dim Column As Integer = 0
        Dim i As Integer = 0
        While i < Address.Length AndAlso Char.IsLetter(Address(i))
            Column = Column * 26 + AscW(Address(i)) - AscW("A"c) + 1
            i += 1
        End While
        Return {CInt(Address.Substring(i)), Column}
    End Function

    Friend Function GetValue(Row As Integer, Column As Integer) As Object
        Dim Value As Object = Nothing
        _Values.TryGetValue(CLng(Row) * 65536 + Column, Value)
        Return Value
    End Function

    ''' <summary>
    ''' Nothing or an empty text empties the cell.
    ''' </summary>
    Friend Sub SetValue(Row As Integer, Column As Integer, Value As Object)
        Dim Key As Long = CLng(Row) * 65536 + Column
        If Value Is Nothing OrElse Value Is DBNull.Value OrElse (TypeOf Value Is String AndAlso CStr(Value).Length = 0) Then
            _Values.Remove(Key)
        Else
            _Values(Key) = Value
        End If
    End Sub

    ''' <summary>
    ''' The last row holding a value, 0 for an empty sheet.
    ''' </summary>
    Friend ReadOnly Property LastRow As Integer
        Get
            Return If(_Values.Count = 0, 0, CInt(_Values.Keys.Max \ 65536))
        End Get
    End Property

    ''' <summary>
    ''' The last column holding a value, 0 for an empty sheet.
    ''' </summary>
    Friend ReadOnly Property LastColumn As Integer
        Get
            Return If(_Values.Count = 0, 0, _Values.Keys.Max(Function(Key) CInt(Key Mod 65536)))
        End Get
    End Property

End Class

''' <summary>
''' Page settings are kept; nothing prints them.
''' </summary>
Public Class PageSetup

    Public Property Orientation As XlPageOrientation = XlPageOrientation.xlPortrait

End Class
