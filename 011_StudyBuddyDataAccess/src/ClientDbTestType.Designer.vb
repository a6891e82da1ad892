'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Diagnostics.DebuggerStepThrough(), _
 Global.System.ComponentModel.ToolboxItem(True)> _
Public Class ClientDbTestType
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
        Me.DataSetName = "ClientDbTestType"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.table_Table = New _TableDataTable()
        Me.Tables.Add(Me.table_Table)
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class _TableDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Friend columnTestId As Global.System.Data.DataColumn
        Friend columnTestVer As Global.System.Data.DataColumn
        Friend columnTypeId As Global.System.Data.DataColumn

        Friend Sub New()
            MyBase.New("Table")
            Me.InitClass()
        End Sub

        Public Function FindByTestIdTestVerTypeId(ByVal TestId As System.Guid, ByVal TestVer As Integer, ByVal TypeId As Integer) As _TableRow
            Return CType(Me.Rows.Find(New Object() {TestId, TestVer, TypeId}), _TableRow)
        End Function

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New _TableDataTable()
        End Function

        Private Sub InitClass()
            Me.columnTestId = New Global.System.Data.DataColumn("TestId", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTestId)
            Me.columnTestVer = New Global.System.Data.DataColumn("TestVer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTestVer)
            Me.columnTypeId = New Global.System.Data.DataColumn("TypeId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTypeId)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("ClientDbTestTypeKey1", New Global.System.Data.DataColumn() {Me.columnTestId, Me.columnTestVer, Me.columnTypeId}, True))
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

        Public Property TestId() As System.Guid
            Get
                Return CType(Me(Me.table_Table.columnTestId), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.table_Table.columnTestId) = value
            End Set
        End Property

        Public Property TestVer() As Integer
            Get
                Return CType(Me(Me.table_Table.columnTestVer), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnTestVer) = value
            End Set
        End Property

        Public Property TypeId() As Integer
            Get
                Return CType(Me(Me.table_Table.columnTypeId), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnTypeId) = value
            End Set
        End Property
    End Class
End Class
