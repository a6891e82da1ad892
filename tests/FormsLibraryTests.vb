' Forms library (005): the login dialog and its password hint, driven through their controls as a
' user drives them. A timer answers the password hint and the modal login's password box, and closes
' the message boxes, noting each caption (under Mono a message box is a form, MessageBoxForm).
Public Class FormsLibraryTests

    Private Shared Answers As New Queue(Of String)
    Private Shared Captions As New List(Of String)
    Private Shared Busy As Boolean

    ' Seeds a teacher and a student with a hint; the login picks the student as it loads.
    Private Shared Function NewLogin() As fclsLogin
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
        AddHandler login.Load, Sub()
                                   Dim cbo As ComboBox = Find(login, "cboUsers")
                                   cbo.SelectedIndex = cbo.FindStringExact("student")
                               End Sub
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
            ElseIf f.Modal AndAlso Not Busy AndAlso Answers.Count > 0 Then
                ' The password hint, or the login shown as the programs show it.
                Busy = True
                Find(f, If(TypeOf f Is fclsLogin, "txtPassword", "tbAnswer")).Text = Answers.Dequeue()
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

    ' Shown modal, as the programs show it: an empty and a wrong password each keep it open.
    Private Shared Sub Login()
        Dim login As fclsLogin = NewLogin()
        Answers.Enqueue("")
        Answers.Enqueue("Secret")
        Answers.Enqueue("secret")
        login.ShowDialog()
        Assert.Equal({"Password Error", "Password Error"}, Captions)
        Assert.Equal("student", User.CurrentUser.UserName)
    End Sub

    <Fact>
    Public Sub PasswordHintGivesThePasswordForTheRightAnswer()
        BusinessLogicTests.Fresh(AddressOf Hint)
    End Sub

    ' A wrong answer keeps the hint open for another try; the right one (any case) fills the password.
    Private Shared Sub Hint()
        Dim login As fclsLogin = NewLogin()
        login.Show()
        Answers.Enqueue("Max")
        Answers.Enqueue(" rex")
        CType(Find(login, "btnPasswordHint"), Button).PerformClick()
        Assert.Equal({"Incorrect Answer", "Correct Answer"}, Captions)
        Assert.Equal("secret", Find(login, "txtPassword").Text)
        Assert.False(User.IsUserLoggedIn)
    End Sub

End Class
