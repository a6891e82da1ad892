'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Diagnostics.DebuggerStepThrough(), _
 Global.System.ComponentModel.ToolboxItem(True)> _
Public Class ClientDbModuleVer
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
        Me.DataSetName = "ClientDbModuleVer"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.table_Table = New _TableDataTable()
        Me.Tables.Add(Me.table_Table)
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class _TableDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Friend columnModuleId As Global.System.Data.DataColumn
        Friend columnModuleVer As Global.System.Data.DataColumn
        Friend columnModuleName As Global.System.Data.DataColumn
        Friend columnModuleDesc As Global.System.Data.DataColumn
        Friend columnCreator As Global.System.Data.DataColumn
        Friend columnCreationDate As Global.System.Data.DataColumn
        Friend columnEmail As Global.System.Data.DataColumn
        Friend columnIsDownload As Global.System.Data.DataColumn
        Friend columnIsAllowRandom As Global.System.Data.DataColumn
        Friend columnDefaultPicture As Global.System.Data.DataColumn
        Friend columnOrganizationId As Global.System.Data.DataColumn
        Friend columnIsGeneralPublic As Global.System.Data.DataColumn
        Friend columnIsFree As Global.System.Data.DataColumn

        Friend Sub New()
            MyBase.New("Table")
            Me.InitClass()
        End Sub

        Public Function FindByModuleIdModuleVer(ByVal ModuleId As System.Guid, ByVal ModuleVer As Integer) As _TableRow
            Return CType(Me.Rows.Find(New Object() {ModuleId, ModuleVer}), _TableRow)
        End Function

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New _TableDataTable()
        End Function

        Private Sub InitClass()
            Me.columnModuleId = New Global.System.Data.DataColumn("ModuleId", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnModuleId)
            Me.columnModuleVer = New Global.System.Data.DataColumn("ModuleVer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnModuleVer)
            Me.columnModuleName = New Global.System.Data.DataColumn("ModuleName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnModuleName)
            Me.columnModuleDesc = New Global.System.Data.DataColumn("ModuleDesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnModuleDesc)
            Me.columnCreator = New Global.System.Data.DataColumn("Creator", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCreator)
            Me.columnCreationDate = New Global.System.Data.DataColumn("CreationDate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCreationDate)
            Me.columnEmail = New Global.System.Data.DataColumn("Email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEmail)
            Me.columnIsDownload = New Global.System.Data.DataColumn("IsDownload", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIsDownload)
            Me.columnIsAllowRandom = New Global.System.Data.DataColumn("IsAllowRandom", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIsAllowRandom)
            Me.columnDefaultPicture = New Global.System.Data.DataColumn("DefaultPicture", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDefaultPicture)
            Me.columnOrganizationId = New Global.System.Data.DataColumn("OrganizationId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnOrganizationId)
            Me.columnIsGeneralPublic = New Global.System.Data.DataColumn("IsGeneralPublic", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIsGeneralPublic)
            Me.columnIsFree = New Global.System.Data.DataColumn("IsFree", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIsFree)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("ClientDbModuleVerKey1", New Global.System.Data.DataColumn() {Me.columnModuleId, Me.columnModuleVer}, True))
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

        Public Property ModuleId() As System.Guid
            Get
                Return CType(Me(Me.table_Table.columnModuleId), System.Guid)
            End Get
            Set(ByVal value As System.Guid)
                Me(Me.table_Table.columnModuleId) = value
            End Set
        End Property

        Public Property ModuleVer() As Integer
            Get
                Return CType(Me(Me.table_Table.columnModuleVer), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnModuleVer) = value
            End Set
        End Property

        Public Property ModuleName() As String
            Get
                Return CType(Me(Me.table_Table.columnModuleName), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnModuleName) = value
            End Set
        End Property

        Public Property ModuleDesc() As String
            Get
                Return CType(Me(Me.table_Table.columnModuleDesc), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnModuleDesc) = value
            End Set
        End Property

        Public Property Creator() As String
            Get
                Return CType(Me(Me.table_Table.columnCreator), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnCreator) = value
            End Set
        End Property

        Public Property CreationDate() As Date
            Get
                Return CType(Me(Me.table_Table.columnCreationDate), Date)
            End Get
            Set(ByVal value As Date)
                Me(Me.table_Table.columnCreationDate) = value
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

        Public Property IsDownload() As Boolean
            Get
                Return CType(Me(Me.table_Table.columnIsDownload), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.table_Table.columnIsDownload) = value
            End Set
        End Property

        Public Property IsAllowRandom() As Boolean
            Get
                Return CType(Me(Me.table_Table.columnIsAllowRandom), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.table_Table.columnIsAllowRandom) = value
            End Set
        End Property

        Public Property DefaultPicture() As String
            Get
                Return CType(Me(Me.table_Table.columnDefaultPicture), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnDefaultPicture) = value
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
    End Class
End Class
