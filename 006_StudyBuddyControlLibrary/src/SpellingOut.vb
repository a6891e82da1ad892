''' <summary>
''' The student types the word that was read out, which is the question text. The answer's
''' definition and its sentence, with the word blanked out, are shown as clues.
''' </summary>
Public Class SpellingOut
    Inherits AnswerControlOut

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Overrides Sub ClearAnswers()
        txtAnswer.Text = ""
    End Sub

    Public Overrides Sub DisplayAnswers()
        ClearAnswers()
        lblDefinition.Text = CurrentAnswer.Definition
        lblSentence.Text = Replace(CurrentAnswer.Sentence, Question.Question, "_____", , , CompareMethod.Text)
    End Sub

    Private Sub txtAnswer_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtAnswer.TextChanged
        NoAnswer = txtAnswer.Text.Trim.Length = 0
    End Sub

    Public Overrides ReadOnly Property IsCorrect() As Boolean
        Get
            Return FillInTheBlankOut.Matches(txtAnswer.Text, Question.Question, CurrentAnswer)
        End Get
    End Property

    Public Overrides ReadOnly Property CorrectAnswer() As String
        Get
            Return Question.Question
        End Get
    End Property

End Class
