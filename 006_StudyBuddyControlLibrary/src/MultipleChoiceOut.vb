''' <summary>
''' Shows a multiple choice question's non-blank answers as option buttons, shuffled when the
''' question rotates its answers. The chosen answer becomes the current one.
''' </summary>
Public Class MultipleChoiceOut
    Inherits AnswerControlOut

    Public Overrides Sub ClearAnswers()
        Controls.Clear()
    End Sub

    Public Overrides Sub DisplayAnswers()
        ClearAnswers()
        NoAnswer = True
        Dim top As Integer = 0
        For Each ans As Answer In Choices(Question)
            If ans.Answer.Length > 0 Then
                Dim rdo As New RadioButton
                rdo.Text = ans.Answer
                rdo.Tag = ans
                rdo.SetBounds(0, top, Width, 24)
                AddHandler rdo.CheckedChanged, AddressOf Choice_CheckedChanged
                Controls.Add(rdo)
                top += 24
            End If
        Next
    End Sub

    ''' <summary>
    ''' The question's answers, in random order when the question rotates them.
    ''' </summary>
    Friend Shared Function Choices(ByVal q As Question) As ArrayList
        Dim list As New ArrayList(q.Answers)
        If q.AnswersRotate Then
            Dim rnd As New Random
            For i As Integer = list.Count - 1 To 1 Step -1
                Dim j As Integer = rnd.Next(i + 1)
                Dim o As Object = list(i)
                list(i) = list(j)
                list(j) = o
            Next
        End If
        Return list
    End Function

    Protected Sub Choice_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If CType(sender, RadioButton).Checked Then
            CurrentAnswer = CType(sender, RadioButton).Tag
            NoAnswer = False
        End If
    End Sub

    Public Overrides ReadOnly Property IsCorrect() As Boolean
        Get
            Return Not NoAnswer AndAlso CurrentAnswer.CorrectAnswer
        End Get
    End Property

    Public Overrides ReadOnly Property CorrectAnswer() As String
        Get
            For Each ans As Answer In AnswerList
                If ans.CorrectAnswer Then Return ans.Answer
            Next
            Return ""
        End Get
    End Property

End Class
