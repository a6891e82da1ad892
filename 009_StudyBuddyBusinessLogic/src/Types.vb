Imports System.Data
Imports StudyBuddy.DataAccess

Public Class Types
       Inherits StudyBuddyObject
	'PROPERTIES
	Private Shared _tbl As ClientTableType
	''' <summary>
	''' Shared cache of every Types row, built once by LoadAll and returned by All and GetById.
	''' </summary>
	Private Shared _all As TypesList
	Private m_lId As Integer
	Private m_sType As String

	'static
	Public Shared ReadOnly Property Tbl() As ClientTableType
		Get
			If _tbl Is Nothing Then
				_tbl = New ClientTableType
			End If
			Return _tbl
		End Get
	End Property

	Private Shared Sub LoadAll()
		' Locking on the Types type object makes concurrent first callers wait, so the table is
		' enumerated and the cache built only once.
		SyncLock GetType(Types)
		If _all Is Nothing Then
			_all = New TypesList
			Dim row As ClientDbType._TableRow

			For Each row In Tbl.TypeDataSet._Table
				_all.Add(New Types(row.TypeId))
			Next
		End If
		End SyncLock
	End Sub

	Public Shared ReadOnly Property All() As TypesList
		Get
			LoadAll()
			Return _all
		End Get
   End Property

	Public Shared Function GetById(ByVal id As Integer)
		Return All.GetById(id)
   End Function

   Public Property Id() As Integer
     Get
       Return m_lId
     End Get
     Set(ByVal Value As Integer)
       m_lId = Value
     End Set
   End Property

	''' <summary>
	''' Exposed as Object but stored in a String field, so an assigned value goes through Visual
	''' Basic's conversion to String, e.g. 5 is stored as "5".
	''' </summary>
	Public Property Type() As Object
		Get
			Return m_sType
		End Get
		Set(ByVal Value As Object)
			m_sType = Value
		End Set
   End Property

	Public Sub New()
   End Sub

	''' <summary>
	''' Loads fields from the row whose TypeId equals Id; within this class only LoadAll calls it,
	''' so each cached Types is backed by an existing row.
	''' </summary>
	Private Sub New(ByVal Id As Integer)
		m_lId = Id
     Load()
	End Sub

	Protected Overrides ReadOnly Property CurrentRow() As System.Data.DataRow
		Get
       Return GetRowById(m_lId)
		End Get
   End Property

	Friend Overrides Sub GetDataRowFromProperties(ByVal row As System.Data.DataRow)
		Dim tableRow As ClientDbType._TableRow = row
		tableRow.Type = m_sType
   End Sub

   Friend Overrides Sub SetPropertiesFromDataRow(ByVal row As System.Data.DataRow)
     Dim tableRow As ClientDbType._TableRow = row
     m_sType = tableRow.Type
   End Sub

   ''' <summary>
   ''' Only the type text is reset; m_lId keeps its value so CurrentRow still points at the same
   ''' key.
   ''' </summary>
   Protected Overrides Sub SetPropertiesToNull()
		m_sType = ""
   End Sub

   Private Overloads Function GetRowById(ByVal typId As Integer) As ClientDbType._TableRow
     Return Tbl.TypeDataSet._Table.FindByTypeId(typId)
   End Function

   Protected Overrides ReadOnly Property Table() As StudyBuddy.DataAccess.Table
     Get
       Return Tbl
     End Get
   End Property

End Class
