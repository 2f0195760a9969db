'''<summary>
'''Typisiertes DataSet der Basisdatenbank (GALLEREL-1Database.xml): Datenbankversion, Mandantenliste
'''und Lohnarten-Überleitung. In der Art der dtsSession-Designerdateien, aber nur mit den Elementen,
'''die das Programm verwendet.
'''</summary>
<Global.System.Serializable(),
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),
 Global.System.Xml.Serialization.XmlRootAttribute("dtsConverterBase")>
Partial Public Class dtsConverterBase
    Inherits Global.System.Data.DataSet

    Private tabletabDataBaseVersion As tabDataBaseVersionDataTable

    Private tabletabMandateList As tabMandateListDataTable

    Private tabletabWageMappings As tabWageMappingsDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    Public ReadOnly Property tabDataBaseVersion() As tabDataBaseVersionDataTable
        Get
            Return Me.tabletabDataBaseVersion
        End Get
    End Property

    Public ReadOnly Property tabMandateList() As tabMandateListDataTable
        Get
            Return Me.tabletabMandateList
        End Get
    End Property

    Public ReadOnly Property tabWageMappings() As tabWageMappingsDataTable
        Get
            Return Me.tabletabWageMappings
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dtsConverterBase = CType(MyBase.Clone, dtsConverterBase)
        cln.InitVars()
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tabletabDataBaseVersion = CType(MyBase.Tables("tabDataBaseVersion"), tabDataBaseVersionDataTable)
        If Me.tabletabDataBaseVersion IsNot Nothing Then Me.tabletabDataBaseVersion.InitVars()
        Me.tabletabMandateList = CType(MyBase.Tables("tabMandateList"), tabMandateListDataTable)
        If Me.tabletabMandateList IsNot Nothing Then Me.tabletabMandateList.InitVars()
        Me.tabletabWageMappings = CType(MyBase.Tables("tabWageMappings"), tabWageMappingsDataTable)
        If Me.tabletabWageMappings IsNot Nothing Then Me.tabletabWageMappings.InitVars()
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "dtsConverterBase"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dtsConverterBase.xsd"
        Me.EnforceConstraints = True
        Me.tabletabDataBaseVersion = New tabDataBaseVersionDataTable()
        MyBase.Tables.Add(Me.tabletabDataBaseVersion)
        Me.tabletabMandateList = New tabMandateListDataTable()
        MyBase.Tables.Add(Me.tabletabMandateList)
        Me.tabletabWageMappings = New tabWageMappingsDataTable()
        MyBase.Tables.Add(Me.tabletabWageMappings)
    End Sub

    ''' <summary>
    ''' Legt eine Spalte an; DefaultValue Nothing lässt den Vorgabewert DBNull.
    ''' </summary>
    Private Shared Function AddColumn(ByVal Table As Global.System.Data.DataTable, ByVal Name As String, ByVal DataType As Global.System.Type, ByVal DefaultValue As Object) As Global.System.Data.DataColumn
        Dim Column As New Global.System.Data.DataColumn(Name, DataType, Nothing, Global.System.Data.MappingType.Element)
        If DefaultValue IsNot Nothing Then Column.DefaultValue = DefaultValue
        Table.Columns.Add(Column)
        Return Column
    End Function

    ''' <summary>
    ''' Macht die Spalte zum automatisch hochgezählten Primärschlüssel.
    ''' </summary>
    Private Shared Sub SetAutoIncrementKey(ByVal Table As Global.System.Data.DataTable, ByVal Column As Global.System.Data.DataColumn)
        Table.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Column}, True))
        Column.AutoIncrement = True
        Column.AllowDBNull = False
        Column.Unique = True
    End Sub

    '''<summary>
    '''Tabelle der Datenbankversion (eine Zeile).
    '''</summary>
    <Global.System.Serializable()>
    Partial Public Class tabDataBaseVersionDataTable
        Inherits Global.System.Data.TypedTableBase(Of tabDataBaseVersionRow)

        Private columnVersion As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "tabDataBaseVersion"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property VersionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVersion
            End Get
        End Property

        Public Function AddtabDataBaseVersionRow(ByVal Version As String) As tabDataBaseVersionRow
            Dim row As tabDataBaseVersionRow = CType(Me.NewRow, tabDataBaseVersionRow)
            row.Version = Version
            Me.Rows.Add(row)
            Return row
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tabDataBaseVersionDataTable = CType(MyBase.Clone, tabDataBaseVersionDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tabDataBaseVersionDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnVersion = MyBase.Columns("Version")
        End Sub

        Private Sub InitClass()
            Me.columnVersion = AddColumn(Me, "Version", GetType(String), Nothing)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tabDataBaseVersionRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tabDataBaseVersionRow)
        End Function
    End Class

    '''<summary>
    '''Liste der Mandanten. MandateID wird beim Hinzufügen der Zeile vergeben.
    '''</summary>
    <Global.System.Serializable()>
    Partial Public Class tabMandateListDataTable
        Inherits Global.System.Data.TypedTableBase(Of tabMandateListRow)

        Private columnMandateID As Global.System.Data.DataColumn

        Private columnMandateNo As Global.System.Data.DataColumn

        Private columnMandateName As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "tabMandateList"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property MandateIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMandateID
            End Get
        End Property

        Public ReadOnly Property MandateNoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMandateNo
            End Get
        End Property

        Public ReadOnly Property MandateNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMandateName
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Public Sub AddtabMandateListRow(ByVal row As tabMandateListRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewtabMandateListRow() As tabMandateListRow
            Return CType(Me.NewRow, tabMandateListRow)
        End Function

        Public Function FindByMandateID(ByVal MandateID As Integer) As tabMandateListRow
            Return CType(Me.Rows.Find(New Object() {MandateID}), tabMandateListRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tabMandateListDataTable = CType(MyBase.Clone, tabMandateListDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tabMandateListDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnMandateID = MyBase.Columns("MandateID")
            Me.columnMandateNo = MyBase.Columns("MandateNo")
            Me.columnMandateName = MyBase.Columns("MandateName")
        End Sub

        Private Sub InitClass()
            Me.columnMandateID = AddColumn(Me, "MandateID", GetType(Integer), Nothing)
            Me.columnMandateNo = AddColumn(Me, "MandateNo", GetType(Integer), Nothing)
            Me.columnMandateName = AddColumn(Me, "MandateName", GetType(String), Nothing)
            SetAutoIncrementKey(Me, Me.columnMandateID)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tabMandateListRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tabMandateListRow)
        End Function
    End Class

    '''<summary>
    '''Lohnarten-Überleitung: Abrechnungsposition (je Aushilfe/Mitarbeiter, gültig ab Monat/Jahr) auf
    '''Addison-Lohnart. Die Vorgabewerte machen im Raster angelegte Zeilen gültig.
    '''</summary>
    <Global.System.Serializable()>
    Partial Public Class tabWageMappingsDataTable
        Inherits Global.System.Data.TypedTableBase(Of tabWageMappingsRow)

        Private columnWageMappingID As Global.System.Data.DataColumn

        Private columnPositionName As Global.System.Data.DataColumn

        Private columnTemporaryCoworker As Global.System.Data.DataColumn

        Private columnValidFromMonth As Global.System.Data.DataColumn

        Private columnValidFromYear As Global.System.Data.DataColumn

        Private columnLANo As Global.System.Data.DataColumn

        Private columnLANoNegativeValues As Global.System.Data.DataColumn

        Private columnNeedsAmount As Global.System.Data.DataColumn

        Private columnNeedsHours As Global.System.Data.DataColumn

        Private columnNeedsDays As Global.System.Data.DataColumn

        Private columnIgnore As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New()
            Me.TableName = "tabWageMappings"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public ReadOnly Property WageMappingIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWageMappingID
            End Get
        End Property

        Public ReadOnly Property PositionNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPositionName
            End Get
        End Property

        Public ReadOnly Property TemporaryCoworkerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTemporaryCoworker
            End Get
        End Property

        Public ReadOnly Property ValidFromMonthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValidFromMonth
            End Get
        End Property

        Public ReadOnly Property ValidFromYearColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValidFromYear
            End Get
        End Property

        Public ReadOnly Property LANoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLANo
            End Get
        End Property

        Public ReadOnly Property LANoNegativeValuesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLANoNegativeValues
            End Get
        End Property

        Public ReadOnly Property NeedsAmountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNeedsAmount
            End Get
        End Property

        Public ReadOnly Property NeedsHoursColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNeedsHours
            End Get
        End Property

        Public ReadOnly Property NeedsDaysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNeedsDays
            End Get
        End Property

        Public ReadOnly Property IgnoreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIgnore
            End Get
        End Property

        Public Sub AddtabWageMappingsRow(ByVal row As tabWageMappingsRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewtabWageMappingsRow() As tabWageMappingsRow
            Return CType(Me.NewRow, tabWageMappingsRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As tabWageMappingsDataTable = CType(MyBase.Clone, tabWageMappingsDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New tabWageMappingsDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnWageMappingID = MyBase.Columns("WageMappingID")
            Me.columnPositionName = MyBase.Columns("PositionName")
            Me.columnTemporaryCoworker = MyBase.Columns("TemporaryCoworker")
            Me.columnValidFromMonth = MyBase.Columns("ValidFromMonth")
            Me.columnValidFromYear = MyBase.Columns("ValidFromYear")
            Me.columnLANo = MyBase.Columns("LANo")
            Me.columnLANoNegativeValues = MyBase.Columns("LANoNegativeValues")
            Me.columnNeedsAmount = MyBase.Columns("NeedsAmount")
            Me.columnNeedsHours = MyBase.Columns("NeedsHours")
            Me.columnNeedsDays = MyBase.Columns("NeedsDays")
            Me.columnIgnore = MyBase.Columns("Ignore")
        End Sub

        Private Sub InitClass()
            Me.columnWageMappingID = AddColumn(Me, "WageMappingID", GetType(Integer), Nothing)
            Me.columnPositionName = AddColumn(Me, "PositionName", GetType(String), "")
            Me.columnTemporaryCoworker = AddColumn(Me, "TemporaryCoworker", GetType(Boolean), False)
            Me.columnValidFromMonth = AddColumn(Me, "ValidFromMonth", GetType(Integer), 0)
            Me.columnValidFromYear = AddColumn(Me, "ValidFromYear", GetType(Integer), 0)
            Me.columnLANo = AddColumn(Me, "LANo", GetType(Integer), 0)
            Me.columnLANoNegativeValues = AddColumn(Me, "LANoNegativeValues", GetType(Integer), 0)
            Me.columnNeedsAmount = AddColumn(Me, "NeedsAmount", GetType(Boolean), False)
            Me.columnNeedsHours = AddColumn(Me, "NeedsHours", GetType(Boolean), False)
            Me.columnNeedsDays = AddColumn(Me, "NeedsDays", GetType(Boolean), False)
            Me.columnIgnore = AddColumn(Me, "Ignore", GetType(Boolean), False)
            SetAutoIncrementKey(Me, Me.columnWageMappingID)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tabWageMappingsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tabWageMappingsRow)
        End Function
    End Class

    '''<summary>
    '''Zeile der Tabelle tabDataBaseVersion.
    '''</summary>
    Partial Public Class tabDataBaseVersionRow
        Inherits Global.System.Data.DataRow

        Private tabletabDataBaseVersion As tabDataBaseVersionDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletabDataBaseVersion = CType(Me.Table, tabDataBaseVersionDataTable)
        End Sub

        Public Property Version() As String
            Get
                Return CType(Me(Me.tabletabDataBaseVersion.VersionColumn), String)
            End Get
            Set(value As String)
                Me(Me.tabletabDataBaseVersion.VersionColumn) = value
            End Set
        End Property
    End Class

    '''<summary>
    '''Zeile der Tabelle tabMandateList.
    '''</summary>
    Partial Public Class tabMandateListRow
        Inherits Global.System.Data.DataRow

        Private tabletabMandateList As tabMandateListDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletabMandateList = CType(Me.Table, tabMandateListDataTable)
        End Sub

        Public Property MandateID() As Integer
            Get
                Return CType(Me(Me.tabletabMandateList.MandateIDColumn), Integer)
            End Get
            Set(value As Integer)
                Me(Me.tabletabMandateList.MandateIDColumn) = value
            End Set
        End Property

        Public Property MandateNo() As Integer
            Get
                Return CType(Me(Me.tabletabMandateList.MandateNoColumn), Integer)
            End Get
            Set(value As Integer)
                Me(Me.tabletabMandateList.MandateNoColumn) = value
            End Set
        End Property

        Public Property MandateName() As String
            Get
                Return CType(Me(Me.tabletabMandateList.MandateNameColumn), String)
            End Get
            Set(value As String)
                Me(Me.tabletabMandateList.MandateNameColumn) = value
            End Set
        End Property
    End Class

    '''<summary>
    '''Zeile der Tabelle tabWageMappings.
    '''</summary>
    Partial Public Class tabWageMappingsRow
        Inherits Global.System.Data.DataRow

        Private tabletabWageMappings As tabWageMappingsDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabletabWageMappings = CType(Me.Table, tabWageMappingsDataTable)
        End Sub

        Public Property WageMappingID() As Integer
            Get
                Return CType(Me(Me.tabletabWageMappings.WageMappingIDColumn), Integer)
            End Get
            Set(value As Integer)
                Me(Me.tabletabWageMappings.WageMappingIDColumn) = value
            End Set
        End Property

        Public Property PositionName() As String
            Get
                Return CType(Me(Me.tabletabWageMappings.PositionNameColumn), String)
            End Get
            Set(value As String)
                Me(Me.tabletabWageMappings.PositionNameColumn) = value
            End Set
        End Property

        Public Property TemporaryCoworker() As Boolean
            Get
                Return CType(Me(Me.tabletabWageMappings.TemporaryCoworkerColumn), Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tabletabWageMappings.TemporaryCoworkerColumn) = value
            End Set
        End Property

        Public Property ValidFromMonth() As Integer
            Get
                Return CType(Me(Me.tabletabWageMappings.ValidFromMonthColumn), Integer)
            End Get
            Set(value As Integer)
                Me(Me.tabletabWageMappings.ValidFromMonthColumn) = value
            End Set
        End Property

        Public Property ValidFromYear() As Integer
            Get
                Return CType(Me(Me.tabletabWageMappings.ValidFromYearColumn), Integer)
            End Get
            Set(value As Integer)
                Me(Me.tabletabWageMappings.ValidFromYearColumn) = value
            End Set
        End Property

        Public Property LANo() As Integer
            Get
                Return CType(Me(Me.tabletabWageMappings.LANoColumn), Integer)
            End Get
            Set(value As Integer)
                Me(Me.tabletabWageMappings.LANoColumn) = value
            End Set
        End Property

        Public Property LANoNegativeValues() As Integer
            Get
                Return CType(Me(Me.tabletabWageMappings.LANoNegativeValuesColumn), Integer)
            End Get
            Set(value As Integer)
                Me(Me.tabletabWageMappings.LANoNegativeValuesColumn) = value
            End Set
        End Property

        Public Property NeedsAmount() As Boolean
            Get
                Return CType(Me(Me.tabletabWageMappings.NeedsAmountColumn), Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tabletabWageMappings.NeedsAmountColumn) = value
            End Set
        End Property

        Public Property NeedsHours() As Boolean
            Get
                Return CType(Me(Me.tabletabWageMappings.NeedsHoursColumn), Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tabletabWageMappings.NeedsHoursColumn) = value
            End Set
        End Property

        Public Property NeedsDays() As Boolean
            Get
                Return CType(Me(Me.tabletabWageMappings.NeedsDaysColumn), Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tabletabWageMappings.NeedsDaysColumn) = value
            End Set
        End Property

        Public Property Ignore() As Boolean
            Get
                Return CType(Me(Me.tabletabWageMappings.IgnoreColumn), Boolean)
            End Get
            Set(value As Boolean)
                Me(Me.tabletabWageMappings.IgnoreColumn) = value
            End Set
        End Property
    End Class

End Class
