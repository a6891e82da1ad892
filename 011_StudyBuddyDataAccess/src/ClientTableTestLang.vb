' Wraps tblTestLanguage in UserDatabase.Db with a ClientDbTestLanguage data set; it sets no key or
' order, leaves Fill to the caller and keeps the inherited IsReadOnly.
Imports StudyBuddy.Common
Public Class ClientTableTestLang
    Inherits Table
    Public Const tblName As String = "tblTestLanguage"
#Region "Constructors"
    Public Sub New()
        MyBase.New(UserDatabase.Db, "tblTestLanguage", New ClientDbTestLanguage())
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property TestLangDataSet() As ClientDbTestLanguage
        Get
            Return CType(DataSet, ClientDbTestLanguage)
        End Get
    End Property
#End Region
#Region "Methods"
#End Region
End Class
