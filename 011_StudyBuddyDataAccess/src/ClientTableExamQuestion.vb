' Wraps tblExamQuestion in UserDatabase.Db with a ClientDbExamQuestion data set, storing the given
' ExamTestKey as Key and setting Order to the QuestionPos column; Fill is left to the caller, and
' IsReadOnly returns False.
Imports StudyBuddy.Common
Public Class ClientTableExamQuestion
    Inherits Table
    Public Const tblName As String = "tblExamQuestion"
#Region "Constructors"
    Public Sub New(ByVal _key As ExamTestKey)
        MyBase.New(UserDatabase.Db, "tblExamQuestion", New ClientDbExamQuestion())
        Key = _key
        Order = "QuestionPos"
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property ExamQuestionDataSet() As ClientDbExamQuestion
        Get
            Return CType(DataSet, ClientDbExamQuestion)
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
