' Stand-in for Microsoft Excel: Range, Interior, Font and Border of the Excel object model. Formats
' are kept on the range; nothing draws them.

''' <summary>
''' A block of cells of a sheet, from its first cell (Row, Column) over RowCount rows and
''' ColumnCount columns.
''' </summary>
Public Class Range

    Private ReadOnly _Sheet As Worksheet
    Private ReadOnly _Row As Integer
    Private ReadOnly _Column As Integer
    Private ReadOnly _RowCount As Integer
    Private ReadOnly _ColumnCount As Integer
    Private ReadOnly _Interior As New Interior
    Private ReadOnly _Font As New Font
    Private ReadOnly _Borders As New Dictionary(Of XlBordersIndex, Border)

    Friend Sub New(Sheet As Worksheet, Row As Integer, Column As Integer, RowCount As Integer, ColumnCount As Integer)
        MyBase.New()

        _Sheet = Sheet
        _Row = Row
        _Column = Column
        _RowCount = RowCount
        _ColumnCount = ColumnCount

    End Sub

    Public ReadOnly Property Row As Integer
        Get
            Return _Row
        End Get
    End Property

    Public ReadOnly Property Column As Integer
        Get
            Return _Column
        End Get
    End Property

    Friend ReadOnly Property RowCount As Integer
        Get
            Return _RowCount
        End Get
    End Property

    Friend ReadOnly Property ColumnCount As Integer
        Get
            Return _ColumnCount
        End Get
    End Property

    ''' <summary>
    ''' Get: a single cell gives its value, several cells a two-dimensional array counting from 1 in
    ''' both dimensions (empty cells are Nothing). Set: a two-dimensional array is laid over the
    ''' range from its first cell, as far as both reach; any other value goes into every cell.
    ''' </summary>
    Public Property Value As Object
        Get
            If _RowCount = 1 AndAlso _ColumnCount = 1 Then
                Return _Sheet.GetValue(_Row, _Column)
            End If
            Dim Values(,) As Object = CType(Array.CreateInstance(GetType(Object), {_RowCount, _ColumnCount}, {1, 1}), Object(,))
            For R As Integer = 1 To _RowCount
                For C As Integer = 1 To _ColumnCount
                    Values(R, C) = _Sheet.GetValue(_Row + R - 1, _Column + C - 1)
                Next
            Next
            Return Values
        End Get
        Set(value As Object)
            Dim Values As Array = TryCast(value, Array)
            If Values IsNot Nothing AndAlso Values.Rank = 2 Then
                For R As Integer = 0 To Math.Min(_RowCount, Values.GetLength(0)) - 1
                    For C As Integer = 0 To Math.Min(_ColumnCount, Values.GetLength(1)) - 1
                        _Sheet.SetValue(_Row + R, _Column + C, Values.GetValue(Values.GetLowerBound(0) + R, Values.GetLowerBound(1) + C))
                    Next
                Next
            Else
                For R As Integer = 0 To _RowCount - 1
                    For C As Integer = 0 To _ColumnCount - 1
                        _Sheet.SetValue(_Row + R, _Column + C, value)
                    Next
                Next
            End If
        End Set
    End Property

    Public Function Resize(RowSize As Integer, ColumnSize As Integer) As Range
        Return New Range(_Sheet, _Row, _Column, RowSize, ColumnSize)
    End Function

    ''' <summary>
    ''' The cell in the sheet's last used row and last used column (A1 for an empty sheet).
    ''' </summary>
    Public Function SpecialCells(Type As XlCellType) As Range
        Return New Range(_Sheet, Math.Max(1, _Sheet.LastRow), Math.Max(1, _Sheet.LastColumn), 1, 1)
    End Function

    Public ReadOnly Property EntireRow As Range
        Get
            Return New Range(_Sheet, _Row, 1, _RowCount, Worksheet.MaxColumns)
        End Get
    End Property

    ''' <summary>
    ''' Nothing is drawn, so there is no width or height to fit.
    ''' </summary>
    Public Sub AutoFit()
    End Sub

    Public Property HorizontalAlignment As XlHAlign

    Public Property NumberFormat As String = "General"

    Public ReadOnly Property Interior As Interior
        Get
            Return _Interior
        End Get
    End Property

    Public ReadOnly Property Font As Font
        Get
            Return _Font
        End Get
    End Property

    Public ReadOnly Property Borders(Index As XlBordersIndex) As Border
        Get
            If Not _Borders.ContainsKey(Index) Then
                _Borders(Index) = New Border
            End If
            Return _Borders(Index)
        End Get
    End Property

End Class

Public Class Interior

    Public Property ColorIndex As Integer

End Class

Public Class Font

    Public Property Bold As Boolean

End Class

Public Class Border

    Public Property LineStyle As XlLineStyle
    Public Property Weight As XlBorderWeight

End Class
