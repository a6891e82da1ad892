Option Explicit On 

Imports System.Collections
Imports System.Text

Public Class VerifyFailureList
   Implements IList
   ''' <summary>
   ''' Backing store; the IList members all forward to it.
   ''' </summary>
   Private _list As New ArrayList

   Public Sub CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements System.Collections.ICollection.CopyTo
     _list.CopyTo(array, index)
   End Sub

   Public ReadOnly Property Count() As Integer Implements System.Collections.ICollection.Count
     Get
       Return _list.Count
     End Get
   End Property

   Public ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
     Get
       Return _list.IsSynchronized
     End Get
   End Property

   Public ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
     Get
       Return _list.SyncRoot
     End Get
   End Property

   Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
     Return _list.GetEnumerator
   End Function

   ''' <summary>
   ''' The Object-typed IList members are Protected, so code holding a VerifyFailureList sees only
   ''' the VerifyFailure overloads, while code using it through IList can still pass any object.
   ''' </summary>
   Protected Overloads Function Add(ByVal value As Object) As Integer Implements System.Collections.IList.Add
     Return _list.Add(value)
   End Function

   Public Overloads Function Add(ByVal value As VerifyFailure) As Integer
     Return _list.Add(value)
   End Function

   Public Overloads Sub Clear() Implements System.Collections.IList.Clear
     _list.Clear()
   End Sub

   Protected Overloads Function Contains(ByVal value As Object) As Boolean Implements System.Collections.IList.Contains
     Return _list.Contains(value)
   End Function

   ''' <summary>
   ''' Declared without a return type, so the Boolean from ArrayList.Contains is returned as Object.
   ''' </summary>
   Public Overloads Function Contains(ByVal value As VerifyFailure)
     Return _list.Contains(value)
   End Function

   Protected Function IndexOf(ByVal value As Object) As Integer Implements System.Collections.IList.IndexOf
     Return _list.IndexOf(value)
   End Function

   ''' <summary>
   ''' The typed IndexOf overload is Protected as well, so the class itself exposes no public
   ''' IndexOf.
   ''' </summary>
   Protected Function IndexOf(ByVal value As VerifyFailure) As Integer
     Return _list.IndexOf(value)
   End Function

   Protected Overloads Sub Insert(ByVal index As Integer, ByVal value As Object) Implements System.Collections.IList.Insert
     _list.Insert(index, value)
   End Sub

   Public Overloads Sub Insert(ByVal index As Integer, ByVal value As VerifyFailure)
     _list.Insert(index, value)
   End Sub

   Public ReadOnly Property IsFixedSize() As Boolean Implements System.Collections.IList.IsFixedSize
     Get
       Return _list.IsFixedSize
     End Get
   End Property

   Public ReadOnly Property IsReadOnly() As Boolean Implements System.Collections.IList.IsReadOnly
     Get
       Return _list.IsReadOnly
     End Get
   End Property

   ''' <summary>
   ''' The indexer takes and returns Object, so it is a public path that accepts values other than
   ''' VerifyFailure.
   ''' </summary>
   Default Public Property Item(ByVal index As Integer) As Object Implements System.Collections.IList.Item
     Get
       Return _list.Item(index)
     End Get
     Set(ByVal Value As Object)
       _list.Item(index) = Value
     End Set
   End Property

   Protected Overloads Sub Remove(ByVal value As Object) Implements System.Collections.IList.Remove
     _list.Remove(value)
   End Sub

   Public Overloads Sub Remove(ByVal value As VerifyFailure)
     _list.Remove(value)
   End Sub

   Public Sub RemoveAt(ByVal index As Integer) Implements System.Collections.IList.RemoveAt
     _list.RemoveAt(index)
   End Sub

   ''' <summary>
   ''' Passing this same non-empty list throws, because adding to the ArrayList while it is being
   ''' enumerated makes its enumerator raise InvalidOperationException.
   ''' </summary>
   Public Sub AddRange(ByVal list As VerifyFailureList)
     For Each f As VerifyFailure In list
       Add(f)
     Next
   End Sub

   ''' <summary>
   ''' Joins each failure's Reason with CR LF between entries and none at the end: reasons "A" and
   ''' "B" give "A", CR LF, "B", and an empty list gives an empty string. Every element is cast to
   ''' VerifyFailure, so any other object stored through IList raises InvalidCastException here.
   ''' </summary>
   Public Overrides Function ToString() As String
     Dim bldr As New StringBuilder
     For Each failure As VerifyFailure In _list
       If bldr.Length > 0 Then
         bldr.Append(Chr(13) & Chr(10))
       End If
       bldr.Append(failure.Reason)
     Next
     Return bldr.ToString
   End Function

End Class
