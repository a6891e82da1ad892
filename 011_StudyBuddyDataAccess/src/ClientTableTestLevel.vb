' Wraps tblTestLevel in UserDatabase.Db with a ClientDbTestLevel data set; it sets no key or
' order, leaves Fill to the caller and keeps the inherited IsReadOnly.
Imports StudyBuddy.Common
Public Class ClientTableTestLevel
    Inherits Table
    Public Const tblName As String = "tblTestLevel"
#Region "Constructors"
    Public Sub New()
        MyBase.New(UserDatabase.Db, "tblTestLevel", New ClientDbTestLevel())
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property TestLevelDataSet() As ClientDbTestLevel
        Get
            Return CType(DataSet, ClientDbTestLevel)
        End Get
    End Property
#End Region
#Region "Methods"
#End Region
End Class
