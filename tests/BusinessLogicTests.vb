' Business logic (009) on the data layer of 011. 009 keeps its tables and lists in Shared fields, so
' each body runs through Fresh: its own AppDomain on a new, empty user file.
Public Class BusinessLogicTests

    Private Shared ReadOnly ExportDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "StudyBuddy export")

    ' Runs body in a new AppDomain after deleting the user file. arg goes in as the domain's "arg"
    ' data; whatever body leaves under "result" comes back. config names another .config file.
    Friend Shared Function Fresh(ByVal body As CrossAppDomainDelegate, Optional ByVal arg As Object = Nothing, Optional ByVal config As String = Nothing) As Object
        Dim setup As AppDomainSetup = AppDomain.CurrentDomain.SetupInformation
        If config IsNot Nothing Then setup.ConfigurationFile = config
        Dim d As AppDomain = AppDomain.CreateDomain("fresh", Nothing, setup)
        Try
            d.SetData("arg", arg)
            d.SetData("body", body)
            d.DoCallBack(AddressOf RunBody)
            Return d.GetData("result")
        Finally
            AppDomain.Unload(d)
        End Try
    End Function

    Private Shared Sub RunBody()
        UserDatabase.Db.FileInfo.Delete()
        Try
            CType(AppDomain.CurrentDomain.GetData("body"), CrossAppDomainDelegate)()
        Catch ex As Exception
            ' xunit's assertion exceptions can't cross domains; their text can.
            Throw New Exception(ex.ToString())
        End Try
    End Sub

    ' A unit with one topic holding the given number of multiple-choice questions, built the way
    ' the Teacher's Assistant builds it; the topic's default picture is a small bitmap.
    Friend Shared Function NewUnit(ByVal questions As Integer) As TestVer
        Dim mdl As New ModuleVer("Planets")
        Dim pic As String = IO.Path.Combine(IO.Path.GetTempPath(), "planets.png")
        Using bmp As New Bitmap(2, 2)
            bmp.Save(pic)
        End Using
        mdl.SetDefaultPictureFile(pic)
        For i As Integer = 1 To questions
            Dim q As New Question("Question " & i)
            q.Answers.Add(New Answer("right " & i) With {.CorrectAnswer = True})
            q.Answers.Add(New Answer("wrong " & i))
            mdl.Questions.Add(q)
        Next
        mdl.Save()
        Dim t As New TestVer("Solar system")
        t.Modules.Add(mdl)
        Return t
    End Function

    ' Builds a unit of one topic with two questions and exports it with TestVer.Export; leaves the
    ' zip's path under "result".
    Friend Shared Sub ExportUnit()
        If IO.Directory.Exists(ExportDir) Then IO.Directory.Delete(ExportDir, True)
        IO.Directory.CreateDirectory(ExportDir)
        AppDomain.CurrentDomain.SetData("result", NewUnit(2).Export(ExportDir))
    End Sub

    <Fact>
    Public Sub UnitExportsAndImportsThroughItsZip()
        Dim zip As String = Fresh(AddressOf ExportUnit)
        Assert.True(IO.File.Exists(zip))
        Fresh(AddressOf ImportUnit, zip)
    End Sub

    Private Shared Sub ImportUnit()
        Dim t As TestVer = TestVer.Import(AppDomain.CurrentDomain.GetData("arg"))
        Assert.Equal("Solar system", TestVer.All.Find(t.Key).TestName)
        Dim mdl As ModuleVer = Assert.Single(New TestVer(t.Key).Modules)
        Assert.Equal("Planets", mdl.ModuleName)
        Assert.Equal(2, mdl.Questions.Count)
        Assert.Equal("Question 2", mdl.Questions(1).Question)
        Assert.Equal("right 2", mdl.Questions(1).Answers(0).Answer)
        Assert.True(mdl.Questions(1).Answers(0).CorrectAnswer)
        Assert.Equal("wrong 2", mdl.Questions(1).Answers(1).Answer)
        Assert.True(mdl.IsValid)
    End Sub

    <Fact>
    Public Sub LoginChecksThePassword()
        Fresh(AddressOf Login)
    End Sub

    ' As the forms do, the user list is read before a user is added, and login picks from it.
    Private Shared Sub Login()
        Assert.Empty(User.All)
        User.NewUser("amy").Password = "secret"
        Dim amy As User = User.All(0)
        Assert.False(User.Login(amy, "Secret"))
        Assert.False(User.IsUserLoggedIn)
        Assert.True(User.Login(amy, "secret"))
        Assert.Same(amy, User.CurrentUser)
    End Sub

    <Fact>
    Public Sub AssignedUnitStartsAnExamThatScores()
        Fresh(AddressOf AssignAndAnswer)
    End Sub

    ' The steps fclsMain takes: assign, start the exam, answer right (with points), then wrong.
    Private Shared Sub AssignAndAnswer()
        Assert.Empty(User.All)
        User.NewUser("teacher").SecurityCode = User.Security.Teacher
        Dim student As User = User.NewUser("student")
        student.Assign(NewUnit(2), User.DefaultTeacher)
        If Not student.IsExamInProgress Then student.InitializeTest()
        Dim exam As ExamTest = student.AssignedTest.Exam
        exam.TestLevel = student.AssignedTest.Level
        exam.CurrentExamQuestion.AutoSave = False
        exam.CurrentExamQuestion.Points = 1
        exam.CurrentExamQuestion.AutoSave = True
        exam.CurrentExamQuestion.CorrectAnswer = True
        exam.Questions.MoveToNext()
        exam.CurrentExamQuestion.CorrectAnswer = False

        Dim saved As ExamTest = ExamTest.GetExam(exam.Key)
        Assert.Equal(2, saved.NumberOfQuestions)
        Assert.Equal(2, saved.Answered)
        Assert.Equal(1D, saved.Points)
        Assert.Equal(50D, saved.Score)
        Assert.True(student.IsExamInProgress)
    End Sub

    <Fact>
    Public Sub UnitWithAnEmptyTopicFailsVerification()
        Fresh(AddressOf VerifyEmptyTopic)
    End Sub

    Private Shared Sub VerifyEmptyTopic()
        Dim t As TestVer = NewUnit(0)
        Dim fails As New VerifyFailureList
        Assert.False(t.Verify(fails))
        Dim f As ModuleVerifyFailure = Assert.IsType(Of ModuleVerifyFailure)(Assert.Single(fails))
        Assert.Contains("'Planets' does not have any questions", f.Reason)
        Assert.Throws(Of VerifyException)(Function() t.Export(ExportDir))
    End Sub

    <Fact>
    Public Sub NewVersionKeepsTheUnitsTopics()
        Fresh(AddressOf NewVersionOfUnit)
    End Sub

    ' As after an upload from the Teacher's Assistant: the new version, read back, holds the topic.
    Private Shared Sub NewVersionOfUnit()
        Dim t As TestVer = NewUnit(2)
        t.NewVersion()
        Dim mdl As ModuleVer = Assert.Single(New TestVer(t.Key).Modules)
        Assert.Equal(2, mdl.Questions.Count)
    End Sub

End Class
