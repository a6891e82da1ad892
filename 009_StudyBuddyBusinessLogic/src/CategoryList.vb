''' <summary>
''' Pairs categories with their ids: GetPartner turns a boxed Integer into its Category through
''' Category.GetById, and any other object, cast to Category, into its Id.
''' </summary>
Public Class CategoryList
    Inherits StudyBuddyPairList

    #region "Constructor"
    Public Sub New()
        MyBase.New()
	End Sub
    #End Region

    #region "Method GetPartner"
    public overrides Function GetPartner(obj as Object) as Object
	if obj.GetType() Is GetType(Integer) then
            Return Category.GetById(CInt(obj))
        else
            Return CType(obj, Category).Id
		End If
	End Function
#End Region

End Class
