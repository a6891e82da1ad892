' Wraps tblBible in ClientDatabase.Db with a ClientDbBible data set and calls Fill while
' constructing, so callers need not.
Imports StudyBuddy.Common
Public Class ClientTableBible
    Inherits Table
    Public Const tblName As String = "tblBible"
    Public Sub New()
        MyBase.New(ClientDatabase.Db, "tblBible", New ClientDbBible)
        Fill()
    End Sub
    Public ReadOnly Property BibleDataSet() As ClientDbBible
        Get
            Return CType(DataSet, ClientDbBible)
        End Get
    End Property
End Class
