Imports System.Data
Imports StudyBuddy.DataAccess

Public Class Book
  Inherits StudyBuddyObject
  'PROPERTIES
Private Shared _tbl As ClientTableBible
''' <summary>
''' Cache of every Book, filled once by LoadAll from the rows present at that moment; rows added to
''' the table afterwards are not picked up by it.
''' </summary>
Private Shared _all As BookList

Private _bookId As Integer
Private _book As String
  Private _chapters As Integer

'static
Public Shared ReadOnly Property Tbl() As ClientTableBible
	Get
		' Created on first access and then shared by every Book, so all instances read and write
		' the same table object.
		If _tbl Is Nothing Then
			_tbl = New ClientTableBible
		End If
		Return _tbl
	End Get
  End Property

Private Shared Sub LoadAll()
	If _all Is Nothing Then
		_all = New BookList
      Dim row As ClientDbBible._TableRow
		' Each row becomes a Book through the private constructor, which loads its own fields by
		' looking the id up again in this same table.
		For Each row In Tbl.BibleDataSet._Table
			_all.Add(New Book(row.BookId))
		Next
	End If
End Sub

Public Shared ReadOnly Property All() As BookList
	Get
		LoadAll()
		Return _all
	End Get
  End Property

Public Shared Function GetById(ByVal id As Integer)
	Return All.GetById(id)
  End Function

  ''' <summary>
  ''' Setting Id does not auto-save; it only changes which row CurrentRow finds, and
  ''' GetDataRowFromProperties never writes the key column.
  ''' </summary>
  Public Property Id() As Integer
    Get
      Return _bookId
    End Get
    Set(ByVal Value As Integer)
      _bookId = Value
    End Set
  End Property

Public Property Book() As String
	Get
		Return _book
	End Get
	Set(ByVal Value As String)
		_book = Value
      DoAutoSave()
	End Set
End Property

  Public Property Chapters() As Integer
    Get
      Return _chapters
    End Get
    Set(ByVal Value As Integer)
      _chapters = Value
      DoAutoSave()
    End Set

  End Property
  'NON-STATIC

Protected Overrides ReadOnly Property CurrentRow() As System.Data.DataRow
	Get
		Return GetRowById(_bookId)
	End Get
  End Property

Private Overloads Function GetRowById(ByVal bookId As Integer) As ClientDbBible._TableRow
	Return Tbl.BibleDataSet._Table.FindByBookId(bookId)
  End Function

Public Sub New()
  End Sub

Private Sub New(ByVal bookId As Integer)
	_bookId = bookId
	Load()
  End Sub

Friend Overrides Sub GetDataRowFromProperties(ByVal row As System.Data.DataRow)
	Dim tableRow As ClientDbBible._TableRow = row
	tableRow.Book = _book
    tableRow.Chapters = _chapters
  End Sub

Friend Overrides Sub SetPropertiesFromDataRow(ByVal row As System.Data.DataRow)
	Dim tableRow As ClientDbBible._TableRow = row
    _book = tableRow.Book
    _chapters = tableRow.Chapters
  End Sub

  ''' <summary>
  ''' Clears to an empty name and zero chapters; Nothing assigned to an Integer gives 0.
  ''' </summary>
  Protected Overrides Sub SetPropertiesToNull()
	_book = ""
    _chapters = Nothing
  End Sub

Protected Overrides ReadOnly Property Table() As StudyBuddy.DataAccess.Table
	Get
		Return Tbl
	End Get
  End Property
End Class
