' Teacher's Assistant (003): the teacher's tools as fclsAssistant opens them, driven through their
' controls. A timer works the modal dialogs (topic properties and its picture, the unit creator),
' notes the problem that fclsTestVerifyFailure lists and answers message boxes (Yes only to a
' delete), noting each caption (under Mono a message box is a form, MessageBoxForm).
Public Class TeachersAssistantTests

    Private Shared Captions As New List(Of String)
    Private Shared Problems As New List(Of String)
    Private Shared Worked As New List(Of Form)
    Private Shared Waits As Integer
    Private Shared ReopenedOrganization As String

    Friend Shared Function Find(ByVal f As Control, ByVal name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    Friend Shared Sub Click(ByVal f As Control, ByVal name As String)
        CType(Find(f, name), Button).PerformClick()
    End Sub

    ' Types into a text box and leaves it: its Validated handler takes the text.
    Private Shared Sub Enter(ByVal f As Control, ByVal name As String, ByVal text As String)
        Dim c As Control = Find(f, name)
        c.Text = text
        c.GetType().GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Sub Pick(ByVal f As Control, ByVal name As String, ByVal item As String)
        Dim cbo As ComboBox = Find(f, name)
        cbo.SelectedIndex = cbo.FindStringExact(item)
    End Sub

    ' Clicks a shown menu item by its path of captions, such as "Topic/Create".
    Friend Shared Sub MenuClick(ByVal f As Form, ByVal path As String)
        Dim item As MenuItem = Nothing
        Dim items As Menu.MenuItemCollection = f.Menu.MenuItems
        For Each caption As String In path.Split("/"c)
            item = items.Cast(Of MenuItem)().First(Function(m) m.Visible AndAlso m.Text.Replace("&", "") = caption)
            items = item.MenuItems
        Next
        item.PerformClick()
    End Sub

    Friend Shared Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    ' Opens the Teacher's Assistant and the timer that works its dialogs.
    Private Shared Function Assistant() As fclsAssistant
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, AddressOf Work
        t.Start()
        Dim main As New fclsAssistant
        main.Show()
        Return main
    End Function

    Private Shared Sub Work(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In New ArrayList(Application.OpenForms)
            If Worked.Contains(f) OrElse Not f.Visible Then Continue For
            Worked.Add(f)
            Select Case f.GetType().Name
                Case "MessageBoxForm"
                    Captions.Add(f.Text)
                    Dim answer As String = If(f.Text = "Verify Delete", "Yes", "No")
                    f.Controls.OfType(Of Button)().First(Function(b) b.Text = answer OrElse b.Text = "OK").PerformClick()
                Case "fclsTestVerifyFailure"
                    Problems.Add(CType(Find(f, "lvVerifyFailures"), ListView).Items(0).Text)
                    f.Close()
                Case "DialogForm"
                    ' The topic's picture, typed in once the dialog has listed its folder: Mono's
                    ' dialog hangs when closed while it makes thumbnails of the pictures there.
                    Worked.Remove(f)
                    Waits += 1
                    If Waits > 5 Then
                        Dim pic As String = IO.Path.Combine(IO.Path.GetTempPath(), "topic picture", "planets.bmp")
                        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(pic))
                        Using bmp As New Bitmap(2, 2)
                            bmp.Save(pic, Imaging.ImageFormat.Bmp)
                        End Using
                        f.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = pic
                        f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                    End If
                Case "fclsModules"
                    f.BeginInvoke(New Action(Of Form)(AddressOf FillTopic), f)
                Case "fclsTestBuilder"
                    f.BeginInvoke(New Action(Of Form)(AddressOf MakeUnit), f)
                Case Else
                    Worked.Remove(f)
            End Select
        Next
    End Sub

    ' Posted, so that the timer goes on ticking while the clicks' dialogs are open. A new topic is
    ' filled in as Planets of the School organization; Planets, opened again, is deleted.
    Private Shared Sub FillTopic(ByVal f As Form)
        If Find(f, "txtModuleName").Text = "Planets" Then
            ReopenedOrganization = Find(f, "cboOrganization").Text
            Click(f, "btnDelete")
            Return
        End If
        Enter(f, "txtModuleName", "Planets")
        Pick(f, "cboOrganization", "School")
        Click(f, "btnLoadDefaultPicture")
        Click(f, "btnDone")
    End Sub

    ' A new unit is verified with no topics, then with the topic of the builder.
    Private Shared Sub MakeUnit(ByVal f As Form)
        Click(f, "btnTestCreate")
        Enter(f, "txtTestName", "Solar system")
        Click(f, "Button1")
        Dim tabs As TabControl = Find(f, "TabControl1")
        tabs.SelectedIndex = 2
        CType(Find(f, "cboCategory"), ComboBox).SelectedIndex = 0
        CType(Find(f, "lboModule"), ListBox).SelectedIndex = 0
        Click(f, "btnModuleAdd")
        tabs.SelectedIndex = 0
        Click(f, "Button1")
        Click(f, "btnDone")
    End Sub

    <Fact>
    Public Sub TopicWithAQuestionMakesAUnitThatVerifies()
        BusinessLogicTests.Fresh(AddressOf BuildAndVerify)
    End Sub

    ' The builder, which shows the steps of making a topic, with a new topic, Planets, made in its
    ' first category (the one the unit creator lists first), and the topic's new question shown.
    Private Shared Function BuilderWithQuestion() As fclsBuilder
        Click(Assistant(), "btnBuilder")
        Dim builder As fclsBuilder = Opened(Of fclsBuilder)()
        Assert.Contains("Steps to create a Topic:", Find(builder, "Message").Text)
        MenuClick(builder, "Topic/Create")
        CType(Find(builder, "lboModule"), ListBox).SelectedIndex = 0
        MenuClick(builder, "Question/Add")
        Return builder
    End Function

    Private Shared Sub BuildAndVerify()
        Dim builder As fclsBuilder = BuilderWithQuestion()
        Find(builder, "txtAnswer").Text = "Jupiter"
        CType(Find(builder, "chkCorrect"), CheckBox).Checked = True
        Click(builder, "btnAdd")
        Find(builder, "txtAnswer").Text = "Mars"
        MenuClick(builder, "Unit/Test Creator")
        Click(builder, "btnDone")

        Assert.Contains("does not have any Topics", Assert.Single(Problems))
        Assert.Equal({"Unit Verified"}, Captions)
        Dim unit As TestVer = CType(Assert.Single(TestVer.Current), TestVer)
        Assert.Equal("Solar system", unit.TestName)
        Dim mdl As ModuleVer = Assert.Single(unit.Modules)
        Assert.Equal("Planets", mdl.Name)
        Assert.Equal({"Jupiter", "Mars"}, mdl.Questions(0).Answers.Cast(Of Answer)().Select(Function(a) a.Answer))
        Assert.True(unit.Verify(New VerifyFailureList))
    End Sub

    <Fact>
    Public Sub AnswerBoxStaysWhenTheQuestionTextIsLeft()
        BusinessLogicTests.Fresh(AddressOf EditQuestionThenAnswer)
    End Sub

    ' Leaving the question text for the answer box, the user's click into it, rebinds the question.
    Private Shared Sub EditQuestionThenAnswer()
        Dim builder As fclsBuilder = BuilderWithQuestion()
        Dim answer As Control = Find(builder, "txtAnswer")
        Enter(builder, "txtQuestion", "Biggest planet?")
        Assert.Same(answer, Find(builder, "txtAnswer"))
        answer.Text = "Jupiter"
        Dim q As Question = CType(Find(builder, "lboQuestion"), ListBox).SelectedItem
        Assert.Equal("Biggest planet?", q.Question)
        Assert.Equal("Jupiter", CType(q.Answers(0), Answer).Answer)
    End Sub

    <Fact>
    Public Sub SecondAnswerStaysWhenTheQuestionTextIsLeft()
        BusinessLogicTests.Fresh(AddressOf EditQuestionThenSecondAnswer)
    End Sub

    ' With answer 2 selected, leaving the question text for the answer box keeps answer 2 there.
    Private Shared Sub EditQuestionThenSecondAnswer()
        Dim builder As fclsBuilder = BuilderWithQuestion()
        Find(builder, "txtAnswer").Text = "Rome"
        Click(builder, "btnAdd")
        Enter(builder, "txtQuestion", "Capital of France?")
        Find(builder, "txtAnswer").Text = "Paris"
        Dim q As Question = CType(Find(builder, "lboQuestion"), ListBox).SelectedItem
        Assert.Equal({"Rome", "Paris"}, q.Answers.Cast(Of Answer)().Select(Function(a) a.Answer))
    End Sub

    <Fact>
    Public Sub DeletedTopicLeavesTheBuilderOpenWithoutIt()
        BusinessLogicTests.Fresh(AddressOf DeleteTopic)
    End Sub

    ' Topic > Edit > Delete, OK to both message boxes: the topic is gone from the list and the file,
    ' the answer editor no longer shows its question, and the builder then closes back to the
    ' assistant. The topic kept its organization when opened again.
    Private Shared Sub DeleteTopic()
        Dim builder As fclsBuilder = BuilderWithQuestion()
        MenuClick(builder, "Topic/Edit")
        Assert.Equal({"Confirm Delete", "Planets Deleted"}, Captions)
        Assert.Equal("School", ReopenedOrganization)
        Assert.True(builder.Visible)
        Assert.Empty(CType(Find(builder, "lboModule"), ListBox).Items)
        Assert.False(Find(builder, "txtAnswer").Visible)
        Dim versions As New ClientTableModuleVer()
        versions.Fill()
        Assert.Empty(versions.ModuleVerDataSet._Table.Rows)
        Click(builder, "btnDone")
        Assert.IsType(Of fclsAssistant)(Assert.Single(Application.OpenForms))
    End Sub

    <Fact>
    Public Sub StudentAddedInUsersIsAssignedTheUnit()
        BusinessLogicTests.Fresh(AddressOf AddAndAssign)
    End Sub

    ' User 1 can't be deleted; after a delete the first user is shown. The assignment is read back
    ' from the user file.
    Private Shared Sub AddAndAssign()
        AddTeacher()
        Dim unit As TestVer = BusinessLogicTests.NewUnit(1)
        Dim main As fclsAssistant = Assistant()
        Click(main, "btnUsers")
        Dim users As fclsUsersForm = Opened(Of fclsUsersForm)()
        Assert.False(Find(users, "btnDelUser").Enabled)
        Click(users, "btnAddUser")
        Enter(users, "txtUsername", "amy")
        Click(users, "btnAddUser")
        Click(users, "btnDelUser")
        Assert.Equal({"Verify Delete"}, Captions)
        Assert.Equal("amy", Find(users, "txtUsername").Text)
        ' Of two new users the second is shown; Done with its e-mail blank and a valid zip code
        ' keeps the form open. NewStudent, made a teacher, is then listed among the teachers.
        Click(users, "btnAddUser")
        Click(users, "btnAddUser")
        Assert.Equal("NewStudent1", Find(users, "txtUsername").Text)
        Enter(users, "txtZip", "12345")
        Find(users, "btnReturn").Focus()
        Click(users, "btnReturn")
        Assert.True(users.Visible)
        Pick(users, "cboUsers", "NewStudent")
        CType(Find(users, "chkTeacher"), CheckBox).Checked = True

        Click(main, "btnAssign")
        Dim assign As fclsAssign = Opened(Of fclsAssign)()
        Assert.NotEqual(-1, CType(Find(assign, "cboTeacher"), ComboBox).FindStringExact("NewStudent"))
        Pick(assign, "cboUsers", "amy")
        Pick(assign, "cboTeacher", "teacher")
        Pick(assign, "cboTests", "Solar system")
        Dim amy As User = User.All.Cast(Of User)().Single(Function(u) u.UserName = "amy")
        Dim row As ClientDbTestAssign._TableRow = Assert.Single(New ClientTableTestAssign(amy.Id).TestAssignDataSet._Table.Rows)
        Assert.Equal(unit.Key.TestId, row.TestId)
        Assert.Equal(1, row.TeacherId)
        ' Picking amy again shows her assignment and keeps its settings.
        Enter(assign, "txtAsk", "7")
        Pick(assign, "cboUsers", "teacher")
        Pick(assign, "cboUsers", "amy")
        Assert.Equal("7", Find(assign, "txtAsk").Text)
        row = Assert.Single(New ClientTableTestAssign(amy.Id).TestAssignDataSet._Table.Rows)
        Assert.Equal(7S, row.NbrToAsk)
        ' A negative count is not stored, nor one too large for an integer.
        Enter(assign, "txtAsk", "-3")
        Enter(assign, "txtAsk", "99999999999")
        row = Assert.Single(New ClientTableTestAssign(amy.Id).TestAssignDataSet._Table.Rows)
        Assert.Equal(7S, row.NbrToAsk)
    End Sub

    ' The teacher "teacher" (password "secret"), user 1, in the user file as the setup wizard leaves it.
    Friend Shared Sub AddTeacher()
        Dim teachers As New ClientTableUser()
        Dim teacher As ClientDbUsers._TableRow = teachers.UserDataSet._Table.NewRow()
        teacher.UserId = -1
        teacher.UserName = "teacher"
        teacher.UserPassword = "secret"
        teacher.SecurityCode = User.Security.Teacher
        teachers.UserDataSet._Table.Rows.Add(teacher)
        teachers.Update()
    End Sub

End Class
