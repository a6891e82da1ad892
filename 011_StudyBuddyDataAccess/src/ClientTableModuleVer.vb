' Wraps tblModuleVer in UserDatabase.Db with a ClientDbModuleVer data set; it sets no key or
' order, does not call Fill, and keeps the inherited IsReadOnly.
Imports StudyBuddy.Common
Public Class ClientTableModuleVer
    Inherits Table
    Public Const tblName As String = "tblModuleVer"
#Region "Constructors"
    Public Sub New()
        MyBase.New(UserDatabase.Db, "tblModuleVer", New ClientDbModuleVer())
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property ModuleVerDataSet() As ClientDbModuleVer
        Get
            Return CType(DataSet, ClientDbModuleVer)
        End Get
    End Property
#End Region
#Region "Methods"
#End Region
End Class
