' Category objects mirror rows of one shared category table; Name and Description are the stored
' fields. On the first use of All, every row of the table becomes a Category in one shared list,
' and each of those loads its own fields by id. GetById and DefaultCategory both read from that
' list.
Imports StudyBuddy.Common
Imports StudyBuddy.DataAccess

Public Class Category
	Inherits StudyBuddyObject

#Region "Singleton ClientTable Pattern"
	''' <summary>
	''' Shared by every Category and built on first access.
	''' </summary>
	Private Shared _tbl As ClientTableCategory
	Public Shared ReadOnly Property Tbl() As ClientTableCategory
		Get
			If _tbl Is Nothing Then
				_tbl = New ClientTableCategory()
			End If
			Return _tbl
		End Get
	End Property
#End Region


#Region "Singleton List of All Created Objects Pattern"

	Private Shared _all As CategoryList

	Private Shared Sub LoadAll()
		' Locking on the Category type makes the null check and the fill one step, so calls made
		' at the same moment build the list only once.
		SyncLock GetType(Category)
		If _all Is Nothing Then
			_all = New CategoryList()
			Dim cRow As ClientDbCategory._TableRow
			' Each row gives a Category whose constructor loads its fields again from the same
			' table by id.
			For Each cRow in Tbl.CategoryDataSet._Table
				_all.Add(New Category(cRow.CategoryId))
			Next
		End If
		End SyncLock
	End Sub

	Public Shared ReadOnly Property All() As CategoryList
		Get
			LoadAll()
			Return _all
		End Get
	End Property

	Public Shared Function GetById(id As Integer) as Object
		Return All.GetById(id)
	End Function

#End Region

	#region "Constructor"
    Public Sub New()
    End Sub
	''' <summary>
	''' The id is set before Load because CurrentRow finds the row by it.
	''' </summary>
	Private Sub New(categoryId As Integer )
		m_lCategoryId = categoryId
		Load()
	End Sub
    #end region

	#region "MultiKey Pattern"
	Private m_lCategoryId As Integer
	Public Property Id As Integer
		Get
			Return m_lCategoryId
		End Get
		Set
			m_lCategoryId = Value
		End Set
	End Property
	#End Region
    #region "String pk properties Pattern"

    Private m_sCategoryName As String
    Public Property Name() As String
        Get
            Return m_sCategoryName
        End Get
        Set(ByVal Value As String)
            m_sCategoryName = Value
        End Set
    End Property

    ' function for combo box
    <Xml.Serialization.XmlIgnore()> Public Property Category() As String
        Get
            Return Name
        End Get
        Set(ByVal Value As String)
            Name = Value
        End Set
    End Property


    Private m_sCategoryDescription As String
    Public Property Description() As String
        Get
            Return m_sCategoryDescription
        End Get
        Set(ByVal Value As String)
            m_sCategoryDescription = Value
        End Set
    End Property


#End Region

    Public Const DefaultCategoryId As Integer = 69
    Private Shared defCat As Category
    ''' <summary>
    ''' Cached after the first lookup of DefaultCategoryId in All; the CType requires that lookup to
    ''' return a Category.
    ''' </summary>
    Public Shared ReadOnly Property DefaultCategory() As Object
        Get
            If defCat Is Nothing Then
                defCat = CType(GetById(DefaultCategoryId), Category)
            End If
            Return defCat
        End Get
    End Property

#Region "DataSet / Properties Sync Pattern"
    ''' <summary>
    ''' Only the name and description are written; the id is not copied into the row.
    ''' </summary>
    Friend Overrides Sub GetDataRowFromProperties(row As DataRow)
        Dim trow As ClientDbCategory._TableRow = DirectCast(row, ClientDbCategory._TableRow)
        trow.CategoryName = Me.m_sCategoryName
        trow.CategoryDesc = Me.m_sCategoryDescription
    End Sub

    Friend Overrides Sub SetPropertiesFromDataRow(row As DataRow)
        Dim trow As ClientDbCategory._TableRow = DirectCast(row, ClientDbCategory._TableRow)

        Me.m_sCategoryName = trow.CategoryName
        Me.m_sCategoryDescription = trow.CategoryDesc

    End Sub

    ''' <summary>
    ''' Sets empty strings, not Nothing, so Name and Description can be read without a null check
    ''' after a reset.
    ''' </summary>
    Protected Overrides Sub SetPropertiesToNull()
        Me.m_sCategoryName =            ""
        Me.m_sCategoryDescription =     ""
    End Sub

    Protected Overrides ReadOnly Property CurrentRow() As DataRow
        Get
            Return GetRowById(Me.m_lCategoryId)
        End Get
    End Property

	Private Function GetRowById(catId as Integer) As ClientDbCategory._TableRow
		Return Tbl.CategoryDataSet._Table.FindByCategoryId(catId)
    End Function

    Protected Overrides ReadOnly Property Table() As DataAccess.Table
        Get
            Return Tbl
        End Get
    End Property
#End Region
End Class
