''' <summary>
''' The answer editor of the topic builder. It holds the question, module and current answer that
''' its child controls read and write through TopControl, and shows BlankIn while there is no
''' question and AnswerListIn when there is one, and hides it while it has no module.
''' </summary>
Public Class AnswerControlIn
    Inherits System.Windows.Forms.UserControl

    Private m_question As BusinessLogic.Question
    Private m_module As BusinessLogic.ModuleVer
    Private m_currentAnswer As BusinessLogic.Answer
    Private m_bAutoSave As Boolean
    Private m_answerCtrl As BaseAnswerControlIn

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Writes the module, with the edits made to its questions, when AutoSave is on.
    ''' </summary>
    Public Sub DoAutoSave()
        If AutoSave AndAlso Not ModuleVer Is Nothing Then
            ModuleVer.Save()
        End If
    End Sub

    ''' <summary>
    ''' While it is off, the child controls do not write their fields into the answers.
    ''' </summary>
    Public Property AutoSave() As Boolean
        Get
            Return m_bAutoSave
        End Get
        Set(ByVal Value As Boolean)
            m_bAutoSave = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting another question makes its first answer the current one and updates the child
    ''' control; setting the same one again keeps the current answer while the question holds it.
    ''' </summary>
    Public Property Question() As BusinessLogic.Question
        Get
            Return m_question
        End Get
        Set(ByVal Value As BusinessLogic.Question)
            If Value Is Nothing OrElse Not Value Is m_question OrElse Not Value.Answers.Contains(m_currentAnswer) Then m_currentAnswer = Nothing
            m_question = Value
            If m_currentAnswer Is Nothing AndAlso Not Value Is Nothing AndAlso Value.Answers.Count > 0 Then
                m_currentAnswer = Value.Answers(0)
            End If
            UpdateControl()
        End Set
    End Property

    Public Property ModuleVer() As BusinessLogic.ModuleVer
        Get
            Return m_module
        End Get
        Set(ByVal Value As BusinessLogic.ModuleVer)
            m_module = Value
            If Not m_answerCtrl Is Nothing Then m_answerCtrl.Visible = Not Value Is Nothing
        End Set
    End Property

    Public ReadOnly Property AnswerList() As BusinessLogic.AnswerList
        Get
            If m_question Is Nothing Then Return Nothing
            Return m_question.Answers
        End Get
    End Property

    Public Property CurrentAnswer() As BusinessLogic.Answer
        Get
            Return m_currentAnswer
        End Get
        Set(ByVal Value As BusinessLogic.Answer)
            m_currentAnswer = Value
        End Set
    End Property

    ''' <summary>
    ''' Replaces the child control with the one for the current question and shows its answers. A
    ''' child of the same kind is kept, as the user may be clicking into it while the question is
    ''' rebound.
    ''' </summary>
    Public Sub UpdateControl()
        If Not m_answerCtrl Is Nothing AndAlso (TypeOf m_answerCtrl Is AnswerListIn) = (Not m_question Is Nothing) Then
            DisplayAnswers()
            Exit Sub
        End If
        Dim ctrl As BaseAnswerControlIn
        If m_question Is Nothing Then
            ctrl = New BlankIn(Me)
        Else
            ctrl = New AnswerListIn(Me)
        End If
        ctrl.Validate(m_question)
        ctrl.Dock = DockStyle.Fill
        If Not m_answerCtrl Is Nothing Then m_answerCtrl.Dispose()
        m_answerCtrl = ctrl
        Controls.Add(ctrl)
        DisplayAnswers()
    End Sub

    Public Sub DisplayAnswers()
        m_answerCtrl.DisplayAnswers()
    End Sub

End Class
