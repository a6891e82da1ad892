' Wraps tblTestCategory in UserDatabase.Db with a ClientDbTestCat data set; it sets no key or
' order, leaves Fill to the caller and keeps the inherited IsReadOnly.
Imports StudyBuddy.Common
Public Class ClientTableTestCat
    Inherits Table
    Public Const tblName As String = "tblTestCategory"
#Region "Constructors"
    Public Sub New()
        MyBase.New(UserDatabase.Db, "tblTestCategory", New ClientDbTestCat())
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property TestCatDataSet() As ClientDbTestCat
        Get
            Return CType(DataSet, ClientDbTestCat)
        End Get
    End Property
#End Region
#Region "Methods"
#End Region
End Class
