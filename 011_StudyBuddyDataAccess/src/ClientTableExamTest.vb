' Wraps tblExamTest in UserDatabase.Db with a ClientDbExamTest data set and sets no key or order;
' the constructor does not call Fill, and IsReadOnly is overridden to return False.
Imports StudyBuddy.Common
Public Class ClientTableExamTest
    Inherits Table
    Public Const tblName As String = "tblExamTest"
#Region "Constructors"
    Public Sub New()
        MyBase.New(UserDatabase.Db, "tblExamTest", New ClientDbExamTest())
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property ExamTestDataSet() As ClientDbExamTest
        Get
            Return CType(DataSet, ClientDbExamTest)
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
