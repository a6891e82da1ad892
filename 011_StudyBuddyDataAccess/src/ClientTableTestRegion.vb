' Wraps tblTestRegion in UserDatabase.Db with a ClientDbTestRegion data set; it sets no key or
' order, leaves Fill to the caller and keeps the inherited IsReadOnly.
Imports StudyBuddy.Common
Public Class ClientTableTestRegion
    Inherits Table
    Public Const tblName As String = "tblTestRegion"
#Region "Constructors"
    Public Sub New()
        MyBase.New(UserDatabase.Db, "tblTestRegion", New ClientDbTestRegion())
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property TestRegionDataSet() As ClientDbTestRegion
        Get
            Return CType(DataSet, ClientDbTestRegion)
        End Get
    End Property
#End Region
#Region "Methods"
#End Region
End Class
