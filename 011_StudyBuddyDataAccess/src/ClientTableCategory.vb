' Wraps tblCategory in ClientDatabase.Db with a ClientDbCategory data set, calls Fill while
' constructing, and overrides IsReadOnly to return True; CategoryDataSet casts the inherited
' DataSet back.
Imports StudyBuddy.Common
Public Class ClientTableCategory
    Inherits Table
    Public Const tblName As String = "tblCategory"
    Public Sub New()
        MyBase.New(ClientDatabase.Db, "tblCategory", New ClientDbCategory)
        Fill()
    End Sub
    Public ReadOnly Property CategoryDataSet() As ClientDbCategory
        Get
            Return CType(DataSet, ClientDbCategory)
        End Get
    End Property
    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            Return True
        End Get
    End Property
End Class
