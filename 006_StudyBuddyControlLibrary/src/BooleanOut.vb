''' <summary>
''' Shows True and False, or Yes and No for a yes/no question. The answer's TrueFalse flag is the
''' right value.
''' </summary>
Public Class BooleanOut
    Inherits AnswerControlOut

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Overrides Sub ClearAnswers()
        rdoTrue.Checked = False
        rdoFalse.Checked = False
    End Sub

    Public Overrides Sub DisplayAnswers()
        ClearAnswers()
        If Question.Type = QuestionType.YesNo Then
            rdoTrue.Text = "Yes"
            rdoFalse.Text = "No"
        End If
    End Sub

    Private Sub rdo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdoTrue.CheckedChanged, rdoFalse.CheckedChanged
        NoAnswer = Not rdoTrue.Checked And Not rdoFalse.Checked
    End Sub

    Public Overrides ReadOnly Property IsCorrect() As Boolean
        Get
            Return Not NoAnswer AndAlso rdoTrue.Checked = CurrentAnswer.TrueFalse
        End Get
    End Property

    Public Overrides ReadOnly Property CorrectAnswer() As String
        Get
            Return IIf(CurrentAnswer.TrueFalse, rdoTrue.Text, rdoFalse.Text)
        End Get
    End Property

End Class
