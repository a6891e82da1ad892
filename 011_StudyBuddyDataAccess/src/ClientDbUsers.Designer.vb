'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.Diagnostics.DebuggerStepThrough(), _
 Global.System.ComponentModel.ToolboxItem(True)> _
Public Class ClientDbUsers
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
        Me.DataSetName = "ClientDbUsers"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.table_Table = New _TableDataTable()
        Me.Tables.Add(Me.table_Table)
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Public Class _TableDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Friend columnUserId As Global.System.Data.DataColumn
        Friend columnUserName As Global.System.Data.DataColumn
        Friend columnUserPassword As Global.System.Data.DataColumn
        Friend columnSecurityCode As Global.System.Data.DataColumn
        Friend columnHintQuestion As Global.System.Data.DataColumn
        Friend columnHintAnswer As Global.System.Data.DataColumn
        Friend columnFirstName As Global.System.Data.DataColumn
        Friend columnMiddleName As Global.System.Data.DataColumn
        Friend columnLastName As Global.System.Data.DataColumn
        Friend columnAddress1 As Global.System.Data.DataColumn
        Friend columnAddress2 As Global.System.Data.DataColumn
        Friend columnCity As Global.System.Data.DataColumn
        Friend columnStateId As Global.System.Data.DataColumn
        Friend columnZip As Global.System.Data.DataColumn
        Friend columnEMail As Global.System.Data.DataColumn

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
            Me.columnUserName = New Global.System.Data.DataColumn("UserName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnUserName)
            Me.columnUserPassword = New Global.System.Data.DataColumn("UserPassword", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnUserPassword)
            Me.columnSecurityCode = New Global.System.Data.DataColumn("SecurityCode", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnSecurityCode)
            Me.columnHintQuestion = New Global.System.Data.DataColumn("HintQuestion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnHintQuestion)
            Me.columnHintAnswer = New Global.System.Data.DataColumn("HintAnswer", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnHintAnswer)
            Me.columnFirstName = New Global.System.Data.DataColumn("FirstName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnFirstName)
            Me.columnMiddleName = New Global.System.Data.DataColumn("MiddleName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMiddleName)
            Me.columnLastName = New Global.System.Data.DataColumn("LastName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLastName)
            Me.columnAddress1 = New Global.System.Data.DataColumn("Address1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnAddress1)
            Me.columnAddress2 = New Global.System.Data.DataColumn("Address2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnAddress2)
            Me.columnCity = New Global.System.Data.DataColumn("City", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCity)
            Me.columnStateId = New Global.System.Data.DataColumn("StateId", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnStateId)
            Me.columnZip = New Global.System.Data.DataColumn("Zip", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnZip)
            Me.columnEMail = New Global.System.Data.DataColumn("EMail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEMail)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("ClientDbUsersKey1", New Global.System.Data.DataColumn() {Me.columnUserId}, True))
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

        Public Property UserName() As String
            Get
                Return CType(Me(Me.table_Table.columnUserName), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnUserName) = value
            End Set
        End Property

        Public Property UserPassword() As String
            Get
                Return CType(Me(Me.table_Table.columnUserPassword), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnUserPassword) = value
            End Set
        End Property

        Public Property SecurityCode() As Integer
            Get
                Return CType(Me(Me.table_Table.columnSecurityCode), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnSecurityCode) = value
            End Set
        End Property

        Public Property HintQuestion() As String
            Get
                Return CType(Me(Me.table_Table.columnHintQuestion), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnHintQuestion) = value
            End Set
        End Property

        Public Property HintAnswer() As String
            Get
                Return CType(Me(Me.table_Table.columnHintAnswer), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnHintAnswer) = value
            End Set
        End Property

        Public Property FirstName() As String
            Get
                Return CType(Me(Me.table_Table.columnFirstName), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnFirstName) = value
            End Set
        End Property

        Public Property MiddleName() As String
            Get
                Return CType(Me(Me.table_Table.columnMiddleName), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnMiddleName) = value
            End Set
        End Property

        Public Property LastName() As String
            Get
                Return CType(Me(Me.table_Table.columnLastName), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnLastName) = value
            End Set
        End Property

        Public Property Address1() As String
            Get
                Return CType(Me(Me.table_Table.columnAddress1), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnAddress1) = value
            End Set
        End Property

        Public Property Address2() As String
            Get
                Return CType(Me(Me.table_Table.columnAddress2), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnAddress2) = value
            End Set
        End Property

        Public Property City() As String
            Get
                Return CType(Me(Me.table_Table.columnCity), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnCity) = value
            End Set
        End Property

        Public Property StateId() As Integer
            Get
                Return CType(Me(Me.table_Table.columnStateId), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.table_Table.columnStateId) = value
            End Set
        End Property

        Public Property Zip() As String
            Get
                Return CType(Me(Me.table_Table.columnZip), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnZip) = value
            End Set
        End Property

        Public Property EMail() As String
            Get
                Return CType(Me(Me.table_Table.columnEMail), String)
            End Get
            Set(ByVal value As String)
                Me(Me.table_Table.columnEMail) = value
            End Set
        End Property
    End Class
End Class
