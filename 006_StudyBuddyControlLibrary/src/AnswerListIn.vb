''' <summary>
''' Edits the answers of a question of any type, showing the fields the type uses: the answer list
''' and which answer is right (multiple choice, multiple pictures), the right value (true/false,
''' yes/no), the typing rules (fill in the blank, spelling), definition and sentence (spelling),
''' the picture (multiple pictures), book, chapter and verse (Bible verse), and the fun facts.
''' Edits go into the current answer while AutoSave is on; leaving the editor saves the module.
''' </summary>
Public Class AnswerListIn
    Inherits BaseAnswerControlIn

    ' Set while DisplayAnswers fills the fields, so their change events write nothing back.
    Private m_bDisplaying As Boolean

    Public Sub New(ByVal topCtrl As AnswerControlIn)
        MyBase.New(topCtrl)

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Overrides Function Valid(ByVal type As QuestionType) As Boolean
        Return type >= QuestionType.MultipleChoice And type <= QuestionType.BibleVerse
    End Function

    Public Overrides Sub ClearAnswers()
        lboAnswers.Items.Clear()
    End Sub

    Public Overrides Sub DisplayAnswers()
        Dim t As QuestionType = Question.Type
        Dim bList As Boolean = t = QuestionType.MultipleChoice Or t = QuestionType.MultiplePictures
        ShowFor(bList, lboAnswers, btnAdd, btnDelete, chkCorrect)
        ShowFor(bList Or t = QuestionType.FillInTheBlank, lblAnswer, txtAnswer)
        ShowFor(t = QuestionType.TrueFalse Or t = QuestionType.YesNo, chkTrueFalse)
        ShowFor(t = QuestionType.FillInTheBlank, chkNumeric)
        ShowFor(t = QuestionType.FillInTheBlank Or t = QuestionType.Spelling, chkIgnoreCaps)
        ShowFor(t = QuestionType.Spelling, lblDefinition, txtDefinition, lblSentence, txtSentence)
        ShowFor(t = QuestionType.MultiplePictures, btnPicture)
        ShowFor(t = QuestionType.BibleVerse, lblVerse, cboBook, nudChapter, nudVerse)
        chkTrueFalse.Text = IIf(t = QuestionType.YesNo, "Answer is Yes", "Answer is True")

        m_bDisplaying = True
        Try
            If CurrentAnswer Is Nothing AndAlso AnswerList.Count > 0 Then CurrentAnswer = AnswerList(0)
            ClearAnswers()
            For Each ans As BusinessLogic.Answer In AnswerList
                lboAnswers.Items.Add(IIf(ans.Answer.Length > 0, ans.Answer, ans.Picture))
            Next
            lboAnswers.SelectedIndex = AnswerList.IndexOf(CurrentAnswer)
            If CurrentAnswer Is Nothing Then Exit Sub
            txtAnswer.Text = CurrentAnswer.Answer
            chkCorrect.Checked = CurrentAnswer.CorrectAnswer
            chkTrueFalse.Checked = CurrentAnswer.TrueFalse
            chkNumeric.Checked = CurrentAnswer.NumericOnly
            chkIgnoreCaps.Checked = CurrentAnswer.IgnoreCapitalization
            txtDefinition.Text = CurrentAnswer.Definition
            txtSentence.Text = CurrentAnswer.Sentence
            txtFunFact.Text = CurrentAnswer.FunFact
            txtFunFactIncorrect.Text = CurrentAnswer.FunFactIncorrect
            btnPicture.Text = IIf(CurrentAnswer.HasPicture, CurrentAnswer.Picture, "Picture...")
            If t = QuestionType.BibleVerse Then
                If cboBook.Items.Count = 0 Then
                    For Each b As BusinessLogic.Book In BusinessLogic.Book.All
                        cboBook.Items.Add(b)
                    Next
                End If
                cboBook.SelectedIndex = BusinessLogic.Book.All.Ids.IndexOf(CInt(CurrentAnswer.Book))
            End If
            nudChapter.Value = CurrentAnswer.Chapter
            nudVerse.Value = CurrentAnswer.Verse
        Finally
            m_bDisplaying = False
        End Try
    End Sub

    Private Sub ShowFor(ByVal bVisible As Boolean, ByVal ParamArray ctrls() As Control)
        For Each ctrl As Control In ctrls
            ctrl.Visible = bVisible
        Next
    End Sub

    Private Sub Answer_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles txtAnswer.TextChanged, chkCorrect.CheckedChanged, chkTrueFalse.CheckedChanged, chkNumeric.CheckedChanged, chkIgnoreCaps.CheckedChanged, txtDefinition.TextChanged, txtSentence.TextChanged, txtFunFact.TextChanged, txtFunFactIncorrect.TextChanged, cboBook.SelectedIndexChanged, nudChapter.ValueChanged, nudVerse.ValueChanged
        If m_bDisplaying OrElse Not AutoSave OrElse CurrentAnswer Is Nothing Then Exit Sub
        With CurrentAnswer
            .Answer = txtAnswer.Text
            .CorrectAnswer = chkCorrect.Checked
            .TrueFalse = chkTrueFalse.Checked
            .NumericOnly = chkNumeric.Checked
            .IgnoreCapitalization = chkIgnoreCaps.Checked
            .Definition = txtDefinition.Text
            .Sentence = txtSentence.Text
            .FunFact = txtFunFact.Text
            .FunFactIncorrect = txtFunFactIncorrect.Text
            If cboBook.SelectedIndex >= 0 Then .Book = CType(cboBook.SelectedItem, BusinessLogic.Book).Id
            .Chapter = nudChapter.Value
            .Verse = nudVerse.Value
        End With
    End Sub

    ' Leaving the answer text refreshes the list; leaving the editor saves the module.
    Private Sub AnswerListIn_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Validated, txtAnswer.Validated
        DisplayAnswers()
        DoAutoSave()
    End Sub

    Private Sub lboAnswers_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lboAnswers.SelectedIndexChanged
        If m_bDisplaying OrElse lboAnswers.SelectedIndex < 0 Then Exit Sub
        CurrentAnswer = AnswerList(lboAnswers.SelectedIndex)
        DisplayAnswers()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
        CurrentAnswer = New BusinessLogic.Answer("New Answer Here")
        AnswerList.Add(CurrentAnswer)
        DisplayAnswers()
        DoAutoSave()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        If CurrentAnswer Is Nothing Then Exit Sub
        AnswerList.Remove(CurrentAnswer)
        CurrentAnswer = Nothing
        DisplayAnswers()
        DoAutoSave()
    End Sub

    ''' <summary>
    ''' Copies the chosen picture into the module's Images folder and stores its bare name.
    ''' </summary>
    Private Sub btnPicture_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPicture.Click
        Try
            dlgOpenFile.Filter = "Image Files (*.jpg;*.gif;*.bmp)|*.jpg;*.gif;*.bmp"
            If CurrentAnswer Is Nothing OrElse dlgOpenFile.ShowDialog() <> DialogResult.OK Then Exit Sub
            ModuleVer.CopyFile(dlgOpenFile.FileName, BusinessLogic.ModuleVer.ImagePath)
            CurrentAnswer.Picture = IO.Path.GetFileName(dlgOpenFile.FileName)
            DisplayAnswers()
            DoAutoSave()
        Catch ex As Exception
            HandleError(ex)
        End Try
    End Sub

End Class
