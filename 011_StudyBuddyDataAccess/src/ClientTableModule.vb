' Wraps tblModule in UserDatabase.Db with a ClientDbModule data set; it sets no key or order,
' leaves Fill to the caller and keeps the inherited IsReadOnly.
Imports StudyBuddy.Common
Public Class ClientTableModule
    Inherits Table
    Public Const tblName As String = "tblModule"
#Region "Constructors"
    Public Sub New()
        MyBase.New(UserDatabase.Db, "tblModule", New ClientDbModule())
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property ModuleDataSet() As ClientDbModule
        Get
            Return CType(DataSet, ClientDbModule)
        End Get
    End Property
#End Region
#Region "Methods"
#End Region
End Class
