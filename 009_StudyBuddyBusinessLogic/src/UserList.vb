Option Explicit On 


''' <summary>
''' Maintains a pair list of Users, Ids
''' </summary>
Public Class UserList
       Inherits StudyBuddyPairList

	Public Sub New()
		MyBase.New()
   End Sub
#Region " Cast "

   ' When casting to a user, the obj parameter can be an Id or a User
   Public Overrides Function GetPartner(ByVal obj As Object) As Object
     If obj.GetType Is GetType(Integer) Then
       Return User.GetById(obj)
     Else
       Dim myUser As User = obj
       Return myUser.Id
     End If
   End Function
#End Region
 End Class
