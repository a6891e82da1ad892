' Wraps tblTestAssign in UserDatabase.Db with a ClientDbTestAssign data set; the constructor sets
' Key to IdKey("UserId", id) first and only then calls Fill, so Fill runs with that key in place.
Imports StudyBuddy.Common
Public Class ClientTableTestAssign
    Inherits Table
    Public Const tblName As String = "tblTestAssign"
#Region "Constructors"
    Public Sub New(ByVal id As Integer)
        MyBase.New(UserDatabase.Db, "tblTestAssign", New ClientDbTestAssign())
        Key = New IdKey("UserId", id)
        Fill()
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property TestAssignDataSet() As ClientDbTestAssign
        Get
            Return CType(DataSet, ClientDbTestAssign)
        End Get
    End Property
#End Region
#Region "Methods"
#End Region
End Class
