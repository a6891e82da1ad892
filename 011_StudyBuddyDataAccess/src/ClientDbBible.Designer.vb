'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Diagnostics.DebuggerStepThrough(), _
 Global.System.ComponentModel.ToolboxItem(True)> _
Public Class ClientDbBible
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
        Me.DataSetName = "ClientDbBible"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.table_Table = New _TableDataTable()
        Me.Tables.Add(Me.table_Table)
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class _TableDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Friend columnBookId As Global.System.Data.DataColumn
        Friend columnBook As Global.System.Data.DataColumn
        Friend columnChapters As Global.System.Data.DataColumn

        Friend Sub New()
            MyBase.New("Table")
            Me.InitClass()
        End Sub

        Public Function FindByBookId(ByVal BookId As Integer) As _TableRow
            Return CType(Me.Rows.Find(New Object() {BookId}), _TableRow)
        End Function

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New _TableDataTable()
        End Function

        Private Sub InitClass()
            Me.columnBookId = New Global.System.Data.DataColumn("BookId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnBookId)
            Me.columnBook = New Global.System.Data.DataColumn("Book", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnBook)
            Me.columnChapters = New Global.System.Data.DataColumn("Chapters", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnChapters)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("ClientDbBibleKey1", New Global.System.Data.DataColumn() {Me.columnBookId}, True))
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

        Public Property BookId() As Integer
            Get
                Return CType(Me(Me.table_Table.columnBookId), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnBookId) = value
            End Set
        End Property

        Public Property Book() As String
            Get
                Return CType(Me(Me.table_Table.columnBook), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnBook) = value
            End Set
        End Property

        Public Property Chapters() As Integer
            Get
                Return CType(Me(Me.table_Table.columnChapters), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnChapters) = value
            End Set
        End Property
    End Class
End Class
