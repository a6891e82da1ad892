Option Explicit On 


Public Class TypesList
       Inherits StudyBuddyPairList

	Public Sub New()
		MyBase.New()
   End Sub
#Region " Cast "

   ' When casting, the obj parameter can be an Id or a Type
   Public Overrides Function GetPartner(ByVal obj As Object) As Object
     If obj.GetType Is GetType(Integer) Then
       Return Types.GetById(obj)
     Else
       Dim Type As Types = obj
       Return Type.Id
     End If
   End Function

#End Region
 End Class
