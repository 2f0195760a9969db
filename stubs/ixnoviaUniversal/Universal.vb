' Stand-in for the maker's shared library ixnoviaUniversal (which can't be had): file name helper,
' grid and the splash screen interface with its version info, written from the program's callers.
Imports System.Windows.Forms

Namespace ixnoviaUniversal

    Public NotInheritable Class Files

        Public Class SplitFileNameResult
            ''' <summary>File name without extension.</summary>
            Public FileName As String = ""
            ''' <summary>Extension without the dot.</summary>
            Public Extension As String = ""
        End Class

        Private Sub New()
        End Sub

        ''' <summary>Splits a full file name (\ or / as separator) into name and extension.</summary>
        Public Shared Function SplitFileName(ByVal FullName As String) As SplitFileNameResult
            Dim Result As New SplitFileNameResult
            Dim Name As String = If(FullName, "")
            Dim Separator As Integer = Name.LastIndexOfAny(New Char() {"\"c, "/"c})
            If Separator >= 0 Then Name = Name.Substring(Separator + 1)
            Dim Dot As Integer = Name.LastIndexOf("."c)
            If Dot >= 0 Then
                Result.Extension = Name.Substring(Dot + 1)
                Name = Name.Substring(0, Dot)
            End If
            Result.FileName = Name
            Return Result
        End Function

    End Class

    ''' <summary>
    ''' DataGridView that, with OpenCombosOnCellMouseClick, opens the list of a combo box cell on the
    ''' first click.
    ''' </summary>
    Public Class DataGridview
        Inherits System.Windows.Forms.DataGridView

        Public Property OpenCombosOnCellMouseClick As Boolean = False

        Protected Overrides Sub OnCellMouseClick(ByVal e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseClick(e)
            If Not OpenCombosOnCellMouseClick OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            Dim Cell As DataGridViewCell = Rows(e.RowIndex).Cells(e.ColumnIndex)
            If TypeOf Cell Is DataGridViewComboBoxCell AndAlso Not Cell.ReadOnly Then
                CurrentCell = Cell
                BeginEdit(True)
                Dim Combo As ComboBox = TryCast(EditingControl, ComboBox)
                If Combo IsNot Nothing Then Combo.DroppedDown = True
            End If
        End Sub

    End Class

End Namespace

Namespace ixnoviaSplashScreen

    ''' <summary>What a program tells the splash screen about itself.</summary>
    Public Interface IdekodiSplashScreen
        ReadOnly Property DataBaseVersion As ixnoviaVersionInfo
        ReadOnly Property LicenceInfo As String
        ReadOnly Property ProductName As String
        ReadOnly Property ProgramVersion As ixnoviaVersionInfo
        ReadOnly Property ReleaseInfo As String
        ReadOnly Property SerialNo As String
    End Interface

    Public Class ixnoviaVersionInfo

        Private ReadOnly _Major As Integer
        Private ReadOnly _Minor As Integer
        Private ReadOnly _Build As Integer

        Public Sub New(ByVal Major As Integer, ByVal Minor As Integer, ByVal Build As Integer)
            _Major = Major
            _Minor = Minor
            _Build = Build
        End Sub

        ''' <summary>"Major.Minor.Build", e.g. "14.4.1".</summary>
        Public Function VersionString() As String
            Return _Major.ToString & "." & _Minor.ToString & "." & _Build.ToString
        End Function

    End Class

End Namespace
