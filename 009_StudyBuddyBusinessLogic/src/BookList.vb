Option Explicit On 


''' <summary>
''' Maintains a pair list of Books, Ids
''' </summary>
Public Class BookList
       Inherits StudyBuddyPairList

	Public Sub New()
     MyBase.New()
   End Sub
#Region " Cast "

   ' When casting to a book, the obj parameter can be an Id or a Book
   Public Overrides Function GetPartner(ByVal obj As Object) As Object
     If obj.GetType Is GetType(Integer) Then
       Return Book.GetById(obj)
     Else
       Dim book As Book = obj
       Return book.Id
     End If
   End Function

#End Region
 End Class
