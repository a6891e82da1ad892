' Wraps tblLanguage in ClientDatabase.Db with a ClientDbLanguage data set, calls Fill while
' constructing, and reports IsReadOnly as True; LanguageDataSet casts the inherited DataSet back.
Imports StudyBuddy.Common
Public Class ClientTableLanguage
    Inherits Table
    Public Const tblName As String = "tblLanguage"
    Public Sub New()
        MyBase.New(ClientDatabase.Db, "tblLanguage", New ClientDbLanguage)
        Fill()
    End Sub
    Public ReadOnly Property LanguageDataSet() As ClientDbLanguage
        Get
            Return CType(DataSet, ClientDbLanguage)
        End Get
    End Property
    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            Return True
        End Get
    End Property
End Class
