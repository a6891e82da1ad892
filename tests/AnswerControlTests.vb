''' <summary>
''' Each test builds a question in code, hands it to one answer control, and then sets that
''' control's child controls the way a user would. It then checks NoAnswer, IsCorrect and
''' CorrectAnswer. NewQuestion fixes the answer order, Correct marks an answer right, and Choose
''' ticks a radio button by its text. Child controls are looked up by name, so renaming any of them
''' breaks these tests. The last test covers the editing control and its AutoSave switch.
''' </summary>
Public Class AnswerControlTests

    Private Shared Function NewQuestion(ByVal type As Question.QuestionType, ByVal text As String, ByVal ParamArray answers() As Answer) As Question
        Dim q As New Question(text)
        q.Type = type
        ' Rotation is off before the answers are added; the later lookups, such as q.Answers(1),
        ' assume the answers keep the order they were given in.
        q.AnswersRotate = False
        For Each a As Answer In answers
            q.Answers.Add(a)
        Next
        Return q
    End Function

    Private Shared Function Correct(ByVal text As String) As Answer
        Dim a As New Answer(text)
        a.CorrectAnswer = True
        Return a
    End Function

    ''' <summary>
    ''' The For Each casts every direct child to RadioButton, so any other kind of child throws. A
    ''' text that matches no button leaves the selection as it was.
    ''' </summary>
    Private Shared Sub Choose(ByVal ctl As Control, ByVal text As String)
        For Each rdo As RadioButton In ctl.Controls
            If rdo.Text = text Then rdo.Checked = True
        Next
    End Sub

    <Fact>
    Public Sub MultipleChoiceMarksOnlyTheRightAnswer()
        Dim ctl As New MultipleChoiceOut
        ctl.Question = NewQuestion(Question.QuestionType.MultipleChoice, "Capital of France?", New Answer("Rome"), Correct("Paris"), New Answer(""))
        ' Three answers but two buttons: the test expects the answer with empty text to get no
        ' button.
        Assert.Equal(2, ctl.Controls.Count)
        Assert.True(ctl.NoAnswer)
        Assert.False(ctl.IsCorrect)
        Choose(ctl, "Rome")
        ' Choosing a wrong answer makes the question answered but not correct.
        Assert.False(ctl.NoAnswer)
        Assert.False(ctl.IsCorrect)
        Choose(ctl, "Paris")
        Assert.True(ctl.IsCorrect)
        Assert.Equal("Paris", ctl.CorrectAnswer)
    End Sub

    <Fact>
    Public Sub BooleanMarksTheAnswersValue()
        Dim a As New Answer
        ' TrueFalse False makes No the right choice, and CorrectAnswer reports it as the text
        ' "No".
        a.TrueFalse = False
        Dim ctl As New BooleanOut
        ctl.Question = NewQuestion(Question.QuestionType.YesNo, "Is the sun cold?", a)
        Dim rdoYes As RadioButton = ctl.Controls("rdoTrue"), rdoNo As RadioButton = ctl.Controls("rdoFalse")
        Assert.Equal("Yes", rdoYes.Text)
        Assert.True(ctl.NoAnswer)
        rdoYes.Checked = True
        Assert.False(ctl.IsCorrect)
        ' Both buttons sit directly in ctl, so checking No unchecks Yes through WinForms radio
        ' grouping.
        rdoNo.Checked = True
        Assert.True(ctl.IsCorrect)
        Assert.Equal("No", ctl.CorrectAnswer)
    End Sub

    <Fact>
    Public Sub FillInTheBlankFollowsCapsAndNumericRules()
        Dim a As New Answer("Paris")
        Dim ctl As New FillInTheBlankOut
        ctl.Question = NewQuestion(Question.QuestionType.FillInTheBlank, "The capital of France is ___.", a)
        Dim txt As TextBox = ctl.Controls("txtAnswer")
        Assert.Equal(Question.QuestionType.FillInTheBlank, ctl.QuestionType)
        ' The test expects surrounding spaces to be ignored when marking, while Text still returns
        ' them as typed.
        txt.Text = " Paris "
        Assert.Equal(" Paris ", ctl.Text)
        Assert.True(ctl.IsCorrect)
        txt.Text = "paris"
        Assert.False(ctl.IsCorrect)
        ' No retyping follows this line, so IgnoreCapitalization is read each time IsCorrect is
        ' asked, not when the text is entered.
        a.IgnoreCapitalization = True
        Assert.True(ctl.IsCorrect)
        a.Answer = "12"
        a.NumericOnly = True
        ' With NumericOnly, "12.0" matches "12", so values are compared as numbers. Text that is
        ' not a number is marked wrong rather than throwing.
        txt.Text = "12.0"
        Assert.True(ctl.IsCorrect)
        txt.Text = "twelve"
        Assert.False(ctl.IsCorrect)
        Assert.Equal("12", ctl.CorrectAnswer)
    End Sub

    <Fact>
    Public Sub SpellingChecksTheWordAndHidesItInTheSentence()
        Dim a As New Answer
        ' The word in the sentence has a capital N but is still hidden below.
        a.Sentence = "Sleep is Necessary."
        Dim ctl As New SpellingOut
        ctl.Question = NewQuestion(Question.QuestionType.Spelling, "necessary", a)
        ' Here "Necessary" (nine letters) becomes five underscores, and the full stop is kept.
        Assert.Equal("Sleep is _____.", ctl.Controls("lblSentence").Text)
        Dim txt As TextBox = ctl.Controls("txtAnswer")
        txt.Text = "neccessary"
        Assert.False(ctl.IsCorrect)
        txt.Text = "necessary"
        Assert.True(ctl.IsCorrect)
        Assert.Equal("necessary", ctl.CorrectAnswer)
    End Sub

    <Fact>
    Public Sub MultiplePicturesMarksOnlyTheRightPicture()
        Dim ctl As New MultiplePicturesOut
        ctl.Question = NewQuestion(Question.QuestionType.MultiplePictures, "Which is a cat?", New Answer("dog"), Correct("cat"), New Answer("cow"), New Answer("hen"))
        ' Four answers give four radio buttons whose texts are the answer words; this check fails
        ' if any answer is skipped.
        Assert.Equal(4, ctl.Controls.Count)
        Choose(ctl, "cow")
        Assert.False(ctl.IsCorrect)
        Choose(ctl, "cat")
        Assert.True(ctl.IsCorrect)
        Assert.Equal("cat", ctl.CorrectAnswer)
    End Sub

    <Fact>
    Public Sub BibleVerseNeedsBookChapterAndVerse()
        Dim a As New Answer
        a.Book = 43
        a.Chapter = 3
        a.Verse = 16
        Dim ctl As New BibleVerseOut
        ctl.Question = NewQuestion(Question.QuestionType.BibleVerse, "For God so loved the world...", a)
        Dim cbo As ComboBox = ctl.Controls("cboBook")
        Dim nudChapter As NumericUpDown = ctl.Controls("nudChapter"), nudVerse As NumericUpDown = ctl.Controls("nudVerse")
        cbo.SelectedItem = Book.GetById(43)
        nudChapter.Value = 3
        ' Book and chapter alone still count as no answer; the verse must be set too.
        Assert.True(ctl.NoAnswer)
        nudVerse.Value = 17
        ' A wrong verse with the right book and chapter is wrong, so all three parts are compared.
        Assert.False(ctl.IsCorrect)
        nudVerse.Value = 16
        Assert.True(ctl.IsCorrect)
        Assert.Equal("John 3:16", ctl.CorrectAnswer)
    End Sub

    <Fact>
    Public Sub AnswerEditorAutosavesEditsIntoTheQuestion()
        Dim q As Question = NewQuestion(Question.QuestionType.MultipleChoice, "Capital of France?", New Answer("Rome"), New Answer("New Answer Here"))
        Dim ctl As New AnswerControlIn
        ' AutoSave is switched on only after the question is loaded; from then on each edit is
        ' expected to reach the question at once.
        ctl.AutoSave = False
        ctl.Question = q
        ctl.AutoSave = True
        ' Find with True searches nested containers; the (0) throws if no control has that name.
        Dim txt As TextBox = ctl.Controls.Find("txtAnswer", True)(0)
        Assert.Equal("Rome", txt.Text)
        ' Selecting the second list entry points the editor at q.Answers(1), so the edits below
        ' land there.
        CType(ctl.Controls.Find("lboAnswers", True)(0), ListBox).SelectedIndex = 1
        txt.Text = "Paris"
        CType(ctl.Controls.Find("chkCorrect", True)(0), CheckBox).Checked = True
        ctl.Controls.Find("txtFunFact", True)(0).Text = "Paris has a tower."
        Dim a As Answer = q.Answers(1)
        Assert.Equal("Paris", a.Answer)
        Assert.True(a.CorrectAnswer)
        Assert.Equal("Paris has a tower.", a.FunFact)
        ' Marking the second answer correct leaves the first one not correct.
        Assert.False(CType(q.Answers(0), Answer).CorrectAnswer)
        ctl.AutoSave = False
        ' With AutoSave off again, the typed text stays in the box and the answer keeps "Paris".
        txt.Text = "Lyon"
        Assert.Equal("Paris", a.Answer)
    End Sub

End Class
