' Forms library (005): the login dialog and its password hint, driven through their controls as a
' user drives them. A timer answers the password hint and closes the message boxes, noting each
' caption (under Mono a message box is a form, MessageBoxForm).
Public Class FormsLibraryTests

    Private Shared Answers As New Queue(Of String)
    Private Shared Captions As New List(Of String)
    Private Shared Busy As Boolean

    ' Seeds a teacher and a student with a hint; opens the login and picks the student.
    Private Shared Function OpenLogin() As fclsLogin
        Assert.Empty(User.All)
        User.NewUser("teacher").SecurityCode = User.Security.Teacher
        Dim s As User = User.NewUser("student")
        s.Password = "secret"
        s.HintQuestion = "Pet's name?"
        s.HintAnswer = "Rex"
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, AddressOf Answer
        t.Start()
        Dim login As New fclsLogin
        login.Show()
        Dim cbo As ComboBox = Find(login, "cboUsers")
        cbo.SelectedIndex = cbo.FindStringExact("student")
        Return login
    End Function

    Private Shared Function Find(ByVal f As Form, ByVal name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    Private Shared Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In New ArrayList(Application.OpenForms)
            If f.GetType().Name = "MessageBoxForm" Then
                Captions.Add(f.Text)
                f.Close()
            ElseIf TypeOf f Is fclsPwdHint AndAlso Not Busy AndAlso Answers.Count > 0 Then
                Busy = True
                Find(f, "tbAnswer").Text = Answers.Dequeue()
                f.BeginInvoke(New Action(Of Form)(AddressOf ClickOk), f)
            End If
        Next
    End Sub

    ' Posted, so that the timer goes on ticking while the click's message box is open.
    Private Shared Sub ClickOk(ByVal f As Form)
        CType(Find(f, "btnOk"), Button).PerformClick()
        Busy = False
    End Sub

    <Fact>
    Public Sub LoginRefusesAWrongPasswordAndLogsInWithTheRightOne()
        BusinessLogicTests.Fresh(AddressOf Login)
    End Sub

    Private Shared Sub Login()
        Dim login As fclsLogin = OpenLogin()
        Dim ok As Button = Find(login, "btnOK")
        Find(login, "txtPassword").Text = "Secret"
        ok.PerformClick()
        Assert.False(User.IsUserLoggedIn)
        Assert.Equal({"Password Error"}, Captions)
        Find(login, "txtPassword").Text = "secret"
        ok.PerformClick()
        Assert.Equal("student", User.CurrentUser.UserName)
        Assert.True(login.IsDisposed)
    End Sub

    <Fact>
    Public Sub PasswordHintGivesThePasswordForTheRightAnswer()
        BusinessLogicTests.Fresh(AddressOf Hint)
    End Sub

    ' A wrong answer keeps the hint open for another try; the right one (any case) fills the password.
    Private Shared Sub Hint()
        Dim login As fclsLogin = OpenLogin()
        Answers.Enqueue("Max")
        Answers.Enqueue(" rex")
        CType(Find(login, "btnPasswordHint"), Button).PerformClick()
        Assert.Equal({"Incorrect Answer", "Correct Answer"}, Captions)
        Assert.Equal("secret", Find(login, "txtPassword").Text)
        Assert.False(User.IsUserLoggedIn)
    End Sub

End Class
