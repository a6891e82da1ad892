' Wraps tblTestType in UserDatabase.Db with a ClientDbTestType data set; it sets no key or order,
' leaves Fill to the caller and keeps the inherited IsReadOnly.
Imports StudyBuddy.Common
Public Class ClientTableTestType
    Inherits Table
    Public Const tblName As String = "tblTestType"
#Region "Constructors"
    Public Sub New()
        MyBase.New(UserDatabase.Db, "tblTestType", New ClientDbTestType())
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property TestTypeDataSet() As ClientDbTestType
        Get
            Return CType(DataSet, ClientDbTestType)
        End Get
    End Property
#End Region
#Region "Methods"
#End Region
End Class
