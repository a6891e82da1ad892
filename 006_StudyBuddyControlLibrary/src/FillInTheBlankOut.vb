''' <summary>
''' The student types the answer. It is right when it matches the answer text: as a number when
''' the answer is numeric only, else as trimmed text, ignoring capitals when the answer says so.
''' Text holds the typed answer, which fclsMain checks before submitting.
''' </summary>
Public Class FillInTheBlankOut
    Inherits AnswerControlOut

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        QuestionType = QuestionType.FillInTheBlank
    End Sub

    Public Overrides Sub ClearAnswers()
        txtAnswer.Text = ""
    End Sub

    Public Overrides Sub DisplayAnswers()
        ClearAnswers()
    End Sub

    Private Sub txtAnswer_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtAnswer.TextChanged
        Text = txtAnswer.Text
        NoAnswer = Text.Trim.Length = 0
    End Sub

    Public Overrides ReadOnly Property IsCorrect() As Boolean
        Get
            Return Matches(txtAnswer.Text, CurrentAnswer.Answer, CurrentAnswer)
        End Get
    End Property

    Public Overrides ReadOnly Property CorrectAnswer() As String
        Get
            Return CurrentAnswer.Answer
        End Get
    End Property

    Friend Shared Function Matches(ByVal typed As String, ByVal expected As String, ByVal ans As Answer) As Boolean
        If ans.NumericOnly Then
            Return IsNumeric(typed) AndAlso CDbl(typed) = Val(expected)
        End If
        Return String.Compare(typed.Trim, expected.Trim, ans.IgnoreCapitalization) = 0
    End Function

End Class
