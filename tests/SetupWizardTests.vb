' The setup wizard (008): fclsSetupWizard shown as StudyBuddyInitConfig shows it, its pages filled
' through their boxes and moved on with the wizard's buttons. A timer closes the message boxes,
' noting each caption (under Mono a message box is a form, MessageBoxForm).
Public Class SetupWizardTests

    Private Shared Captions As New List(Of String)

    ' Shows the wizard on its teacher page.
    Private Shared Function Open() As fclsSetupWizard
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In New ArrayList(Application.OpenForms)
                                   If f.GetType().Name = "MessageBoxForm" Then Captions.Add(f.Text) : f.Close()
                               Next
                           End Sub
        t.Start()
        Dim wiz As New fclsSetupWizard
        wiz.Show()
        Press(wiz, "&Next >")
        Return wiz
    End Function

    ' Sets the named boxes of the page shown: name, text, name, text...
    Private Shared Sub Fill(ByVal wiz As Form, ByVal ParamArray pairs() As String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            wiz.Controls.Find(pairs(i), True)(0).Text = pairs(i + 1)
        Next
    End Sub

    ' Clicks the wizard's button of that text.
    Private Shared Function Press(ByVal c As Control, ByVal text As String) As Boolean
        For Each child As Control In c.Controls
            If TypeOf child Is Button AndAlso child.Text = text Then
                CType(child, Button).PerformClick()
                Return True
            End If
            If Press(child, text) Then Return True
        Next
        Return False
    End Function

    <Fact>
    Public Sub FreshInstallGetsTheTeacherFirstThenTheStudentAndTheAssignment()
        Dim zip As String = BusinessLogicTests.Fresh(AddressOf BusinessLogicTests.ExportUnit)
        BusinessLogicTests.Fresh(AddressOf RunThrough, zip)
    End Sub

    Private Shared Sub RunThrough()
        Dim unit As TestVer = TestVer.Import(AppDomain.CurrentDomain.GetData("arg"))
        Dim wiz As fclsSetupWizard = Open()
        Fill(wiz, "tbTeacherUserName", "ada", "tbTeacherPassword", "engine", "tbTeacherEmail", "ada@example.com",
             "tbTeacherHintQuestion", "First computer?", "tbTeacherHintAnswer", "Analytical")
        Press(wiz, "&Next >")
        Fill(wiz, "tbStudentUserName", "tim", "tbStudentPassword", "web", "tbStudentEmail", "tim@example.com")
        Press(wiz, "&Next >")
        CType(wiz.Controls.Find("chkEmailTest", True)(0), CheckBox).Checked = True
        Press(wiz, "&Next >")
        Fill(wiz, "txtAsk", "3", "txtOpenBook", "70")
        ' Back to the unit page and on again without a change keeps these settings.
        Press(wiz, "< &Back")
        Press(wiz, "&Next >")
        Press(wiz, "&Next >")
        Press(wiz, "&Finish")
        Assert.Equal(DialogResult.OK, wiz.DialogResult)
        Assert.Empty(Captions)

        Dim users As StudyBuddy.DataAccess.ClientDbUsers._TableDataTable = New StudyBuddy.DataAccess.ClientTableUser().UserDataSet._Table
        Assert.Equal(2, users.Rows.Count)
        Assert.Equal({"ada", "engine", "Analytical"}, {users.FindByUserId(1).UserName, users.FindByUserId(1).UserPassword, users.FindByUserId(1).HintAnswer})
        Assert.Equal(User.Security.Teacher, CType(users.FindByUserId(1).SecurityCode, User.Security))
        Assert.Equal("tim", users.FindByUserId(2).UserName)
        Assert.Equal(User.Security.Student, CType(users.FindByUserId(2).SecurityCode, User.Security))
        Dim a As AssignTest = AssignTest.GetAssignment(2)
        Assert.Equal(unit.Key.TestId, a.TestKey.TestId)
        Assert.Equal({1, 3}, {a.TeacherId, a.NumberToAsk})
        Assert.Equal(70D, a.OpenBookGoal)
        Assert.Equal({False, True}, {a.EmailModule, a.EmailTest})
    End Sub

    <Fact>
    Public Sub SecondRunKeepsTheAssignedUnitAndItsSettings()
        Dim zip As String = BusinessLogicTests.Fresh(AddressOf BusinessLogicTests.ExportUnit)
        BusinessLogicTests.Fresh(AddressOf RunTwice, zip)
    End Sub

    ' After a finished first run, the wizard starts again (in a domain of its own, as a new process
    ' would) and goes through every page with Next.
    Private Shared Sub RunTwice()
        RunThrough()
        Dim d As AppDomain = AppDomain.CreateDomain("second", Nothing, AppDomain.CurrentDomain.SetupInformation)
        d.DoCallBack(AddressOf SecondRun)
        ' The unit page shows the one unit selected; the assignment keeps its batch of 3 and its
        ' ticked e-mail box; no error.
        Assert.Equal("0 3 True ", d.GetData("result"))
        AppDomain.Unload(d)
    End Sub

    Private Shared Sub SecondRun()
        Dim wiz As fclsSetupWizard = Open()
        Press(wiz, "&Next >")
        Press(wiz, "&Next >")
        Dim unit As Integer = CType(wiz.Controls.Find("cboTests", True)(0), ComboBox).SelectedIndex
        Press(wiz, "&Next >")
        Press(wiz, "&Next >")
        Press(wiz, "&Finish")
        Dim a As AssignTest = AssignTest.GetAssignment(2)
        AppDomain.CurrentDomain.SetData("result", unit & " " & a.NumberToAsk & " " & a.EmailTest & " " & String.Join(" ", Captions))
    End Sub

    <Fact>
    Public Sub EmptyTeacherNameIsRefusedOnItsPage()
        BusinessLogicTests.Fresh(AddressOf EmptyName)
    End Sub

    Private Shared Sub EmptyName()
        Dim wiz As fclsSetupWizard = Open()
        Fill(wiz, "tbTeacherFirstName", "", "tbTeacherEmail", "ada@example.com")
        Press(wiz, "&Next >")
        Assert.Equal({"Validation Errors"}, Captions)
        Assert.Single(wiz.Controls.Find("tbTeacherFirstName", True))
    End Sub

End Class
