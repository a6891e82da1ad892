''' <summary>
''' Holds two parallel lists, one of ids and one of objects, where position i in one is the partner
''' of position i in the other. Each side is a nested BaseList that wraps a StudyBuddyList and
''' points to the opposite side. A change made through either side is mirrored on the other by
''' asking the derived class's GetPartner for the matching value. The outer IList members all
''' delegate to the object side, so adding an object also adds its id, and GetById finds an object
''' through the id's position.
''' </summary>
Public MustInherit Class StudyBuddyPairList
    Implements System.Collections.IList

    Class BaseList
        Implements ISortableList

        ''' <summary>
        ''' Owner whose GetPartner supplies the matching value for the opposite side.
        ''' </summary>
        Private _parent As StudyBuddyPairList
        ''' <summary>
        ''' Protected so the opposite BaseList can change this inner list directly without mirroring
        ''' the change back to this side.
        ''' </summary>
        Protected List As ISortableList
        ''' <summary>
        ''' Set by the owner's constructor; every mutating member relies on it, so they must not run
        ''' before the two sides are linked.
        ''' </summary>
        Private _other As BaseList

        Sub New(ByVal _p As StudyBuddyPairList)
            _parent = _p
            List = New StudyBuddyList
        End Sub

        Public ReadOnly Property Parent() As StudyBuddyPairList
            Get
                Return _parent
            End Get
        End Property

        Public Property Other() As BaseList
            Get
                Return _other
            End Get
            Set(ByVal Value As BaseList)
                _other = Value
            End Set
        End Property

#Region "ICollection Members"

        Public Sub CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements ISortableList.CopyTo
            List.CopyTo(array, index)
        End Sub

        Public ReadOnly Property Count() As Integer Implements ISortableList.Count
            Get
                Return List.Count
            End Get
        End Property

        Public ReadOnly Property IsSynchronized() As Boolean Implements ISortableList.IsSynchronized
            Get
                Return List.IsSynchronized
            End Get
        End Property

        Public ReadOnly Property SyncRoot() As Object Implements ISortableList.SyncRoot
            Get
                Return List.SyncRoot
            End Get
        End Property

#End Region

#Region "IEnumerable Members"

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements ISortableList.GetEnumerator
            Return List.GetEnumerator()
        End Function

#End Region

#Region "IList Members"

        Public Function Add(ByVal value As Object) As Integer Implements ISortableList.Add
            Dim index As Integer = List.Add(value)
            ' The partner goes into Other's inner List rather than through Other.Add, because
            ' Other.Add would mirror back into this side and recurse without end.
            Other.List.Add(Parent.GetPartner(value))
            Return index
        End Function

        Public Sub Clear() Implements ISortableList.Clear
            List.Clear()
            Other.List.Clear()
        End Sub

        Public Function Contains(ByVal value As Object) As Boolean Implements ISortableList.Contains
            Return List.Contains(value)
        End Function

        Public Function IndexOf(ByVal value As Object) As Integer Implements ISortableList.IndexOf
            Return List.IndexOf(value)
        End Function

        Public Sub Insert(ByVal index As Integer, ByVal value As Object) Implements ISortableList.Insert
            List.Insert(index, value)
            ' The partner is inserted at the same index, so position i stays paired on both sides.
            Other.List.Insert(index, Parent.GetPartner(value))
        End Sub

        Public ReadOnly Property IsFixedSize() As Boolean Implements ISortableList.IsFixedSize
            Get
                Return List.IsFixedSize
            End Get
        End Property

        Public ReadOnly Property IsReadOnly() As Boolean Implements ISortableList.IsReadOnly
            Get
                Return List.IsReadOnly
            End Get
        End Property

        Default Public Property Item(ByVal index As Integer) As Object Implements ISortableList.Item
            Get
                Return List.Item(index)
            End Get
            Set(ByVal Value As Object)
                List.Item(index) = Value
                ' The partner of the new value replaces the old partner at the same index on the
                ' other side.
                Other.List.Item(index) = Parent.GetPartner(Value)
            End Set
        End Property

        Public Sub Remove(ByVal value As Object) Implements ISortableList.Remove
            List.Remove(value)
            ' Removal by value asks GetPartner for the matching value, because the partner may sit
            ' at a different index than IndexOf on this side would suggest only if positions
            ' drifted.
            Other.List.Remove(Parent.GetPartner(value))
        End Sub

        Public Sub RemoveAt(ByVal index As Integer) Implements ISortableList.RemoveAt
            List.RemoveAt(index)
            ' Removal by index needs no partner lookup, because both sides hold the pair at the
            ' same position.
            Other.List.RemoveAt(index)
        End Sub

#End Region

        ''' <summary>
        ''' This sorts this side, and Other is reordered to match, so pairing by position still holds
        ''' afterwards.
        ''' </summary>
        Public Sub Sort() Implements ISortableList.Sort
            ' Partners are captured before sorting because sorting changes the positions that link
            ' them. For example, with ids ["b","a"] and objects [B, A], pairs maps b to B and a to
            ' A. After sorting, the ids become ["a","b"], and the object side is cleared and
            ' refilled as [A, B].
            Dim pairs As New System.Collections.Hashtable
            For i As Integer = 0 To List.Count - 1
                pairs(List.Item(i)) = Other.List.Item(i)
            Next
            List.Sort()
            Other.List.Clear()
            For Each item As Object In List
                Other.List.Add(pairs(item))
            Next
        End Sub
    End Class

    'wraps a standard list which can hold ids
    Protected _ids As New BaseList(Me) 'list of string ids
    Protected _objs As New BaseList(Me) ' list of objects that have those ids

    ''' <summary>
    ''' Called in both directions: the object side passes an object and needs its id back, while the
    ''' id side passes an id and needs its object.
    ''' </summary>
    Public MustOverride Function GetPartner(ByVal obj As Object) As Object

    Public ReadOnly Property Ids() As BaseList
        Get
            Return _ids
        End Get
    End Property

    Public ReadOnly Property Objects() As BaseList
        Get
            Return _objs
        End Get
    End Property

    ''' <summary>
    ''' Field initializers have already created both sides by this point. Linking them here gives
    ''' each side its Other before any add or remove can run.
    ''' </summary>
    Sub New()
        MyBase.New()
        _ids.Other = _objs
        _objs.Other = _ids
    End Sub

#Region "ICollection Members"

    Public Sub CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements System.Collections.IList.CopyTo
        _objs.CopyTo(array, index)
    End Sub

    Public ReadOnly Property Count() As Integer Implements System.Collections.IList.Count
        Get
            Return _objs.Count
        End Get
    End Property

    Public ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.IList.IsSynchronized
        Get
            Return _objs.IsSynchronized
        End Get
    End Property

    Public ReadOnly Property SyncRoot() As Object Implements System.Collections.IList.SyncRoot
        Get
            Return _objs.SyncRoot
        End Get
    End Property

#End Region

#Region "IEnumerable Members"

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IList.GetEnumerator
        Return _objs.GetEnumerator()
    End Function

#End Region

#Region "IList Members"

    Public Function Add(ByVal value As Object) As Integer Implements System.Collections.IList.Add
        ' Adding through the owner always starts from the object side, so GetPartner is asked for
        ' the object's id.
        Return _objs.Add(value)
    End Function

    Public Sub Clear() Implements System.Collections.IList.Clear
        _objs.Clear()
    End Sub

    Public Function Contains(ByVal value As Object) As Boolean Implements System.Collections.IList.Contains
        Return _objs.Contains(value)
    End Function

    Public Function IndexOf(ByVal value As Object) As Integer Implements System.Collections.IList.IndexOf
        Return _objs.IndexOf(value)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As Object) Implements System.Collections.IList.Insert
        _objs.Insert(index, value)
    End Sub

    Public ReadOnly Property IsFixedSize() As Boolean Implements System.Collections.IList.IsFixedSize
        Get
            Return _objs.IsFixedSize
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean Implements System.Collections.IList.IsReadOnly
        Get
            Return _objs.IsReadOnly
        End Get
    End Property

    Default Public Property Item(ByVal index As Integer) As Object Implements System.Collections.IList.Item
        Get
            Return _objs.Item(index)
        End Get
        Set(ByVal Value As Object)
            _objs.Item(index) = Value
        End Set
    End Property

    Public Sub Remove(ByVal value As Object) Implements System.Collections.IList.Remove
        _objs.Remove(value)
    End Sub

    Public Sub RemoveAt(ByVal index As Integer) Implements System.Collections.IList.RemoveAt
        _objs.RemoveAt(index)
    End Sub

#End Region

    Public Function GetById(ByVal id As Object) As Object
        ' The id's index in the id list is the object's index in the object list. An unknown id
        ' gives -1, which the inner ArrayList rejects with an ArgumentOutOfRangeException.
        Dim index As Integer = _ids.IndexOf(id)
        Return _objs.Item(index) 'this should give us the actual object!
    End Function

End Class
