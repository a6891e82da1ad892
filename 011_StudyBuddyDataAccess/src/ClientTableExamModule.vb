' Wraps tblExamModule in UserDatabase.Db with a ClientDbExamModule data set, storing the given
' ExamTestKey as Key once the base constructor has run; it does not call Fill itself, and
' IsReadOnly returns False.
Imports StudyBuddy.Common
Public Class ClientTableExamModule
    Inherits Table
    Public Const tblName As String = "tblExamModule"
#Region "Constructors"
    Public Sub New(ByVal _key As ExamTestKey)
        MyBase.New(UserDatabase.Db, "tblExamModule", New ClientDbExamModule())
        Key = _key
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property ExamModuleDataSet() As ClientDbExamModule
        Get
            Return CType(DataSet, ClientDbExamModule)
        End Get
    End Property
    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            Return False
        End Get
    End Property
#End Region
#Region "Methods"
#End Region
End Class
