Imports StudyBuddy.BusinessLogic.Question
Imports StudyBuddy

''' <summary>
''' Placeholder panel shown when no module or question is selected. It has no answers, so clearing
''' and displaying do nothing.
''' </summary>
Public Class BlankIn
    Inherits BaseAnswerControlIn

    Private modName As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitMessage()
    End Sub

    Public Sub New(ByVal topCtrl As AnswerControlIn)
        MyBase.New(topCtrl)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitMessage()
    End Sub

    ''' <summary>
    ''' Both constructors fill the message with the steps, named for the module.
    ''' </summary>
    Private Sub InitMessage()
        If DesignMode() Then
            ' The designer gets the fixed name Unit. At run time the name comes from the shared
            ' resources.
            modName = "Unit"
        Else
            modName = StudyBuddyResources.Resources.ModuleName
        End If
        'Initialize Message
        Message.Text = "No " + modName + " or Question selected." & vbNewLine & vbNewLine
        Message.Text = Message.Text + "Steps to create a " + modName + ":" & vbNewLine
        Message.Text = Message.Text + "1. Select or Add " + modName + vbNewLine
        Message.Text = Message.Text + "2. Select or Add Question" & vbNewLine
        Message.Text = Message.Text + "3. Select Question Type" & vbNewLine
        Message.Text = Message.Text + "4. Add Answers and Hints" & vbNewLine
    End Sub

    Public Overrides Sub ClearAnswers()
        ' Do nothing
    End Sub

    Public Overrides Sub DisplayAnswers()
        ' Do nothing
    End Sub

    ''' <summary>
    ''' Accepts no question type, so Validate throws for any non-null question.
    ''' </summary>
    Public Overrides Function Valid(ByVal type As StudyBuddy.BusinessLogic.Question.QuestionType) As Boolean
        Return False
    End Function

End Class
