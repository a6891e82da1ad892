' Wraps tblOrganization in ClientDatabase.Db with a ClientDbOrganization data set, calls Fill
' while constructing, and keeps the inherited IsReadOnly.
Imports StudyBuddy.Common
Public Class ClientTableOrganization
    Inherits Table
    Public Const tblName As String = "tblOrganization"
    Public Sub New()
        MyBase.New(ClientDatabase.Db, "tblOrganization", New ClientDbOrganization)
        Fill()
    End Sub
    Public ReadOnly Property OrganizationDataSet() As ClientDbOrganization
        Get
            Return CType(DataSet, ClientDbOrganization)
        End Get
    End Property
End Class
