' Main program (004): a logged-in student works through the assigned unit in fclsMain, and the exit
' screen asks for the teacher's password. A timer closes each dialog as it opens and notes its type
' (under Mono a message box is a form, MessageBoxForm); at the unit's report card it also notes the
' score shown and the exam as saved, before the card's Exit starts the unit over.
Public Class MainProgramTests

    Friend Shared Seen As New List(Of String)
    Private Shared Score As String
    Private Shared Saved As String
    ' The button the closer clicks on the unit's report card; with none, or hidden, it closes the
    ' card (Exit).
    Friend Shared Choice As String

    Friend Shared Function Find(ByVal c As Control, ByVal name As String) As Control
        Return c.Controls.Find(name, True)(0)
    End Function

    ' Label clicks: a label has no PerformClick.
    Friend Shared Sub Click(ByVal c As Control)
        c.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Friend Shared Function StartCloser() As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, AddressOf Closer
        t.Start()
        Return t
    End Function

    Private Shared Sub Closer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In New ArrayList(Application.OpenForms)
            If Not f.Visible OrElse TypeOf f Is fclsMain OrElse TypeOf f Is fclsExitStudent Then Continue For
            Seen.Add(f.GetType().Name)
            If TypeOf f Is fclsReportTest Then
                Score = Find(f, "lblScore").Text
                Dim exam As ExamTest = ExamTest.GetExam(User.CurrentUser.AssignedTest.Exam.Key)
                Saved = String.Format("answered {0}, points {1}, score {2}", exam.Answered, exam.Points, exam.Score)
            End If
            If TypeOf f Is fclsReportTest AndAlso Choice IsNot Nothing AndAlso Find(f, Choice).Visible Then
                ' The passed-Finals card's Retake goes with its level list: Mid-Term is picked.
                If Choice = "btnRetakeLevel" Then CType(Find(f, "cboLevel"), ComboBox).SelectedIndex = 1
                CType(Find(f, Choice), Button).PerformClick()
            Else
                f.Close()
            End If
        Next
    End Sub

    ' As Main runs it: teacher 1 assigns the two-question unit to a student who logs in and opens
    ' fclsMain, then picks the right answer to question 1 and a wrong one to question 2. With a
    ' mailbox folder as arg, the topic's report card is mailed and the body waits for it there.
    Private Shared Sub TakeUnit()
        Dim box As String = AppDomain.CurrentDomain.GetData("arg")
        Dim student As User = NewStudent(2)
        student.AssignedTest.EmailModule = box IsNot Nothing
        student.AssignedTest.EmailTest = False
        Assert.True(User.Login(student, student.Password))
        StartCloser()
        Dim main As New fclsMain
        main.Show()
        For Each text As String In {"right 1", "wrong 2"}
            Answer(main, text)
        Next
        Assert.True(main.IsDisposed)
        For i As Integer = 1 To 100
            If box Is Nothing OrElse IO.Directory.Exists(IO.Path.Combine(box, "new")) AndAlso IO.Directory.GetFiles(IO.Path.Combine(box, "new")).Length > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        AppDomain.CurrentDomain.SetData("result", String.Join(" ", Seen))
    End Sub

    ' Teacher 1 (teacher@example.org) assigns a unit of the given number of questions, with no
    ' sleeping, to a new student.
    Friend Shared Function NewStudent(ByVal questions As Integer) As User
        Assert.Empty(User.All)
        Dim teacher As User = User.NewUser("teacher")
        teacher.SecurityCode = User.Security.Teacher
        teacher.EMail = "teacher@example.org"
        Dim student As User = User.NewUser("student")
        student.Assign(BusinessLogicTests.NewUnit(questions), teacher)
        student.AssignedTest.Delay = 0
        Return student
    End Function

    ' Picks the answer with this text on the question shown, the only answer control on the form,
    ' and submits it.
    Friend Shared Sub Answer(ByVal main As fclsMain, ByVal text As String)
        Dim choices As MultipleChoiceOut = main.Controls.OfType(Of MultipleChoiceOut)().Single()
        choices.Controls.OfType(Of RadioButton)().First(Function(r) r.Text = text).Checked = True
        Click(Find(main, "lblSubmit"))
    End Sub

    <Fact>
    Public Sub StudentAnswersOneRightAndOneWrong()
        BusinessLogicTests.Fresh(AddressOf TakeUnitScores)
    End Sub

    ' The right answer shows no fun fact (the unit has none), the wrong one shows the right answer.
    Private Shared Sub TakeUnitScores()
        TakeUnit()
        Assert.Equal("fclsNewTest fclsAnswer fclsReportModule fclsReportTest", String.Join(" ", Seen))
        Assert.Equal("50.0%", Score)
        Assert.Equal("answered 2, points 1, score 50.0", Saved)
    End Sub

    <Fact>
    Public Sub ExitNeedsTheTeachersPassword()
        BusinessLogicTests.Fresh(AddressOf ExitStudent)
    End Sub

    ' As Main builds it after a cancelled login.
    Private Shared Sub ExitStudent()
        Assert.Empty(User.All)
        User.NewUser("teacher").Password = "teach"
        StartCloser()
        Dim f As New fclsExitStudent(Nothing, User.DefaultTeacher.Password)
        f.Show()
        Find(f, "txtPassword").Text = "Teach"
        CType(Find(f, "btnOk"), Button).PerformClick()
        Assert.NotEqual(DialogResult.OK, f.DialogResult)
        Assert.Equal({"MessageBoxForm"}, Seen)
        Find(f, "txtPassword").Text = "teach"
        CType(Find(f, "btnOk"), Button).PerformClick()
        Assert.Equal(DialogResult.OK, f.DialogResult)
    End Sub

    ' With a local SMTP server (Debian's python3-aiosmtpd on port 25, where SmtpServer
    ' points), the finished topic's report card reaches the teacher.
    <Fact>
    Public Sub FinishedTopicIsMailedToTheTeacher()
        Dim box As String = IO.Path.Combine(IO.Path.GetTempPath(), "StudyBuddy mail")
        If IO.Directory.Exists(box) Then IO.Directory.Delete(box, True)
        Dim smtp As Process = Process.Start("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox """ & box & """")
        Try
            For i As Integer = 1 To 100
                Try
                    Using c As New Net.Sockets.TcpClient("127.0.0.1", 25)
                    End Using
                    Exit For
                Catch ex As Net.Sockets.SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            Assert.Equal("fclsNewTest fclsAnswer fclsReportModule fclsAdditionalEmail fclsReportTest", BusinessLogicTests.Fresh(AddressOf TakeUnit, box))
            Dim mail As String = IO.File.ReadAllText(Assert.Single(IO.Directory.GetFiles(IO.Path.Combine(box, "new"))))
            Assert.Contains("To: <teacher@example.org>", mail)
            Assert.Contains("<p>Planets: 50.0%</p>", mail)
        Finally
            smtp.Kill()
        End Try
    End Sub

End Class
