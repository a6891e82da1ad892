' A base panel for showing a question's answers. It holds the question, its answer list, the
' current answer, the question type and the module for derived display controls. Assigning
' Question resets this state: the answers come from the question, the first answer becomes current
' and the no-answer flag is set. It then calls ClearAnswers followed by DisplayAnswers, which
' derived classes override to draw the answers. IsCorrect and CorrectAnswer return fixed values in
' this base, so the text FunFact gives depends on how subclasses override them.
Imports StudyBuddy.BusinessLogic
Imports StudyBuddy.BusinessLogic.Question

Public Class AnswerControlOut
    Inherits System.Windows.Forms.Panel

    Dim m_question As Question
    Dim m_answerList As AnswerList
    Dim m_currentAnswer As Answer
    Dim m_questionType As QuestionType = QuestionType.TrueFalse
    Dim m_module As ModuleVer
    ''' <summary>
    ''' True until a derived control records an answer, and set back to True on every Question
    ''' assignment.
    ''' </summary>
    Dim m_bNoAnswer As Boolean

    Public Sub New()
        MyBase.new()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Setting needs a question with at least one answer, because index 0 becomes the current
    ''' answer; ClearAnswers always runs before DisplayAnswers on each assignment.
    ''' </summary>
    Public Property Question() As Question
        Get
            Return m_question
        End Get
        Set(ByVal Value As Question)
            m_question = Value
            m_answerList = m_question.Answers
            m_currentAnswer = CType(m_answerList(0), Answer)
            m_bNoAnswer = True
            ClearAnswers()
            DisplayAnswers()
        End Set
    End Property

    ''' <summary>
    ''' Reads through m_module, so ModuleVer must be set before this property is read.
    ''' </summary>
    Public ReadOnly Property ModuleName() As String
        Get
            Return m_module.ModuleName
        End Get
    End Property

    Public Property ModuleVer() As ModuleVer
        Get
            Return m_module
        End Get
        Set(ByVal Value As ModuleVer)
            m_module = Value
        End Set
    End Property

    Public Property AnswerList() As AnswerList
        Get
            Return m_answerList
        End Get
        Set(ByVal Value As AnswerList)
            m_answerList = Value
        End Set
    End Property

    Public Property CurrentAnswer() As Answer
        Get
            Return m_currentAnswer
        End Get
        Set(ByVal Value As Answer)
            m_currentAnswer = Value
        End Set
    End Property

    Public Property QuestionType() As QuestionType
        Get
            Return m_questionType
        End Get
        Set(ByVal Value As QuestionType)
            m_questionType = Value
        End Set
    End Property

    Public Overridable ReadOnly Property IsCorrect() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' If IsCorrect is False, as in this base, a non-empty FunFactIncorrect is returned, and an
    ''' empty one falls back to FunFact; when there is no current answer the result is an empty
    ''' string.
    ''' </summary>
    Public Overridable ReadOnly Property FunFact() As String
        Get
            If Not CurrentAnswer Is Nothing Then
                If IsCorrect Then
                    Return CurrentAnswer.FunFact
                Else
                    If CurrentAnswer.FunFactIncorrect.Length > 0 Then
                        Return CurrentAnswer.FunFactIncorrect
                    Else
                        Return CurrentAnswer.FunFact
                    End If
                End If
            Else
                Return ""
            End If
        End Get
    End Property

    Public Overridable ReadOnly Property CorrectAnswer() As String
        Get
            Return ""
        End Get
    End Property

    Public Overridable Property NoAnswer() As Boolean
        Get
            Return m_bNoAnswer
        End Get
        Set(ByVal Value As Boolean)
            m_bNoAnswer = Value
        End Set
    End Property

    Public Overridable Sub DisplayAnswers()
        ' Derived classes must override this function
    End Sub

    Public Overridable Sub ClearAnswers()
        ' Derived classes must override this function
    End Sub

    Public Sub HandleError(ByVal ex As System.Exception)
        ErrorHandler.HandleError(ex, Parent, "Error")
    End Sub

End Class
