'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Diagnostics.DebuggerStepThrough(), _
 Global.System.ComponentModel.ToolboxItem(True)> _
Public Class ClientDbExamModule
    Inherits Global.System.Data.DataSet

    Private table_Table As _TableDataTable

    Public Sub New()
        MyBase.New()
        Me.InitClass()
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New()
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Not (strSchema) Is Nothing) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Table")) Is Nothing) Then
                Me.Tables.Add(New _TableDataTable(ds.Tables("Table")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.InitClass()
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.ComponentModel.BrowsableAttribute(False), Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property _Table() As _TableDataTable
        Get
            Return Me.table_Table
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As ClientDbExamModule = CType(MyBase.Clone(), ClientDbExamModule)
        cln.InitVars()
        Return cln
    End Function

    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        Me.Reset()
        Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
        ds.ReadXml(reader)
        If (Not (ds.Tables("Table")) Is Nothing) Then
            Me.Tables.Add(New _TableDataTable(ds.Tables("Table")))
        End If
        Me.DataSetName = ds.DataSetName
        Me.Prefix = ds.Prefix
        Me.Namespace = ds.Namespace
        Me.Locale = ds.Locale
        Me.CaseSensitive = ds.CaseSensitive
        Me.EnforceConstraints = ds.EnforceConstraints
        Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
        Me.InitVars()
    End Sub

    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    Friend Sub InitVars()
        Me.table_Table = CType(Me.Tables("Table"), _TableDataTable)
        If (Not (Me.table_Table) Is Nothing) Then
            Me.table_Table.InitVars()
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "ClientDbExamModule"
        Me.Prefix = ""
        Me.Namespace = ""
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.CaseSensitive = False
        Me.EnforceConstraints = True
        Me.table_Table = New _TableDataTable()
        Me.Tables.Add(Me.table_Table)
    End Sub

    Private Function ShouldSerialize_Table() As Boolean
        Return False
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class _TableDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Private columnTestId As Global.System.Data.DataColumn

        Private columnTestVer As Global.System.Data.DataColumn

        Private columnStudentId As Global.System.Data.DataColumn

        Private columnModuleId As Global.System.Data.DataColumn

        Private columnModuleVer As Global.System.Data.DataColumn

        Private columnIsQuestionsRotate As Global.System.Data.DataColumn

        Friend Sub New()
            MyBase.New("Table")
            Me.InitClass()
        End Sub

        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New(table.TableName)
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString() <> table.DataSet.Locale.ToString()) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        <Global.System.ComponentModel.BrowsableAttribute(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Friend ReadOnly Property TestIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTestId
            End Get
        End Property

        Friend ReadOnly Property TestVerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTestVer
            End Get
        End Property

        Friend ReadOnly Property StudentIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStudentId
            End Get
        End Property

        Friend ReadOnly Property ModuleIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnModuleId
            End Get
        End Property

        Friend ReadOnly Property ModuleVerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnModuleVer
            End Get
        End Property

        Friend ReadOnly Property IsQuestionsRotateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsQuestionsRotate
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As _TableRow
            Get
                Return CType(Me.Rows(index), _TableRow)
            End Get
        End Property

        Public Event _TableRowChanging As _TableRowChangeEventHandler

        Public Event _TableRowDeleted As _TableRowChangeEventHandler

        Public Event _TableRowDeleting As _TableRowChangeEventHandler

        Public Event _TableRowChanged As _TableRowChangeEventHandler

        Public Overloads Sub Add_TableRow(ByVal row As _TableRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function Add_TableRow(ByVal TestId As System.Guid, ByVal TestVer As Integer, ByVal StudentId As Integer, ByVal ModuleId As System.Guid, ByVal ModuleVer As Integer, ByVal IsQuestionsRotate As Boolean) As _TableRow
            Dim row_TableRow As _TableRow = CType(Me.NewRow(), _TableRow)
            Dim columnValuesArray() As Object = New Object() {TestId, TestVer, StudentId, ModuleId, ModuleVer, IsQuestionsRotate}
            row_TableRow.ItemArray = columnValuesArray
            Me.Rows.Add(row_TableRow)
            Return row_TableRow
        End Function

        Public Function FindByTestIdTestVerStudentIdModuleIdModuleVer(ByVal TestId As System.Guid, ByVal TestVer As Integer, ByVal StudentId As Integer, ByVal ModuleId As System.Guid, ByVal ModuleVer As Integer) As _TableRow
            Return CType(Me.Rows.Find(New Object() {TestId, TestVer, StudentId, ModuleId, ModuleVer}), _TableRow)
        End Function

        Public Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator()
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As _TableDataTable = CType(MyBase.Clone(), _TableDataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New _TableDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnTestId = Me.Columns("TestId")
            Me.columnTestVer = Me.Columns("TestVer")
            Me.columnStudentId = Me.Columns("StudentId")
            Me.columnModuleId = Me.Columns("ModuleId")
            Me.columnModuleVer = Me.Columns("ModuleVer")
            Me.columnIsQuestionsRotate = Me.Columns("IsQuestionsRotate")
        End Sub

        Private Sub InitClass()
            Me.columnTestId = New Global.System.Data.DataColumn("TestId", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTestId)
            Me.columnTestVer = New Global.System.Data.DataColumn("TestVer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnTestVer)
            Me.columnStudentId = New Global.System.Data.DataColumn("StudentId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnStudentId)
            Me.columnModuleId = New Global.System.Data.DataColumn("ModuleId", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnModuleId)
            Me.columnModuleVer = New Global.System.Data.DataColumn("ModuleVer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnModuleVer)
            Me.columnIsQuestionsRotate = New Global.System.Data.DataColumn("IsQuestionsRotate", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIsQuestionsRotate)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("ClientDbExamModuleKey1", New Global.System.Data.DataColumn() {Me.columnTestId, Me.columnTestVer, Me.columnStudentId, Me.columnModuleId, Me.columnModuleVer}, True))
            Me.columnTestId.AllowDBNull = False
            Me.columnTestVer.AllowDBNull = False
            Me.columnStudentId.AllowDBNull = False
            Me.columnModuleId.AllowDBNull = False
            Me.columnModuleVer.AllowDBNull = False
        End Sub

        Public Function New_TableRow() As _TableRow
            Return CType(Me.NewRow(), _TableRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New _TableRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(_TableRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent _TableRowChanged(Me, New _TableRowChangeEvent(CType(e.Row, _TableRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent _TableRowChanging(Me, New _TableRowChangeEvent(CType(e.Row, _TableRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent _TableRowDeleted(Me, New _TableRowChangeEvent(CType(e.Row, _TableRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent _TableRowDeleting(Me, New _TableRowChangeEvent(CType(e.Row, _TableRow), e.Action))
        End Sub

        Public Sub Remove_TableRow(ByVal row As _TableRow)
            Me.Rows.Remove(row)
        End Sub
    End Class

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class _TableRow
        Inherits Global.System.Data.DataRow

        Private table_Table As _TableDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.table_Table = CType(Me.Table, _TableDataTable)
        End Sub

        Public Property TestId() As Global.System.Guid
            Get
                Return CType(Me(Me.table_Table.TestIdColumn), Global.System.Guid)
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.table_Table.TestIdColumn) = value
            End Set
        End Property

        Public Property TestVer() As Integer
            Get
                Return CType(Me(Me.table_Table.TestVerColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.TestVerColumn) = value
            End Set
        End Property

        Public Property StudentId() As Integer
            Get
                Return CType(Me(Me.table_Table.StudentIdColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.StudentIdColumn) = value
            End Set
        End Property

        Public Property ModuleId() As Global.System.Guid
            Get
                Return CType(Me(Me.table_Table.ModuleIdColumn), Global.System.Guid)
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.table_Table.ModuleIdColumn) = value
            End Set
        End Property

        Public Property ModuleVer() As Integer
            Get
                Return CType(Me(Me.table_Table.ModuleVerColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.ModuleVerColumn) = value
            End Set
        End Property

        Public Property IsQuestionsRotate() As Boolean
            Get
                Try
                    Return CType(Me(Me.table_Table.IsQuestionsRotateColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.table_Table.IsQuestionsRotateColumn) = value
            End Set
        End Property

        Public Function IsIsQuestionsRotateNull() As Boolean
            Return Me.IsNull(Me.table_Table.IsQuestionsRotateColumn)
        End Function

        Public Sub SetIsQuestionsRotateNull()
            Me(Me.table_Table.IsQuestionsRotateColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class _TableRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As _TableRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As _TableRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As _TableRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub _TableRowChangeEventHandler(ByVal sender As Object, ByVal e As _TableRowChangeEvent)
End Class
