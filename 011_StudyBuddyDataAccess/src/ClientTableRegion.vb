' Wraps tblRegion in ClientDatabase.Db with a ClientDbRegion data set, calls Fill while
' constructing, and reports IsReadOnly as True; RegionDataSet casts the inherited DataSet back.
Imports StudyBuddy.Common
Public Class ClientTableRegion
    Inherits Table
    Public Const tblName As String = "tblRegion"
    Public Sub New()
        MyBase.New(ClientDatabase.Db, "tblRegion", New ClientDbRegion)
        Fill()
    End Sub
    Public ReadOnly Property RegionDataSet() As ClientDbRegion
        Get
            Return CType(DataSet, ClientDbRegion)
        End Get
    End Property
    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            Return True
        End Get
    End Property
End Class
