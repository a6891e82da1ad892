''' <summary>
''' Keeps objects in insertion order in an ArrayList, while a Hashtable keyed by each object's
''' GetHashCode() gives duplicate detection and lookup. The mutating members update both structures,
''' so two objects with matching hash codes count as one entry even if they are different instances.
''' Order-based members (IndexOf, Sort, enumeration, CopyTo) use only the ArrayList, while Contains
''' and Find use only the Hashtable.
''' </summary>
Public Class StudyBuddyList
    Implements ISortableList

    Private _list As New ArrayList
    'can be used to list objects by id
    Private _map As New Hashtable 'mapping of hash codes to objects
    ' note that semantic equality is handled within the objects themselves via GetHashCode()

    Public ReadOnly Property InternalList() As ArrayList
        Get
            Return _list
        End Get
    End Property


#Region "ICollection Members"

    Public Sub CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements ISortableList.CopyTo
        _list.CopyTo(array, index)
    End Sub

    Public ReadOnly Property Count() As Integer Implements ISortableList.Count
        Get
            Return _list.Count
        End Get
    End Property

    Public ReadOnly Property IsSynchronized() As Boolean Implements ISortableList.IsSynchronized
        Get
            Return _list.IsSynchronized
        End Get
    End Property

    Public ReadOnly Property SyncRoot() As Object Implements ISortableList.SyncRoot
        Get
            Return _list.SyncRoot
        End Get
    End Property

#End Region

#Region "IEnumerable Members"

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements ISortableList.GetEnumerator
        Return _list.GetEnumerator()
    End Function

#End Region

#Region "IList Members"

    Public Function Add(ByVal value As Object) As Integer Implements ISortableList.Add
        Dim res As Integer = -1

        ' A value whose hash code is already mapped is not stored, and Add returns -1 instead of
        ' an index; for example, a second key built from the same GUID and version is rejected.
        If Not Contains(value) Then
            res = _list.Add(value)
            _map.Add(value.GetHashCode(), value)
        End If

        Return res
    End Function

    Public Sub Clear() Implements ISortableList.Clear
        _list.Clear()
        _map.Clear()
    End Sub

    Public Function Contains(ByVal value As Object) As Boolean Implements ISortableList.Contains
        Dim res As Boolean = False

        ' Nothing is reported as not contained, since there is no hash code to look up.
        If Not value Is Nothing Then
            res = _map.Contains(value.GetHashCode())
        End If

        Return res
    End Function

    Public Function IndexOf(ByVal value As Object) As Integer Implements ISortableList.IndexOf
        Return _list.IndexOf(value)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As Object) Implements ISortableList.Insert
        ' The map is updated first, so a duplicate hash makes Hashtable.Add throw before the list
        ' changes. If the list insert then fails, for example on an out-of-range index, the map
        ' entry is rolled back and the exception rethrown.
        _map.Add(value.GetHashCode(), value)
        Try
            _list.Insert(index, value)
        Catch
            _map.Remove(value.GetHashCode())
            Throw
        End Try
    End Sub

    Public ReadOnly Property IsFixedSize() As Boolean Implements ISortableList.IsFixedSize
        Get
            Return _list.IsFixedSize
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean Implements ISortableList.IsReadOnly
        Get
            Return _list.IsReadOnly
        End Get
    End Property

    Default Public Property Item(ByVal index As Integer) As Object Implements ISortableList.Item
        Get
            Return _list.Item(index)
        End Get
        Set(ByVal Value As Object)
            'assumes value being indexed has same hashcode as value being replaced
            Dim old As Object = _list.Item(index)
            ' The old entry is unmapped first so that replacing an item with one of equal hash
            ' does not collide. If the new hash already belongs to another element, the old
            ' mapping is restored and the list is left unchanged.
            _map.Remove(old.GetHashCode())
            Try
                _map.Add(Value.GetHashCode(), Value)
            Catch
                _map.Add(old.GetHashCode(), old)
                Throw
            End Try
            _list.Item(index) = Value
        End Set
    End Property

    Public Sub Remove(ByVal value As Object) Implements ISortableList.Remove
        _list.Remove(value)
        _map.Remove(value.GetHashCode())
    End Sub

    Public Sub RemoveAt(ByVal index As Integer) Implements ISortableList.RemoveAt
        Dim o As Object = _list.Item(index)
        _list.RemoveAt(index)
        _map.Remove(o.GetHashCode())
    End Sub

#End Region

    Public Sub Sort() Implements ISortableList.Sort
        ' Only the list is reordered; the map needs no change because it is keyed by hash rather
        ' than by position.
        _list.Sort()
    End Sub

    Public Function Find(ByVal obj As Object) As Object
        ' Returns the stored object whose hash code equals obj's, which may be a different
        ' instance from obj. Hashtable's indexer gives Nothing when no such object is stored.
        Return _map.Item(obj.GetHashCode())
    End Function

End Class
