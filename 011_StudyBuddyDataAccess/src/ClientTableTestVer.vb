' Wraps tblTestVer in UserDatabase.Db with a ClientDbTestVer data set; it sets no key or order,
' leaves Fill to the caller and keeps the inherited IsReadOnly.
Imports StudyBuddy.Common
Public Class ClientTableTestVer
    Inherits Table
    Public Const tblName As String = "tblTestVer"
#Region "Constructors"
    Public Sub New()
        MyBase.New(UserDatabase.Db, "tblTestVer", New ClientDbTestVer())
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property TestVerDataSet() As ClientDbTestVer
        Get
            Return CType(DataSet, ClientDbTestVer)
        End Get
    End Property
#End Region
#Region "Methods"
#End Region
End Class
