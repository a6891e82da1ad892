' Main program (004): the student's tools in fclsMain, as MainProgramTests drives it: question media,
' hints, buying time and sleeping in the tray. Sleeps last minutes, so their timers are fired here.
Public Class StudentToolsTests

    Private Shared Closer As Timer

    ' A student of MainProgramTests.NewStudent, with this batch size and sleep time, logs in; the
    ' unit's topic comes back for the test to change.
    Private Shared Function Topic(ByVal questions As Integer, ByVal toAsk As Integer, ByVal delay As Integer) As ModuleVer
        Dim student As User = MainProgramTests.NewStudent(questions)
        student.AssignedTest.NumberToAsk = toAsk
        student.AssignedTest.Delay = delay
        Assert.True(User.Login(student, student.Password))
        Return student.AssignedTest.AssignedTest.Modules(0)
    End Function

    ' fclsMain opens as after the login; the closer closes the new-unit message.
    Private Shared Function Open() As fclsMain
        Closer = MainProgramTests.StartCloser()
        Dim main As New fclsMain
        main.Show()
        Return main
    End Function

    Private Shared Function TimerOf(ByVal main As fclsMain, ByVal name As String) As Timer
        Return main.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main, Nothing)
    End Function

    Private Shared Sub Fire(ByVal t As Timer)
        t.GetType().GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub PictureEnlargesAndSpellingWordReplays()
        BusinessLogicTests.Fresh(AddressOf PictureAndWord)
    End Sub

    ' A spelling question with a Flash sound (the builder takes .swf sounds) and no picture of its
    ' own, in a topic with a default picture; both copied into the topic as the builders copy them.
    Private Shared Sub PictureAndWord()
        Dim mdl As ModuleVer = Topic(1, 1, 0)
        Dim pic As String = IO.Path.Combine(IO.Path.GetTempPath(), "saturn.bmp")
        Dim word As String = IO.Path.Combine(IO.Path.GetTempPath(), "saturn.swf")
        Using bmp As New Bitmap(4, 2)
            bmp.Save(pic, Imaging.ImageFormat.Bmp)
        End Using
        IO.File.WriteAllText(word, "")
        mdl.SetDefaultPictureFile(pic)
        mdl.CopyFile(word, ModuleVer.AudioPath)
        mdl.Questions(0).Type = Question.QuestionType.Spelling
        mdl.Questions(0).AudioFile = "saturn.swf"
        mdl.Save()
        Dim main As fclsMain = Open()
        Dim picture As Control = MainProgramTests.Find(main, "picQuestion")
        Assert.True(picture.Visible)
        picture.GetType().GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(picture, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Assert.Equal({"fclsNewTest", "fclsPicture"}, MainProgramTests.Seen)

        ' The word played when the question came up; once it ends, the button plays it again.
        Dim flash As Object = MainProgramTests.Find(main, "flash")
        Dim playing As String = "Flash: " & mdl.GetAudioFilePath("saturn.swf") & " (playing)"
        Assert.Equal(playing, flash.Text)
        flash.StopPlay()
        CType(MainProgramTests.Find(main, "btnSpellingWord"), Button).PerformClick()
        Assert.Equal(playing, flash.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub TextHintShowsAtThePracticeLevel()
        BusinessLogicTests.Fresh(AddressOf TextHint)
    End Sub

    ' The assignment starts at OpenBook, where hints are allowed and cost no points.
    Private Shared Sub TextHint()
        Dim mdl As ModuleVer = Topic(1, 1, 0)
        mdl.Questions(0).TextHint1 = "It has rings."
        mdl.Save()
        Dim main As fclsMain = Open()
        Closer.Stop()
        MainProgramTests.Click(MainProgramTests.Find(main, "lblHint"))
        Dim hint As fclsHintSelection = Application.OpenForms.OfType(Of fclsHintSelection)().Single()
        Assert.True(hint.Visible)
        MainProgramTests.Click(MainProgramTests.Find(hint, "lblTextHint"))
        Assert.Equal("It has rings.", MainProgramTests.Find(hint, "lblTextHint1").Text)
        Assert.Equal(1D, main.PointValue)
        main.Close()
    End Sub

    <Fact>
    Public Sub HintsAtMidTermCostTheirShare()
        BusinessLogicTests.Fresh(AddressOf MidTermHints)
    End Sub

    ' Question 1 has one text hint and an audio hint in the topic's audio folder, so each costs
    ' half; question 2 has only a video hint, which is not counted, so no cost is shown.
    Private Shared Sub MidTermHints()
        Dim mdl As ModuleVer = Topic(2, 2, 0)
        User.CurrentUser.AssignedTest.Level = ExamLevel.MidTerm
        For Each name As String In {"rings.wav", "rings.avi"}
            IO.File.WriteAllText(IO.Path.Combine(IO.Path.GetTempPath(), name), "")
        Next
        mdl.CopyFile(IO.Path.Combine(IO.Path.GetTempPath(), "rings.wav"), ModuleVer.AudioPath)
        mdl.CopyFile(IO.Path.Combine(IO.Path.GetTempPath(), "rings.avi"), ModuleVer.VideoPath)
        mdl.Questions(0).TextHint1 = "It has rings."
        mdl.Questions(0).AudioHint = "rings.wav"
        mdl.Questions(1).VideoHint = "rings.avi"
        mdl.Save()
        Dim main As fclsMain = Open()
        Closer.Stop()
        MainProgramTests.Click(MainProgramTests.Find(main, "lblHint"))
        Dim hint As fclsHintSelection = Application.OpenForms.OfType(Of fclsHintSelection)().Single()
        Assert.Equal("WARNING: Point Reduction per Hint: 50%", MainProgramTests.Find(hint, "lblPenaltyWarning").Text)
        For i As Integer = 1 To 3
            MainProgramTests.Click(MainProgramTests.Find(hint, "lblTextHint"))
        Next
        Assert.Equal(0.5D, main.PointValue)
        MainProgramTests.Click(MainProgramTests.Find(hint, "lblTitle"))
        Closer.Start()
        MainProgramTests.Answer(main, "right 1")
        Closer.Stop()
        MainProgramTests.Click(MainProgramTests.Find(main, "lblHint"))
        Assert.True(hint.Visible)
        Assert.False(MainProgramTests.Find(hint, "lblPenaltyWarning").Visible)
        main.Close()
    End Sub

    <Fact>
    Public Sub BoughtTimeLastsOneBatch()
        BusinessLogicTests.Fresh(AddressOf BuyTime)
    End Sub

    ' The assignment asks 1 question and sleeps 35 minutes; the student buys 2 questions for 1 hour,
    ' 10 minutes, sleeps 70 minutes after those 2, and wakes to the assignment's batch again.
    Private Shared Sub BuyTime()
        Topic(3, 1, 35)
        Dim main As fclsMain = Open()
        Closer.Stop()
        Dim buyer As New Timer With {.Interval = 100}
        AddHandler buyer.Tick, Sub()
                                   For Each f As fclsBuyTime In Application.OpenForms.OfType(Of fclsBuyTime)().Where(Function(x) x.Visible).ToList()
                                       Dim times As ListBox = MainProgramTests.Find(f, "lboTimes")
                                       times.SelectedIndex = times.Items.IndexOf("2 questions - 1 hour, 10 minutes")
                                       MainProgramTests.Click(times)
                                       CType(MainProgramTests.Find(f, "btnBuy"), Button).PerformClick()
                                   Next
                               End Sub
        buyer.Start()
        MainProgramTests.Click(MainProgramTests.Find(main, "lblBuyTime"))
        buyer.Stop()
        Dim status As Control = MainProgramTests.Find(main, "lblSleepStatus")
        Assert.Equal("2 questions remain until sleep for 70 minute(s)", status.Text)
        MainProgramTests.Answer(main, "right 1")
        Assert.True(main.Visible)
        MainProgramTests.Answer(main, "right 2")
        Assert.False(main.Visible)
        Assert.Equal(70 * 60 * 1000, TimerOf(main, "tmrDelay").Interval)
        Assert.Equal(2, ExamTest.GetExam(User.CurrentUser.AssignedTest.Exam.Key).Answered)
        Fire(TimerOf(main, "tmrDelay"))
        Assert.True(main.Visible)
        Assert.Equal("1 questions remain until sleep for 35 minute(s)", status.Text)
        main.Close()
    End Sub

    <Fact>
    Public Sub SleepWarnsThenWakes()
        BusinessLogicTests.Fresh(AddressOf SleepAndWake)
    End Sub

    ' After one question the window sleeps 6 minutes in the tray; the warning is due after 1.
    Private Shared Sub SleepAndWake()
        Topic(2, 1, 6)
        Dim main As fclsMain = Open()
        MainProgramTests.Answer(main, "right 1")
        Assert.False(main.Visible)
        Dim warning As Timer = TimerOf(main, "tmrWarning")
        Assert.True(warning.Enabled)
        Assert.Equal(60 * 1000, warning.Interval)
        Fire(warning)
        Fire(TimerOf(main, "tmrDelay"))
        Assert.True(main.Visible)
        Assert.Equal("Question 2", MainProgramTests.Find(main, "lblQuestion").Text)
        Assert.Equal({"fclsNewTest", "fclsWarning"}, MainProgramTests.Seen)
        main.Close()
    End Sub

End Class
