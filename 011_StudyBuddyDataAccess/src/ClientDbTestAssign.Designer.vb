'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Diagnostics.DebuggerStepThrough(), _
 Global.System.ComponentModel.ToolboxItem(True)> _
Public Class ClientDbTestAssign
    Inherits Global.System.Data.DataSet

    Private table_Table As _TableDataTable

    Public Sub New()
        MyBase.New()
        Me.InitClass()
    End Sub

    Public ReadOnly Property _Table() As _TableDataTable
        Get
            Return Me.table_Table
        End Get
    End Property

    Private Sub InitClass()
        Me.DataSetName = "ClientDbTestAssign"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.table_Table = New _TableDataTable()
        Me.Tables.Add(Me.table_Table)
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class _TableDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Friend columnUserId As Global.System.Data.DataColumn
        Friend columnTestId As Global.System.Data.DataColumn
        Friend columnTestVer As Global.System.Data.DataColumn
        Friend columnPresentStatus As Global.System.Data.DataColumn
        Friend columnTeacherId As Global.System.Data.DataColumn
        Friend columnTestLevel As Global.System.Data.DataColumn
        Friend columnTestDate As Global.System.Data.DataColumn
        Friend columnNbrToAsk As Global.System.Data.DataColumn
        Friend columnTimeDelay As Global.System.Data.DataColumn
        Friend columnOpenBookGoal As Global.System.Data.DataColumn
        Friend columnMidTermGoal As Global.System.Data.DataColumn
        Friend columnFinalsGoal As Global.System.Data.DataColumn
        Friend columnEmailModule As Global.System.Data.DataColumn
        Friend columnEmailTest As Global.System.Data.DataColumn
        Friend columnCombineModules As Global.System.Data.DataColumn

        Friend Sub New()
            MyBase.New("Table")
            Me.InitClass()
        End Sub

        Public Function FindByUserId(ByVal UserId As Integer) As _TableRow
            Return CType(Me.Rows.Find(New Object() {UserId}), _TableRow)
        End Function

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New _TableDataTable()
        End Function

        Private Sub InitClass()
            Me.columnUserId = New Global.System.Data.DataColumn("UserId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnUserId)
            Me.columnTestId = New Global.System.Data.DataColumn("TestId", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTestId)
            Me.columnTestVer = New Global.System.Data.DataColumn("TestVer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTestVer)
            Me.columnPresentStatus = New Global.System.Data.DataColumn("PresentStatus", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnPresentStatus)
            Me.columnTeacherId = New Global.System.Data.DataColumn("TeacherId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTeacherId)
            Me.columnTestLevel = New Global.System.Data.DataColumn("TestLevel", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTestLevel)
            Me.columnTestDate = New Global.System.Data.DataColumn("TestDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTestDate)
            Me.columnNbrToAsk = New Global.System.Data.DataColumn("NbrToAsk", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnNbrToAsk)
            Me.columnTimeDelay = New Global.System.Data.DataColumn("TimeDelay", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTimeDelay)
            Me.columnOpenBookGoal = New Global.System.Data.DataColumn("OpenBookGoal", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnOpenBookGoal)
            Me.columnMidTermGoal = New Global.System.Data.DataColumn("MidTermGoal", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMidTermGoal)
            Me.columnFinalsGoal = New Global.System.Data.DataColumn("FinalsGoal", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnFinalsGoal)
            Me.columnEmailModule = New Global.System.Data.DataColumn("EmailModule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEmailModule)
            Me.columnEmailTest = New Global.System.Data.DataColumn("EmailTest", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEmailTest)
            Me.columnCombineModules = New Global.System.Data.DataColumn("CombineModules", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCombineModules)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("ClientDbTestAssignKey1", New Global.System.Data.DataColumn() {Me.columnUserId}, True))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _TableRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_TableRow)
        End Function
    End Class

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class _TableRow
        Inherits Global.System.Data.DataRow

        Private table_Table As _TableDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.table_Table = CType(Me.Table, _TableDataTable)
        End Sub

        Public Property UserId() As Integer
            Get
                Return CType(Me(Me.table_Table.columnUserId), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnUserId) = value
            End Set
        End Property

        Public Property TestId() As System.Guid
            Get
                Return CType(Me(Me.table_Table.columnTestId), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.table_Table.columnTestId) = value
            End Set
        End Property

        Public Function IsTestIdNull() As Boolean
            Return Me.IsNull(Me.table_Table.columnTestId)
        End Function

        Public Property TestVer() As Integer
            Get
                Return CType(Me(Me.table_Table.columnTestVer), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnTestVer) = value
            End Set
        End Property

        Public Property PresentStatus() As Short
            Get
                Return CType(Me(Me.table_Table.columnPresentStatus), Short)
            End Get
            Set(ByVal value As Short)
                Me(Me.table_Table.columnPresentStatus) = value
            End Set
        End Property

        Public Property TeacherId() As Integer
            Get
                Return CType(Me(Me.table_Table.columnTeacherId), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnTeacherId) = value
            End Set
        End Property

        Public Property TestLevel() As Short
            Get
                Return CType(Me(Me.table_Table.columnTestLevel), Short)
            End Get
            Set(ByVal value As Short)
                Me(Me.table_Table.columnTestLevel) = value
            End Set
        End Property

        Public Property TestDate() As Date
            Get
                Return CType(Me(Me.table_Table.columnTestDate), Date)
            End Get
            Set(ByVal value As Date)
                Me(Me.table_Table.columnTestDate) = value
            End Set
        End Property

        Public Property NbrToAsk() As Short
            Get
                Return CType(Me(Me.table_Table.columnNbrToAsk), Short)
            End Get
            Set(ByVal value As Short)
                Me(Me.table_Table.columnNbrToAsk) = value
            End Set
        End Property

        Public Property TimeDelay() As Integer
            Get
                Return CType(Me(Me.table_Table.columnTimeDelay), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnTimeDelay) = value
            End Set
        End Property

        Public Property OpenBookGoal() As Single
            Get
                Return CType(Me(Me.table_Table.columnOpenBookGoal), Single)
            End Get
            Set(ByVal value As Single)
                Me(Me.table_Table.columnOpenBookGoal) = value
            End Set
        End Property

        Public Property MidTermGoal() As Single
            Get
                Return CType(Me(Me.table_Table.columnMidTermGoal), Single)
            End Get
            Set(ByVal value As Single)
                Me(Me.table_Table.columnMidTermGoal) = value
            End Set
        End Property

        Public Property FinalsGoal() As Single
            Get
                Return CType(Me(Me.table_Table.columnFinalsGoal), Single)
            End Get
            Set(ByVal value As Single)
                Me(Me.table_Table.columnFinalsGoal) = value
            End Set
        End Property

        Public Property EmailModule() As Boolean
            Get
                Return CType(Me(Me.table_Table.columnEmailModule), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.table_Table.columnEmailModule) = value
            End Set
        End Property

        Public Property EmailTest() As Boolean
            Get
                Return CType(Me(Me.table_Table.columnEmailTest), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.table_Table.columnEmailTest) = value
            End Set
        End Property

        Public Property CombineModules() As Boolean
            Get
                Return CType(Me(Me.table_Table.columnCombineModules), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.table_Table.columnCombineModules) = value
            End Set
        End Property
    End Class
End Class
