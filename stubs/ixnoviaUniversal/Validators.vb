' Stand-in for the maker's shared library ixnoviaUniversal (which can't be had): the validators,
' written from the program's callers. Each checks a value given as text; GeneralMessage is the
' message ID the callers report when Validate fails.
Imports System.Globalization
Imports System.IO

Namespace ixnoviaUniversal.Validators

    Public MustInherit Class Validator

        Private ReadOnly _Name As String

        Protected Sub New(ByVal Name As String)
            _Name = Name
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _Name
            End Get
        End Property

        Public Property GeneralMessage As Integer = -1
        Public Property EmptyAllowed As Boolean = False

        ''' <summary>Trimmed value; empty passes only with EmptyAllowed, everything else is checked by IsValid.</summary>
        Public Function Validate(ByVal Value As String) As Boolean
            Dim Text As String = If(Value, "").Trim
            If Text.Length = 0 Then Return EmptyAllowed
            Return IsValid(Text)
        End Function

        Protected MustOverride Function IsValid(ByVal Text As String) As Boolean

    End Class

    ''' <summary>
    ''' A whole number that fits BasicType; 0 passes with ZeroAllowed (even outside the bounds) and
    ''' fails without it; any other value lies within LowerBound..UpperBound.
    ''' </summary>
    Public Class IntegerValidator
        Inherits Validator

        Public Sub New(ByVal Name As String)
            MyBase.New(Name)
        End Sub

        Public Property BasicType As Type = GetType(Integer)
        Public Property ZeroAllowed As Boolean = False
        Public Property LowerBound As Long = Long.MinValue
        Public Property UpperBound As Long = Long.MaxValue

        Protected Overrides Function IsValid(ByVal Text As String) As Boolean
            Dim Number As Long
            Try
                Number = Convert.ToInt64(Convert.ChangeType(Text, If(BasicType, GetType(Long)), CultureInfo.CurrentCulture))
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
                Return False
            End Try
            If Number = 0 Then Return ZeroAllowed
            Return Number >= LowerBound AndAlso Number <= UpperBound
        End Function

    End Class

    ''' <summary>
    ''' The same for decimal numbers in the current culture.
    ''' </summary>
    Public Class DecimalValidator
        Inherits Validator

        Public Sub New(ByVal Name As String)
            MyBase.New(Name)
        End Sub

        Public Property BasicType As Type = GetType(Decimal)
        Public Property ZeroAllowed As Boolean = False
        Public Property LowerBound As Double = Double.MinValue
        Public Property UpperBound As Double = Double.MaxValue

        Protected Overrides Function IsValid(ByVal Text As String) As Boolean
            Dim Number As Double
            Try
                Number = Convert.ToDouble(Convert.ChangeType(Text, If(BasicType, GetType(Decimal)), CultureInfo.CurrentCulture))
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
                Return False
            End Try
            If Number = 0 Then Return ZeroAllowed
            Return Number >= LowerBound AndAlso Number <= UpperBound
        End Function

    End Class

    ''' <summary>
    ''' A folder that exists.
    ''' </summary>
    Public Class PathValidator
        Inherits Validator

        Public Sub New(ByVal Name As String)
            MyBase.New(Name)
        End Sub

        Protected Overrides Function IsValid(ByVal Text As String) As Boolean
            Return Directory.Exists(Text)
        End Function

    End Class

End Namespace
