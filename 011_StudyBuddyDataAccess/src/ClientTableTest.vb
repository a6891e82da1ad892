' Wraps tblTest in UserDatabase.Db with a ClientDbTest data set; it sets no key or order, leaves
' Fill to the caller and keeps the inherited IsReadOnly.
Imports StudyBuddy.Common
Public Class ClientTableTest
    Inherits Table
    Public Const tblName As String = "tblTest"
#Region "Constructors"
    Public Sub New()
        MyBase.New(UserDatabase.Db, "tblTest", New ClientDbTest())
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property TestDataSet() As ClientDbTest
        Get
            Return CType(DataSet, ClientDbTest)
        End Get
    End Property
#End Region
#Region "Methods"
#End Region
End Class
