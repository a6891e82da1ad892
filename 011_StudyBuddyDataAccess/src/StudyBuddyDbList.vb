Imports System
Imports System.Data

''' <summary>
''' An IList whose objects mirror the rows of Tables(0). Add, Insert, Item set and Remove change
''' both the list and the rows, and with AutoSave on they write to the database at once.
''' Conversions between objects and rows go through events, so without handlers they yield
''' Nothing.
''' </summary>
Public Class StudyBuddyDbList
    Implements ISortableList

    ' Maintains a parallel object list for the sort.

    ' Properly sorted requires Save on any change.

    ' Let the database do the work, e.g., insert the object with a query
    ' order by.

    ' This algorithm: A re-order is reflected in the list only after the next
    ' Load.

    ' Events needed in order to automate the db operations.
    ' list obj-> dbList -> concrete object -> DataRow

    Public Delegate Sub OnGetObjectFromDataRowEventHandler(ByVal row As DataRow, ByRef obj As Object)
    ''' <summary>
    ''' ByRef parameters let a handler hand back the object or row, because events cannot return
    ''' values.
    ''' </summary>
    Public Delegate Sub OnFindDataRowByObjectEventHandler(ByVal obj As Object, ByRef row As DataRow)
    Public Delegate Sub OnGetDataRowFromPropertiesEventHandler(ByVal obj As Object, ByVal row As DataRow)

    ' Events that make this class a acceptably generic.
    Public Event OnGetObjectFromDataRow As OnGetObjectFromDataRowEventHandler
    Public Event OnFindDataRowByObject As OnFindDataRowByObjectEventHandler
    Public Event OnGetDataRowFromProperties As OnGetDataRowFromPropertiesEventHandler

    ''' <summary>
    ''' True by default, so each single change issues its own database Update.
    ''' </summary>
    Private _autoSave As Boolean = True

    Protected _objList As StudyBuddyList

    Protected _tbl As Table

    Public Sub CopyTo(ByVal array As Array, ByVal index As Integer) Implements ICollection.CopyTo
        _objList.CopyTo(array, index)

    End Sub

    Public ReadOnly Property Count() As Integer Implements ICollection.Count
        Get
            Return _objList.Count

        End Get

    End Property

    Public ReadOnly Property IsSynchronized() As Boolean Implements ICollection.IsSynchronized
        Get
            Return _objList.IsSynchronized

        End Get

    End Property

    Public ReadOnly Property SyncRoot() As Object Implements ICollection.SyncRoot
        Get
            Return _objList.SyncRoot

        End Get

    End Property

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements IEnumerable.GetEnumerator
        Return _objList.GetEnumerator

    End Function

    ''' <summary>
    ''' An equal object already in the list is skipped: -1 is returned and no row is written.
    ''' </summary>
    Public Overridable Function Add(ByVal value As Object) As Integer Implements IList.Add
        Dim idx As Integer = -1

        If Not Contains(value) Then
            ' The list is changed before AddRow runs, so a Nothing value is already in the
            ' list when AddRow throws.
            idx = _objList.Add(value)
            AddRow(value)

        End If
        Return idx

    End Function

    ''' <summary>
    ''' DeleteAll on the table removes every row the table's query returns, not only rows for
    ''' listed objects, and saves whatever AutoSave says. On a read-only table the list is
    ''' already cleared when it throws.
    ''' </summary>
    Public Sub Clear() Implements IList.Clear
        _objList.Clear()
        _tbl.DeleteAll()

    End Sub

    Public Function Contains(ByVal value As Object) As Boolean Implements IList.Contains
        Return _objList.Contains(value)

    End Function

    Public Function IndexOf(ByVal value As Object) As Integer Implements IList.IndexOf
        Dim index As Integer
        index = _objList.IndexOf(value)
        Return index

    End Function

    ''' <summary>
    ''' A duplicate is ignored. The new row is appended to the table, so the list position is
    ''' not stored.
    ''' </summary>
    Public Overridable Sub Insert(ByVal index As Integer, ByVal value As Object) Implements IList.Insert
        If Not Contains(value) Then
            _objList.Insert(index, value)
            AddRow(value)

        End If
    End Sub

    Public ReadOnly Property IsFixedSize() As Boolean Implements IList.IsFixedSize
        Get
            Return _objList.IsFixedSize

        End Get

    End Property

    Public ReadOnly Property IsReadOnly() As Boolean Implements IList.IsReadOnly
        Get
            Return _objList.IsReadOnly

        End Get

    End Property

    Public Overridable Property Item(ByVal index As Integer) As Object Implements IList.Item
        Get
            Return _objList.Item(index)

        End Get

        Set(ByVal Value As Object)
            ' Put this Value in iff this Value is not
            ' in the list.
            If Not Contains(Value) Then

                ' Setting a value already in the list does nothing, even at another index.
                ' Otherwise the old item's row is deleted and a new row is added, each saved
                ' on its own when AutoSave is on.
                Dim x As Object = Nothing
                x = _objList.Item(index)

                ' The following Equals becomes false when an internal field
                ' is *changed*.  There is no requirement that the key be
                ' changed too.
                If Not Object.Equals(x, Value) Then
                    If x IsNot Nothing Then
                        ' Throws if the old item has no row, before the list is changed.
                        DeleteRow(x)

                    End If

                    ' Replace the item at the specified index with the new value.
                    _objList.Item(index) = Value

                    ' If we delete the row, then we should add one now.
                    If Value IsNot Nothing Then
                        AddRow(Value)

                    End If

                End If

            End If

        End Set
    End Property

    ' Removes an equal object from the collection.
    Public Overridable Sub Remove(ByVal value As Object) Implements IList.Remove
        ' Unlike Add, Nothing and objects not in the list throw instead of being ignored.
        If value Is Nothing Then
            Throw New ArgumentNullException(ArgNullMsg(value, "delete"))

        End If

        If Not Contains(value) Then
            Throw New InvalidOperationException(InvalidOpMsg(value, "delete"))

        End If

        _objList.Remove(value)
        ' The object leaves the list first, so it is already gone if its row cannot be found.
        DeleteRow(value)

    End Sub

    Public Overridable Sub RemoveAt(ByVal index As Integer) Implements IList.RemoveAt
        RemoveAt(index, True)

    End Sub

    ''' <summary>
    ''' With upd False the row is only marked deleted, letting DeleteAll save once for many
    ''' removals.
    ''' </summary>
    Protected Sub RemoveAt(ByVal index As Integer, ByVal upd As Boolean)
        ' An index out of range throws here, before anything is deleted.
        Dim obj As Object = _objList.Item(index)

        If obj Is Nothing Then
            Throw New ArgumentNullException(ArgNullMsg(obj, "delete"))

        End If

        ' Delete obj from the database.
        DeleteRow(obj, upd)

        ' Now delete this from the collection.
        _objList.RemoveAt(index)

    End Sub

    ' Not an element.  A utility function to delete a row.  This is for general use.
    Protected Sub DeleteRow(ByVal obj As Object)
        ' AutoSave decides whether the delete is written at once.
        DeleteRow(obj, AutoSave)

    End Sub

    Protected Sub DeleteRow(ByVal obj As Object, ByVal upd As Boolean)

        If obj Is Nothing Then
            Throw New ArgumentNullException(ArgNullMsg(obj, "delete"))

        End If

        Dim row As DataRow

        row = FindDataRowByObject(obj)
        If row Is Nothing Then

            Throw New InvalidOperationException( _
                InvalidOpMsg(obj, "delete"))

        End If

        ' Marks the row deleted; it is removed from the database only on Update. A row added
        ' but never saved is dropped at once.
        row.Delete()
        If upd Then
            Update()

        End If

    End Sub

    ' This is a utility function to insert a row.  This is for general use.
    Protected Sub AddRow(ByVal obj As Object)

        If obj Is Nothing Then
            Throw New ArgumentNullException(ArgNullMsg(obj, "insert"))

        End If

        ' Preparation to insert.  This handles user data for inserting into the
        ' database.
        Dim row As DataRow = _tbl.DataSet.Tables(0).NewRow

        ' Handlers fill the columns before the row is attached, so constraints checked by
        ' Rows.Add see the real values.
        GetDataRowFromProperties(obj, row)

        ' Delegate the insert to the underlying datatable.
        _tbl.DataSet.Tables(0).Rows.Add(row)

        ' Save the collection.
        DoAutoSave()

    End Sub

    Protected Overridable Sub GetDataRowFromProperties(ByVal obj As Object, ByVal row As DataRow)
        ' With no handler, RaiseEvent does nothing and the row keeps its default values.
        RaiseEvent OnGetDataRowFromProperties(obj, row)

    End Sub

    Protected Overridable Function GetObjectFromDataRow(ByVal row As DataRow) As Object
        Dim obj As Object

        ' With no handler, obj stays Nothing and Load throws.
        RaiseEvent OnGetObjectFromDataRow(row, obj)
        Return obj

    End Function

    Protected Overridable Function FindDataRowByObject(ByVal obj As Object) As DataRow
        Dim row As DataRow

        ' With no handler, this returns Nothing, so DeleteRow throws and Update(obj) passes
        ' Nothing on.
        RaiseEvent OnFindDataRowByObject(obj, row)
        Return row

    End Function

    Public Sub Update()
        _tbl.Update()

    End Sub

    Public Overridable Sub Load()
        ' Fill adds to rows already held, so the rebuilt list covers every row now in
        ' Tables(0), in row order.
        _tbl.Fill()
        _objList.Clear()
        Dim obj As Object
        Dim row As DataRow
        For Each row In _tbl.DataSet.Tables(0).Rows

            obj = GetObjectFromDataRow(row)
            If obj Is Nothing Then
                Throw New InvalidOperationException("Could not find or create an object for key.")

            End If
            ' AddObject skips the duplicate check and AddRow, so loading writes nothing back.
            AddObject(obj)

        Next

    End Sub

    ''' <summary>
    ''' For objects changed in place: copies their current properties into their existing row.
    ''' </summary>
    Public Sub Update(ByVal obj As Object)

        If obj Is Nothing Then
            Throw New ArgumentNullException(ArgNullMsg(obj, "update"))

        End If

        If Not Contains(obj) Then
            Throw New InvalidOperationException( _
            InvalidOpMsg(obj, "update"))

        End If

        Dim row As DataRow

        ' A Nothing row is passed to the handler unchecked.
        row = FindDataRowByObject(obj)
        GetDataRowFromProperties(obj, row)

        ' Save the collection.
        DoAutoSave()

    End Sub

    Private Function ArgNullMsg(ByVal obj As String, ByVal op As String)
        Return ExMsg(obj, op, "null")

    End Function

    Private Function InvalidOpMsg(ByVal obj As Object, ByVal op As String) As String
        Return CType(ExMsg(obj, op, "not in the list"), String)

    End Function

    Private Function ExMsg(ByVal obj As Object, ByVal op As String, ByVal prob As String)
        Dim s As String = ""

        ' Example: ExMsg(Nothing, "delete", "null") gives "Attempt to perform a database
        ' delete on an object that is null. Type : , Object: Nothing."
        s = String.Format( _
            "Attempt to perform a database {2} on an object that is {3}. Type : {0}, Object: {1}.", _
            If(obj Is Nothing, Nothing, obj.GetType), If(obj Is Nothing, "Nothing", obj.ToString), op, prob)

        Return s

    End Function


    Public ReadOnly Property Table() As Table

        Get
            Return _tbl

        End Get

    End Property

    Public Sub New(ByVal tbl As Table)
        _objList = New StudyBuddyList()
        _tbl = tbl

    End Sub

    ' Delete All objects in this collection from the database.
    Public Overridable Sub DeleteAll()

        ' Each row is only marked deleted; the single save below writes them all, or none
        ' while AutoSave is off.
        While Count > 0
            RemoveAt(0, False)
        End While

        DoAutoSave()

    End Sub

    ' Add an object to this collection.
    Public Sub AddObject(ByVal obj As Object)
        ' No duplicate check and no row; used by Load to rebuild the list from rows.
        _objList.Add(obj)

    End Sub

    ' Remove an object from this collection.  Do not update the database.
    Public Sub RemoveObject(ByVal obj As Object)
        ' The row stays in the table, so the object comes back on the next Load.
        _objList.Remove(obj)

    End Sub

    ' Sort
    ' Once sorted the Save method does not save the sort.
    ' Need to do a Sort followed by a Load.
    Public Overridable Sub Sort() Implements ISortableList.Sort
        ' Sorts only the in-memory list; the table rows keep their order.
        _objList.Sort()

    End Sub

    ' Autosave management.
    Public Overridable Property AutoSave() As Boolean

        Get
            Return _autoSave

        End Get

        Set(ByVal Value As Boolean)
            _autoSave = Value

        End Set

    End Property

    Public Overridable Sub DoAutoSave()

        ' With AutoSave off, changes stay in the DataSet until Update or Save is called.
        If AutoSave Then
            Update()

        End If

    End Sub

    Public Overridable Sub Dump()
        Dim obj As Object
        For Each obj In Me
        Next

    End Sub

    Public Function Find(ByVal obj As Object) As Object
        Return _objList.Find(obj)

    End Function

End Class
