' Wraps tblTestModule in UserDatabase.Db with a ClientDbTestModule data set; it accepts any Key
' and stores it as Key after base construction, and it leaves Fill to the caller.
Imports StudyBuddy.Common
Public Class ClientTableTestModule
    Inherits Table
    Public Const tblName As String = "tblTestModule"
#Region "Constructors"
    Public Sub New(ByVal _key As Key)
        MyBase.New(UserDatabase.Db, "tblTestModule", New ClientDbTestModule())
        Me.Key = _key
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property TestModuleDataSet() As ClientDbTestModule
        Get
            Return CType(DataSet, ClientDbTestModule)
        End Get
    End Property
#End Region
#Region "Methods"
#End Region
End Class
