' The error report (010), the Teacher's Assistant's start (003) and the builder's Help menu (005).
' A timer works the dialogs and notes what they show: it answers Yes to the error report's message
' box, closes the error form and the about box, logs the teacher in, and opens and closes the
' assistant's three tools.
Public Class TeacherStartAndErrorTests

    Private Shared Seen As New List(Of String)
    Private Shared Done As New List(Of Form)

    Private Shared Sub StartDriver()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, AddressOf Drive
        t.Start()
    End Sub

    Private Shared Sub Drive(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In New ArrayList(Application.OpenForms)
            If Done.Contains(f) OrElse Not f.Visible Then Continue For
            Done.Add(f)
            Select Case f.GetType().Name
                Case "MessageBoxForm"
                    Seen.Add(f.Text)
                    Dim answer As String = If(f.Text = "Application Error", "Yes", "No")
                    f.Controls.OfType(Of Button)().First(Function(b) b.Text = answer OrElse b.Text = "OK").PerformClick()
                Case "ErrorForm"
                    Seen.Add(TeachersAssistantTests.Find(f, "tbError").Text)
                    f.Close()
                Case "fclsAbout"
                    ' The splash closes itself; the about box is closed with Ok.
                    Seen.Add(TeachersAssistantTests.Find(f, "lblAppName").Text)
                    If TeachersAssistantTests.Find(f, "btnOk").Visible Then TeachersAssistantTests.Click(f, "btnOk")
                Case "fclsLogin"
                    Dim users As ComboBox = TeachersAssistantTests.Find(f, "cboUsers")
                    Seen.AddRange(users.Items.Cast(Of User)().Select(Function(u) u.UserName))
                    TeachersAssistantTests.Find(f, "txtPassword").Text = "secret"
                    TeachersAssistantTests.Click(f, "btnOK")
                Case "fclsAssistant"
                    For Each b As String In {"btnUsers", "btnAssign", "btnBuilder"}
                        TeachersAssistantTests.Click(f, b)
                    Next
                    For Each tool As Form In New ArrayList(Application.OpenForms)
                        If tool Is f Then Continue For
                        Seen.Add(tool.GetType().Name)
                        tool.Close()
                    Next
                    f.Close()
                Case Else
                    Done.Remove(f)
            End Select
        Next
    End Sub

    <Fact>
    Public Sub ErrorIsLoggedAndShownWhereNoMailClientStarts()
        BusinessLogicTests.Fresh(AddressOf ReportError)
    End Sub

    ' As mdlAssistant reports an error. Mono starts no mail client for a mailto: address (Process.Start
    ' fails), so sending shows the error form. Only the innermost exception is logged; what the log
    ' gained is cut off again.
    Private Shared Sub ReportError()
        Dim log As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Mastery Pro ErrorLog.txt")
        Dim size As Long = If(IO.File.Exists(log), New IO.FileInfo(log).Length, 0)
        StartDriver()
        ErrorHandler.HandleError(New InvalidOperationException("Import failed", New IO.FileNotFoundException("Unit file missing")), Nothing, "Error")
        Dim added As String
        Using fs As New IO.FileStream(log, IO.FileMode.Open)
            fs.Seek(size, IO.SeekOrigin.Begin)
            added = New IO.StreamReader(fs).ReadToEnd()
            fs.SetLength(size)
        End Using
        Assert.Contains(": Error -- Inner Exception" & Environment.NewLine & "System.IO.FileNotFoundException: Unit file missing", added)
        Assert.DoesNotContain("Import failed", added)
        Assert.Equal("Application Error", Seen(0))
        Assert.StartsWith("Error", Seen(1))
        Assert.Contains("System.InvalidOperationException: Import failed", Seen(1))
        Assert.Contains("System.IO.FileNotFoundException: Unit file missing", Seen(1))
    End Sub

    <Fact>
    Public Sub AssistantStartsWithTheTeachersOnlyLogin()
        BusinessLogicTests.Fresh(AddressOf StartAssistant)
    End Sub

    ' mdlAssistant.Main as the exe runs it: the splash closes itself, the login lists the teacher but
    ' not the student, and the teacher's main window opens the three tools.
    Private Shared Sub StartAssistant()
        TeachersAssistantTests.AddTeacher()
        User.NewUser("amy")
        StartDriver()
        Reflection.Assembly.Load("IxvoRiaTeachersAssistant").GetType("IxvoRia.TeachersAssistant.mdlAssistant").GetMethod("Main").Invoke(Nothing, {New String() {}})
        Assert.Equal("teacher", User.CurrentUser.UserName)
        Assert.Equal({"Mastery Pro", "teacher", "fclsUsersForm", "fclsAssign", "fclsBuilder"}, Seen)
    End Sub

    <Fact>
    Public Sub BuilderHelpShowsAboutAndOpensTheHelpFile()
        BusinessLogicTests.Fresh(AddressOf AboutAndHelp)
    End Sub

    ' Under Mono, Help.ShowHelp starts the program named by MONO_HELP_VIEWER with the help file's
    ' path; here a script that writes its argument beside itself.
    Private Shared Sub AboutAndHelp()
        Dim viewer As String = IO.Path.Combine(IO.Path.GetTempPath(), "help viewer")
        IO.File.Delete(viewer & ".arg")
        IO.File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$1"" > ""$0.tmp"" && mv ""$0.tmp"" ""$0.arg""" & vbLf)
        Process.Start("chmod", "+x """ & viewer & """").WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        StartDriver()
        Dim builder As New fclsBuilder
        builder.Show()
        TeachersAssistantTests.MenuClick(builder, "Help/About")
        TeachersAssistantTests.MenuClick(builder, "Help/Contents")
        For i As Integer = 1 To 100
            If IO.File.Exists(viewer & ".arg") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
        builder.Close()
        Assert.Equal({"Mastery Pro"}, Seen)
        Assert.Equal(IO.Path.Combine(Application.StartupPath, "StudyBuddy.chm"), IO.File.ReadAllText(viewer & ".arg").TrimEnd())
    End Sub

End Class
