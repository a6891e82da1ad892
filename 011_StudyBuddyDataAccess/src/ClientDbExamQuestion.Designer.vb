'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Diagnostics.DebuggerStepThrough(), _
 Global.System.ComponentModel.ToolboxItem(True)> _
Public Class ClientDbExamQuestion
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
        Me.DataSetName = "ClientDbExamQuestion"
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
        Friend columnStudentId As Global.System.Data.DataColumn
        Friend columnModuleId As Global.System.Data.DataColumn
        Friend columnModuleVer As Global.System.Data.DataColumn
        Friend columnQuestionNum As Global.System.Data.DataColumn
        Friend columnQuestionPos As Global.System.Data.DataColumn
        Friend columnIsAnswered As Global.System.Data.DataColumn
        Friend columnIsCorrectAnswer As Global.System.Data.DataColumn
        Friend columnPoints As Global.System.Data.DataColumn

        Friend Sub New()
            MyBase.New("Table")
            Me.InitClass()
        End Sub

        Public Function FindByTestIdTestVerStudentIdModuleIdModuleVerQuestionNum(ByVal TestId As System.Guid, ByVal TestVer As Integer, ByVal StudentId As Integer, ByVal ModuleId As System.Guid, ByVal ModuleVer As Integer, ByVal QuestionNum As Integer) As _TableRow
            Return CType(Me.Rows.Find(New Object() {TestId, TestVer, StudentId, ModuleId, ModuleVer, QuestionNum}), _TableRow)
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
            Me.columnStudentId = New Global.System.Data.DataColumn("StudentId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnStudentId)
            Me.columnModuleId = New Global.System.Data.DataColumn("ModuleId", GetType(System.Guid), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnModuleId)
            Me.columnModuleVer = New Global.System.Data.DataColumn("ModuleVer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnModuleVer)
            Me.columnQuestionNum = New Global.System.Data.DataColumn("QuestionNum", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnQuestionNum)
            Me.columnQuestionPos = New Global.System.Data.DataColumn("QuestionPos", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnQuestionPos)
            Me.columnIsAnswered = New Global.System.Data.DataColumn("IsAnswered", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIsAnswered)
            Me.columnIsCorrectAnswer = New Global.System.Data.DataColumn("IsCorrectAnswer", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnIsCorrectAnswer)
            Me.columnPoints = New Global.System.Data.DataColumn("Points", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnPoints)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("ClientDbExamQuestionKey1", New Global.System.Data.DataColumn() {Me.columnTestId, Me.columnTestVer, Me.columnStudentId, Me.columnModuleId, Me.columnModuleVer, Me.columnQuestionNum}, True))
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

        Public Property StudentId() As Integer
            Get
                Return CType(Me(Me.table_Table.columnStudentId), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnStudentId) = value
            End Set
        End Property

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

        Public Property QuestionNum() As Integer
            Get
                Return CType(Me(Me.table_Table.columnQuestionNum), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnQuestionNum) = value
            End Set
        End Property

        Public Property QuestionPos() As Short
            Get
                Return CType(Me(Me.table_Table.columnQuestionPos), Short)
            End Get
            Set(ByVal value As Short)
                Me(Me.table_Table.columnQuestionPos) = value
            End Set
        End Property

        Public Property IsAnswered() As Boolean
            Get
                Return CType(Me(Me.table_Table.columnIsAnswered), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.table_Table.columnIsAnswered) = value
            End Set
        End Property

        Public Property IsCorrectAnswer() As Boolean
            Get
                Return CType(Me(Me.table_Table.columnIsCorrectAnswer), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.table_Table.columnIsCorrectAnswer) = value
            End Set
        End Property

        Public Property Points() As Decimal
            Get
                Return CType(Me(Me.table_Table.columnPoints), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.table_Table.columnPoints) = value
            End Set
        End Property
    End Class
End Class
