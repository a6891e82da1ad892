' Wraps tblType in ClientDatabase.Db with a ClientDbType data set, calls Fill while constructing,
' and reports IsReadOnly as True; TypeDataSet casts the inherited DataSet back.
Imports StudyBuddy.Common
Public Class ClientTableType
    Inherits Table
    Public Const tblName As String = "tblType"
    Public Sub New()
        MyBase.New(ClientDatabase.Db, "tblType", New ClientDbType)
        Fill()
    End Sub
    Public ReadOnly Property TypeDataSet() As ClientDbType
        Get
            Return CType(DataSet, ClientDbType)
        End Get
    End Property
    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            Return True
        End Get
    End Property
End Class
