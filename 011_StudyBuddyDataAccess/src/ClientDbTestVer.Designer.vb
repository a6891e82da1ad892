'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Diagnostics.DebuggerStepThrough(), _
 Global.System.ComponentModel.ToolboxItem(True)> _
Public Class ClientDbTestVer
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
        Me.DataSetName = "ClientDbTestVer"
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
        Friend columnTestName As Global.System.Data.DataColumn
        Friend columnCreatedBy As Global.System.Data.DataColumn
        Friend columnEmail As Global.System.Data.DataColumn
        Friend columnDescription As Global.System.Data.DataColumn
        Friend columnDateOfCreation As Global.System.Data.DataColumn
        Friend columnIsDownloaded As Global.System.Data.DataColumn
        Friend columnTotalTime As Global.System.Data.DataColumn
        Friend columnOrganizationId As Global.System.Data.DataColumn
        Friend columnIsGeneralPublic As Global.System.Data.DataColumn
        Friend columnIsFree As Global.System.Data.DataColumn
        Friend columnLastDownloadDate As Global.System.Data.DataColumn
        Friend columnIsCombineAllModules As Global.System.Data.DataColumn
        Friend columnPrice As Global.System.Data.DataColumn

        Friend Sub New()
            MyBase.New("Table")
            Me.InitClass()
        End Sub

        Public Function FindByTestIdTestVer(ByVal TestId As System.Guid, ByVal TestVer As Integer) As _TableRow
            Return CType(Me.Rows.Find(New Object() {TestId, TestVer}), _TableRow)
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
            Me.columnTestName = New Global.System.Data.DataColumn("TestName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTestName)
            Me.columnCreatedBy = New Global.System.Data.DataColumn("CreatedBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCreatedBy)
            Me.columnEmail = New Global.System.Data.DataColumn("Email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEmail)
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDescription)
            Me.columnDateOfCreation = New Global.System.Data.DataColumn("DateOfCreation", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDateOfCreation)
            Me.columnIsDownloaded = New Global.System.Data.DataColumn("IsDownloaded", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIsDownloaded)
            Me.columnTotalTime = New Global.System.Data.DataColumn("TotalTime", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTotalTime)
            Me.columnOrganizationId = New Global.System.Data.DataColumn("OrganizationId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnOrganizationId)
            Me.columnIsGeneralPublic = New Global.System.Data.DataColumn("IsGeneralPublic", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIsGeneralPublic)
            Me.columnIsFree = New Global.System.Data.DataColumn("IsFree", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIsFree)
            Me.columnLastDownloadDate = New Global.System.Data.DataColumn("LastDownloadDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLastDownloadDate)
            Me.columnIsCombineAllModules = New Global.System.Data.DataColumn("IsCombineAllModules", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIsCombineAllModules)
            Me.columnPrice = New Global.System.Data.DataColumn("Price", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnPrice)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("ClientDbTestVerKey1", New Global.System.Data.DataColumn() {Me.columnTestId, Me.columnTestVer}, True))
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

        Public Property TestName() As String
            Get
                Return CType(Me(Me.table_Table.columnTestName), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnTestName) = value
            End Set
        End Property

        Public Property CreatedBy() As String
            Get
                Return CType(Me(Me.table_Table.columnCreatedBy), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnCreatedBy) = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return CType(Me(Me.table_Table.columnEmail), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnEmail) = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return CType(Me(Me.table_Table.columnDescription), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnDescription) = value
            End Set
        End Property

        Public Property DateOfCreation() As Date
            Get
                Return CType(Me(Me.table_Table.columnDateOfCreation), Date)
            End Get
            Set(ByVal value As Date)
                Me(Me.table_Table.columnDateOfCreation) = value
            End Set
        End Property

        Public Property IsDownloaded() As Boolean
            Get
                Return CType(Me(Me.table_Table.columnIsDownloaded), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.table_Table.columnIsDownloaded) = value
            End Set
        End Property

        Public Property TotalTime() As Integer
            Get
                Return CType(Me(Me.table_Table.columnTotalTime), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnTotalTime) = value
            End Set
        End Property

        Public Property OrganizationId() As Integer
            Get
                Return CType(Me(Me.table_Table.columnOrganizationId), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnOrganizationId) = value
            End Set
        End Property

        Public Property IsGeneralPublic() As Boolean
            Get
                Return CType(Me(Me.table_Table.columnIsGeneralPublic), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.table_Table.columnIsGeneralPublic) = value
            End Set
        End Property

        Public Property IsFree() As Boolean
            Get
                Return CType(Me(Me.table_Table.columnIsFree), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.table_Table.columnIsFree) = value
            End Set
        End Property

        Public Property LastDownloadDate() As Date
            Get
                Return CType(Me(Me.table_Table.columnLastDownloadDate), Date)
            End Get
            Set(ByVal value As Date)
                Me(Me.table_Table.columnLastDownloadDate) = value
            End Set
        End Property

        Public Property IsCombineAllModules() As Boolean
            Get
                Return CType(Me(Me.table_Table.columnIsCombineAllModules), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.table_Table.columnIsCombineAllModules) = value
            End Set
        End Property

        Public Property Price() As Double
            Get
                Return CType(Me(Me.table_Table.columnPrice), Double)
            End Get
            Set(ByVal value As Double)
                Me(Me.table_Table.columnPrice) = value
            End Set
        End Property
    End Class
End Class
