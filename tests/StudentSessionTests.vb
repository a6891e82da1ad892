' Main program (004): the unit's report card choices, the ads between questions, closing the main
' window, and Main's splash and login loop. Each body runs through BusinessLogicTests.Fresh and
' drives fclsMain the way MainProgramTests does (its closer shuts the dialogs a body doesn't drive).
Public Class StudentSessionTests

    Private Shared Seen As New List(Of String)
    Private Shared Handled As New List(Of Form)
    ' The teacher's password typed into fclsExit; Nothing cancels it.
    Private Shared ExitPassword As String

    ' Job 12: a one-question unit; after each answer the closer clicks the report card's button and
    ' fclsMain's EndOfTest starts the exam over at the level that button gives.
    <Fact>
    Public Sub ReportCardChoicesSetTheNextExam()
        BusinessLogicTests.Fresh(AddressOf ReportCardChoices)
    End Sub

    Private Shared Sub ReportCardChoices()
        Dim student As User = MainProgramTests.NewStudent(1)
        student.AssignedTest.EmailModule = False
        student.AssignedTest.EmailTest = False
        Assert.True(User.Login(student, student.Password))
        MainProgramTests.StartCloser()
        Dim main As New fclsMain
        main.Show()
        Dim key As ExamTestKey = student.AssignedTest.Exam.Key
        Dim steps(,) As String = {{"wrong 1", "btnRetakeTest", "OpenBook"}, {"right 1", "btnMoveOn", "MidTerm"},
            {"right 1", "btnMoveOn", "Finals"}, {"right 1", "btnRetakeLevel", "MidTerm"}, {"right 1", "btnMoveOn", "Finals"}, {"right 1", "btnExit", "OpenBook"}}
        For i As Integer = 0 To steps.GetUpperBound(0)
            MainProgramTests.Choice = steps(i, 1)
            MainProgramTests.Answer(main, steps(i, 0))
            Dim exam As ExamTest = ExamTest.GetExam(key)
            Assert.Equal(steps(i, 1) & " " & steps(i, 2) & " 0", steps(i, 1) & " " & exam.TestLevel.ToString() & " " & exam.Answered)
        Next
        Assert.True(main.IsDisposed)
    End Sub

    ' Job 14: with two ads listed in Ads\Readme.txt, the first question shows the second ad and the
    ' next question the first (the list beside the runner is put back afterwards).
    <Fact>
    Public Sub AdsTakeTurnsAsQuestionsGoBy()
        Dim ads As String = IO.Path.Combine(Application.StartupPath, "Ads")
        Dim list As String = IO.Path.Combine(ads, "Readme.txt")
        Dim shipped() As Byte = IO.File.ReadAllBytes(list)
        IO.File.WriteAllText(list, "ad1.swf,15" & vbCrLf & "ad2.swf,20" & vbCrLf & "DONE" & vbCrLf)
        IO.File.WriteAllText(IO.Path.Combine(ads, "ad2.swf"), "")
        Try
            BusinessLogicTests.Fresh(AddressOf AdsShown)
        Finally
            IO.File.WriteAllBytes(list, shipped)
            IO.File.Delete(IO.Path.Combine(ads, "ad2.swf"))
        End Try
    End Sub

    Private Shared Sub AdsShown()
        Dim student As User = MainProgramTests.NewStudent(2)
        Assert.True(User.Login(student, student.Password))
        MainProgramTests.StartCloser()
        Dim main As New fclsMain
        main.Show()
        Dim flash As Control = MainProgramTests.Find(main, "flashlarge")
        Assert.Equal("Flash: " & Application.StartupPath & "\Ads\ad2.swf", flash.Text)
        MainProgramTests.Answer(main, "right 1")
        Assert.Equal("Flash: " & Application.StartupPath & "\Ads\ad1.swf", flash.Text)
        main.Close()
    End Sub

    ' Job 16: for a user whose security code is Exit, closing asks fclsExit; Cancel hides the main
    ' window to the tray, the teacher's password closes it.
    <Fact>
    Public Sub ExitCodeNeedsTheTeacherToClose()
        BusinessLogicTests.Fresh(AddressOf CloseMain)
    End Sub

    Private Shared Sub CloseMain()
        Dim student As User = MainProgramTests.NewStudent(1)
        student.SecurityCode = User.Security.Exit
        Assert.True(User.Login(student, student.Password))
        MainProgramTests.StartCloser()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, AddressOf AnswerExit
        t.Start()
        Dim main As New fclsMain
        main.Show()
        MainProgramTests.Click(MainProgramTests.Find(main, "lblClose"))
        Assert.False(main.Visible)
        Assert.False(main.IsDisposed)
        ExitPassword = User.DefaultTeacher.Password
        MainProgramTests.Click(MainProgramTests.Find(main, "lblClose"))
        Assert.True(main.IsDisposed)
        t.Dispose()
    End Sub

    Private Shared Sub AnswerExit(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As fclsExit In Application.OpenForms.OfType(Of fclsExit)().Where(Function(x) x.Visible).ToList()
            If ExitPassword Is Nothing Then
                CType(MainProgramTests.Find(f, "btnCancel"), Button).PerformClick()
            Else
                MainProgramTests.Find(f, "txtPassword").Text = ExitPassword
                CType(MainProgramTests.Find(f, "btnOk"), Button).PerformClick()
            End If
        Next
    End Sub

    ' Jobs 1 and 18: StudyBuddyMain's Main shows the splash, then the login; a developer's closed
    ' main window brings the login back, whose Cancel leads to the exit screen.
    <Fact>
    Public Sub MainLoopsBackToTheLoginForADeveloper()
        Assert.Equal("fclsAbout fclsLogin fclsNewTest fclsMain fclsLogin fclsExitStudent", BusinessLogicTests.Fresh(AddressOf RunMain))
    End Sub

    Private Shared Sub RunMain()
        MainProgramTests.NewStudent(1).SecurityCode = User.Security.Developer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, AddressOf Drive
        t.Start()
        Reflection.Assembly.Load("StudyBuddyMain").EntryPoint.Invoke(Nothing, {New String() {}})
        t.Dispose()
        AppDomain.CurrentDomain.SetData("result", String.Join(" ", Seen))
    End Sub

    ' Acts once on each form as it shows; fclsMain only once its question is up (its Load shows
    ' fclsNewTest first). The splash closes itself.
    Private Shared Sub Drive(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In New ArrayList(Application.OpenForms)
            If Not f.Visible OrElse Handled.Contains(f) Then Continue For
            If TypeOf f Is fclsMain AndAlso Not f.Controls.OfType(Of MultipleChoiceOut)().Any() Then Continue For
            Handled.Add(f)
            Seen.Add(f.GetType().Name)
            If TypeOf f Is fclsLogin AndAlso Seen.FindAll(Function(s) s = "fclsLogin").Count = 1 Then
                Dim users As ComboBox = MainProgramTests.Find(f, "cboUsers")
                users.SelectedIndex = users.FindStringExact("student")
                MainProgramTests.Find(f, "txtPassword").Text = "Password"
                CType(MainProgramTests.Find(f, "btnOK"), Button).PerformClick()
            ElseIf TypeOf f Is fclsLogin Then
                CType(MainProgramTests.Find(f, "btnCancel"), Button).PerformClick()
            ElseIf TypeOf f Is fclsMain Then
                MainProgramTests.Click(MainProgramTests.Find(f, "lblClose"))
            ElseIf TypeOf f Is fclsExitStudent Then
                MainProgramTests.Find(f, "txtPassword").Text = User.DefaultTeacher.Password
                CType(MainProgramTests.Find(f, "btnOk"), Button).PerformClick()
            ElseIf Not TypeOf f Is fclsAbout Then
                f.Close()
            End If
        Next
    End Sub

End Class
