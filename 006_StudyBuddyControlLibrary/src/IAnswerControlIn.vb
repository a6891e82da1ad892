''' <summary>
''' An answer-entry control of the topic builder: the question and module it edits, the answers and
''' the current one, and the autosave of its edits.
''' </summary>
Public Interface IAnswerControlIn
    Sub DoAutoSave()
    Property AutoSave() As Boolean
    Function Valid(ByVal type As BusinessLogic.Question.QuestionType) As Boolean
    Sub Validate(ByVal q As BusinessLogic.Question)
    Property Question() As BusinessLogic.Question
    Property ModuleVer() As BusinessLogic.ModuleVer
    ReadOnly Property ModuleName() As String
    ReadOnly Property AnswerList() As BusinessLogic.AnswerList
    Property CurrentAnswer() As BusinessLogic.Answer
    Sub DisplayAnswers()
    Sub ClearAnswers()
End Interface
