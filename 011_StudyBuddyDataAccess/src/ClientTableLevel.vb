' Wraps tblLevel in ClientDatabase.Db with a ClientDbLevel data set, calls Fill while
' constructing, and reports IsReadOnly as True; LevelDataSet casts the inherited DataSet back.
Imports StudyBuddy.Common
Public Class ClientTableLevel
    Inherits Table
    Public Const tblName As String = "tblLevel"
    Public Sub New()
        MyBase.New(ClientDatabase.Db, "tblLevel", New ClientDbLevel)
        Fill()
    End Sub
    Public ReadOnly Property LevelDataSet() As ClientDbLevel
        Get
            Return CType(DataSet, ClientDbLevel)
        End Get
    End Property
    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            Return True
        End Get
    End Property
End Class
