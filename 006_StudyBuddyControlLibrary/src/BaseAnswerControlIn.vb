' A base user control for answer-entry editors that keep no answer state of their own. Question,
' module, answer list, current answer and autosave are all read and written through the top
' AnswerControlIn passed to the second constructor. Without a top control, the getters return
' Nothing, False or an empty string and the setters do nothing. Derived editors override Valid to
' accept their question types, and Validate uses it to reject a question given to the wrong kind
' of editor. DisplayAnswers and ClearAnswers are empty hooks for the same subclasses.
Imports System.ComponentModel
Imports StudyBuddy.BusinessLogic.Question

Public Class BaseAnswerControlIn
    Inherits System.Windows.Forms.UserControl

    Implements IAnswerControlIn

    ''' <summary>
    ''' Owner of all shared state; it stays Nothing when the parameterless constructor is used.
    ''' </summary>
    Private _topCtrl As AnswerControlIn

    ''' <summary>
    ''' Errors raised while building the child controls are passed to ErrorHandler instead of
    ''' leaving the constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Try
            InitializeComponent()
        Catch ex As Exception
            HandleError(ex)
        End Try
        'Add any initialization after the InitializeComponent() call
    End Sub

    Public Sub New(ByVal topCtrl As AnswerControlIn)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Try
            InitializeComponent()
            _topCtrl = topCtrl
        Catch ex As Exception
            HandleError(ex)
        End Try

        'Add any initialization after the InitializeComponent() call
    End Sub

    Public ReadOnly Property TopControl() As AnswerControlIn
        Get
            Return _topCtrl
        End Get
    End Property

    Private Sub Save()
        If Not ModuleVer Is Nothing Then
            ModuleVer.Save()
        End If
    End Sub

    'Go to the top of the control hierarchy and invoke autosave from there.
    Public Sub DoAutoSave() Implements IAnswerControlIn.DoAutoSave
        TopControl.DoAutoSave()
    End Sub

    Public Property AutoSave() As Boolean Implements IAnswerControlIn.AutoSave
        Get
            ' AndAlso short-circuits, so a missing top control reads as autosave off instead of
            ' dereferencing Nothing.
            Return Not TopControl Is Nothing AndAlso TopControl.AutoSave
        End Get
        Set(ByVal Value As Boolean)
            If Not TopControl Is Nothing Then
                TopControl.AutoSave = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The base accepts no type, so Validate throws for any question that is not Nothing until a
    ''' subclass overrides this.
    ''' </summary>
    Public Overridable Function Valid(ByVal type As QuestionType) As Boolean Implements IAnswerControlIn.Valid
        Return False
    End Function

    ''' <summary>
    ''' A Nothing question passes with no check; any other question must have a Type that Valid
    ''' accepts, or an InvalidOperationException is thrown before it can be assigned.
    ''' </summary>
    Public Sub Validate(ByVal q As StudyBuddy.BusinessLogic.Question) Implements IAnswerControlIn.Validate
        If Not q Is Nothing Then
            If Not Valid(q.Type) Then
                Throw New System.InvalidOperationException("Attempt to assign question of incorrect type to control.")
            End If
        End If
    End Sub

    Public Property Question() As StudyBuddy.BusinessLogic.Question Implements IAnswerControlIn.Question
        Get
            If Not TopControl Is Nothing Then
                Return TopControl.Question
            End If
            Return Nothing
        End Get
        Set(ByVal Value As StudyBuddy.BusinessLogic.Question)
            If Not TopControl Is Nothing Then
                TopControl.Question = Value
            End If
        End Set
    End Property

    Public Property ModuleVer As BusinessLogic.ModuleVer Implements IAnswerControlIn.ModuleVer
        Get
            If Not TopControl Is Nothing Then
                Return TopControl.ModuleVer
            End If
            Return Nothing
        End Get
        Set(ByVal Value As BusinessLogic.ModuleVer)
            If Not TopControl Is Nothing Then
                TopControl.ModuleVer = Value
            End If
        End Set
    End Property

    Public ReadOnly Property ModuleName() As String Implements IAnswerControlIn.ModuleName
        Get
            ' Gives the module's Name, or an empty string when no module can be reached through
            ' the top control.
            If Not ModuleVer Is Nothing Then
                Return ModuleVer.Name
            End If
            Return ""
        End Get
    End Property

    Public ReadOnly Property AnswerList() As BusinessLogic.AnswerList Implements IAnswerControlIn.AnswerList
        Get
            If Not TopControl Is Nothing Then
                Return TopControl.AnswerList
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes go straight to the top control, so every editor sharing that top control
    ''' sees the same current answer.
    ''' </summary>
    Public Property CurrentAnswer() As BusinessLogic.Answer Implements IAnswerControlIn.CurrentAnswer
        Get
            If Not TopControl Is Nothing Then
                Return TopControl.CurrentAnswer
            End If
            Return Nothing
        End Get
        Set(ByVal Value As BusinessLogic.Answer)
            If Not TopControl Is Nothing Then
                TopControl.CurrentAnswer = Value
            End If
        End Set
    End Property

    Protected Sub HandleError(ByVal ex As Exception)
        ErrorHandler.HandleError(ex, Parent, "Error")
    End Sub

    Public Overridable Sub DisplayAnswers() Implements IAnswerControlIn.DisplayAnswers
    End Sub

    Public Overridable Sub ClearAnswers() Implements IAnswerControlIn.ClearAnswers
    End Sub

End Class
