' Runs first-time setup: it reuses or creates one teacher and one student account, assigns a test
' to the student and sets that test's study parameters. The teacher and student fields are shared
' by every page. Each account page picks its account on Load, copies it into the text boxes on
' Enter, and copies the text back and saves on Leave. The Assignment property reads through the
' student, so the test and assignment pages only have data once the student exists and the test
' page's Leave has run student.Assign. The Next handler blocks moving on by setting e.Step to 0,
' and only Finish turns the Cancel result into OK.
Imports UtilityLibrary
Imports UtilityLibrary.Wizards
Imports IxvoRia.BusinessLogic

Namespace IxvoRia.SharedLibrary

Partial Public Class fclsSetupWizard
    Inherits StudyBuddyForm

    ''' <summary>
    ''' Account shown on the Teacher page; the test page also passes it to student.Assign as the
    ''' assigning teacher.
    ''' </summary>
    Private teacher As User
    ''' <summary>
    ''' Account shown on the Student page; the Assignment property reads through it, so it must be
    ''' set before the test pages can show or keep anything.
    ''' </summary>
    Private student As User

    ''' <summary>
    ''' The result starts as Cancel, so closing or cancelling the wizard anywhere before Finish
    ''' reports Cancel; only WizardForm1_Finish sets OK.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Me.DialogResult = DialogResult.Cancel

        ' The wizard opens with only the Next and Cancel buttons.
        Me.WizardForm1.WizardButtons = Wizards.WizardForm.TWizardsButtons.wbNextCancel
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    ''' <summary>
    ''' Gives the student's assigned test, or Nothing when there is no student yet or IsTestAssigned
    ''' is false. It is read again on every use, so code after student.Assign sees whatever
    ''' AssignedTest returns at that moment.
    ''' </summary>
    Private ReadOnly Property Assignment() As AssignTest
        Get
            If Not student Is Nothing AndAlso student.IsTestAssigned Then
                Return student.AssignedTest
            End If
            Return Nothing
        End Get
    End Property

    Private Sub fclsSetupWizard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The labels below are built from ModuleName, TestName and AppName so their wording
        ' follows those values. Plurals come from appending "s", so a TestName of "Exam" reads
        ' "Exams".
        SetFlatStyle(Me)

        Me.chkEmailModule.Text = "Email " & Me.ModuleName & " Reports"
        Me.chkEmailTest.Text = "Email " & Me.TestName & " Reports"
        Me.Label20.Text = "As you browse through the " & Me.TestName & "s, the " & Me.ModuleName & _
            "s that make up the " & Me.TestName & " will be displayed here."
        Me.Label19.Text = "Select the " & Me.TestName & " you wish to assign to the Student."

        Me.Label18.Text = "Check this box to have " & Me.ModuleName & " progress reports emailed directly to the Teacher."

        Me.Label23.Text = "This is the goal to pass the Finals and the " & Me.TestName & "."
        Me.Label27.Text = "Specify the starting level for the " & Me.TestName & "."
        Me.Label24.Text = "Check this box to combine all " & Me.ModuleName & " questions."
        Me.chkCombineModules.Text = "Combine All " & Me.ModuleName & "s"

        WizardPageTest.Description = "Select a " & Me.TestName & " for the Student when they begin to use " & Me.AppName & "."

        WizardPageTest.Title = "Select " & Me.TestName
        Me.GroupBox5.Text = "" & Me.TestName & " Selection"
        Me.Label17.Text = "Check this box to have " & Me.TestName & " progress reports emailed directly to the Teacher."
        Me.chkEmailTest.Text = "Email " & Me.TestName & " Reports"
        Me.Label7.Text = "Enter a username to be used for logging on to " & Me.AppName & "."

        Me.WizardWelcomePage1.Description = Me.AppName & " needs Student and Teacher user accounts in order to assign " & Me.TestName & "s and track progress."

        Me.WizardWelcomePage1.Title = "Welcome to " & Me.AppName

        WizardPageTest.Title = "Select " & Me.TestName
        WizardPageTest.Description = "Select a " & Me.TestName & " for the Student when they begin to use " & Me.AppName & "."

        ' Final page instructions repeat AppName twice, e.g. "To begin using X, ... double-click
        ' the X icon".
        Me.WizardFinalPage.Description2 = "To begin using " & Me.AppName & ", after closing this wizard, double-click the " & Me.AppName & " icon on the desktop."

    End Sub

    ''' <summary>
    ''' Runs only while teacher is Nothing, so loading the page again does not throw away edits. The
    ''' first entry of User.Teachers is reused. With no teachers, a new account with the Teacher
    ''' security code is built in memory and saved only when the page is left.
    ''' </summary>
    Private Sub WizardPageTeacher_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPageTeacher.Load
        Try
            If teacher Is Nothing Then
                If User.Teachers.Count > 0 Then
                    teacher = CType(User.Teachers(0), User)
                Else
                    teacher = User.NewUser("Teacher")
                    teacher.SecurityCode = User.Security.Teacher
                    teacher.FirstName = "Teacher"
                End If
            End If
        Catch ex As Exception
            ' On failure the error is reported and the page still shows; teacher may then stay
            ' Nothing.
            HandleError(ex, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the account into the text boxes on every entry, so values saved on Leave reappear
    ''' when the user comes back with Back.
    ''' </summary>
    Private Sub WizardPageTeacher_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPageTeacher.Enter
        Try
            If Not teacher Is Nothing Then
                With teacher
                    Me.tbTeacherFirstName.Text = .FirstName
                    Me.tbTeacherLastName.Text = .LastName
                    Me.tbTeacherEmail.Text = .EMail
                    Me.tbTeacherZip.Text = .Zip
                    Me.tbTeacherUserName.Text = .UserName
                    Me.tbTeacherPassword.Text = .Password
                    Me.tbTeacherHintQuestion.Text = .HintQuestion
                    Me.tbTeacherHintAnswer.Text = .HintAnswer
                End With
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Writes every text box back into the teacher and saves it each time the page is left,
    ''' including when going Back. The wait cursor is restored in Finally even if the save fails.
    ''' </summary>
    Private Sub WizardPageTeacher_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPageTeacher.Leave
        Dim oldCursor As Cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor
        Try
            With teacher
                .FirstName = Me.tbTeacherFirstName.Text
                .LastName = Me.tbTeacherLastName.Text
                .EMail = Me.tbTeacherEmail.Text
                .Zip = Me.tbTeacherZip.Text
                .UserName = Me.tbTeacherUserName.Text
                .Password = Me.tbTeacherPassword.Text
                .HintQuestion = Me.tbTeacherHintQuestion.Text
                .HintAnswer = Me.tbTeacherHintAnswer.Text
                Save(teacher)
            End With
        Catch ex As Exception
            HandleError(ex, "Error")
        Finally
            Me.Cursor = oldCursor
        End Try
    End Sub

    ''' <summary>
    ''' Runs only while student is Nothing. The first user in User.All whose IsTeacher is false
    ''' becomes the student, so the order of User.All decides which existing account is picked.
    ''' </summary>
    Private Sub WizardPageStudent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPageStudent.Load
        Try
            If student Is Nothing Then
                For Each usr As User In User.All
                    If Not usr.IsTeacher Then
                        student = usr
                        Exit For
                    End If
                Next
                If student Is Nothing Then
                    ' If every user is a teacher, a new student account is made.
                    student = User.NewUser("Student")
                    student.SecurityCode = User.Security.Student
                    student.FirstName = "Student"
                End If
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the teacher page: the student's fields are copied into the text boxes on every
    ''' entry.
    ''' </summary>
    Private Sub WizardPageStudent_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPageStudent.Enter
        Try
            If Not student Is Nothing Then
                With student
                    Me.tbStudentFirstName.Text = .FirstName
                    Me.tbStudentLastName.Text = .LastName
                    Me.tbStudentEmail.Text = .EMail
                    Me.tbStudentZip.Text = .Zip
                    Me.tbStudentUserName.Text = .UserName
                    Me.tbStudentPassword.Text = .Password
                    Me.tbStudentHintQuestion.Text = .HintQuestion
                    Me.tbStudentHintAnswer.Text = .HintAnswer
                End With
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the teacher page: the text boxes are copied into the student, which is saved each
    ''' time the page is left.
    ''' </summary>
    Private Sub WizardPageStudent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPageStudent.Leave
        Dim oldCursor As Cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor
        Try
            With student
                .FirstName = Me.tbStudentFirstName.Text
                .LastName = Me.tbStudentLastName.Text
                .EMail = Me.tbStudentEmail.Text
                .Zip = Me.tbStudentZip.Text
                .UserName = Me.tbStudentUserName.Text
                .Password = Me.tbStudentPassword.Text
                .HintQuestion = Me.tbStudentHintQuestion.Text
                .HintAnswer = Me.tbStudentHintAnswer.Text
                Save(student)
            End With
        Catch ex As Exception
            HandleError(ex, "Error")
        Finally
            Me.Cursor = oldCursor
        End Try
    End Sub

    ''' <summary>
    ''' Binds the combo to TestVer.Current and shows each item's NameCount. With a non-empty list,
    ''' binding normally selects the first item and raises SelectedIndexChanged, which fills the
    ''' module list. EndUpdate and the cursor reset sit in Finally so a failed bind still repaints
    ''' the combo and restores the cursor.
    ''' </summary>
    Private Sub WizardPageTest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPageTest.Load
        Me.cboTests.BeginUpdate()
        Dim oldCursor As Cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor
        Try
            Me.cboTests.DataSource = TestVer.Current
            Me.cboTests.DisplayMember = "NameCount"
        Catch ex As Exception
            HandleError(ex, "Error")
        Finally
            Me.cboTests.EndUpdate()
            Me.Cursor = oldCursor
        End Try
    End Sub

    ''' <summary>
    ''' With an existing assignment, selects the test whose Key equals the assigned one and restores
    ''' both email choices. The loop does not stop early, so if several keys matched the last would
    ''' win; if none match, the selection is left as it was.
    ''' </summary>
    Private Sub WizardPageTest_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPageTest.Enter
        If Not Assignment Is Nothing Then
            For Each tv As TestVer In TestVer.Current
                If tv.Key.Equals(Assignment.AssignedTest.Key) Then Me.cboTests.SelectedItem = tv
            Next
            Me.chkEmailModule.Checked = Assignment.EmailModule
            Me.chkEmailTest.Checked = Assignment.EmailTest
        End If
    End Sub

    ''' <summary>
    ''' Shows the modules of the newly selected test. An empty selection makes test Nothing, so
    ''' reading Modules throws and goes to HandleError, leaving the list as it was.
    ''' </summary>
    Private Sub cboTests_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTests.SelectedIndexChanged
        Me.lboModules.BeginUpdate()

        Try
            Dim test As TestVer = CType(Me.cboTests.SelectedItem, TestVer)
            With Me.lboModules
                .DataSource = test.Modules
                .DisplayMember = "NameCount"
            End With
        Catch ex As Exception
            HandleError(ex, "Error")
        Finally
            Me.lboModules.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the chosen test from the combo, then either keeps the current assignment or replaces
    ''' it, and finally copies the email check boxes into it.
    ''' </summary>
    Private Sub WizardPageTest_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPageTest.Leave
        Dim oldCursor As Cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tv As TestVer = CType(Me.cboTests.SelectedItem, TestVer)
            ' The test is replaced only when the selection has a different key, so revisiting
            ' this page without changing it keeps the parameters edited on the next page. Picking
            ' another test resets them all to the defaults below.
            If Assignment Is Nothing OrElse Not Assignment.AssignedTest.Key.Equals(tv.Key) Then
                'reassign the test
                student.Assign(tv, teacher)

                ' Assignment is read again here, after Assign, so these defaults land on the new
                ' assignment. A fresh pick therefore starts at Open Book, 5 questions, delay 60,
                ' goals 75/85/95, with both emails on.
                With Assignment
                    .Level = ExamLevel.OpenBook
                    .EmailModule = True
                    .EmailTest = True
                    .NumberToAsk = 5
                    .Delay = 60
                    .CombineModules = False
                    .OpenBookGoal = 75D
                    .MidTermGoal = 85D
                    .FinalsGoal = 95D
                End With
            End If
            ' Applied on both paths, so the email choices always come from this page's check
            ' boxes, overriding the True defaults just set.
            Assignment.EmailModule = Me.chkEmailModule.Checked
            Assignment.EmailTest = Me.chkEmailTest.Checked
        Catch ex As Exception
            HandleError(ex, "Error")
        Finally
            Me.Cursor = oldCursor
        End Try
    End Sub

    ''' <summary>
    ''' Fills the parameter controls from the assignment. The combo index is the numeric ExamLevel
    ''' value, so the combo's item order must match the enum's order. Setting SelectedIndex also
    ''' raises cboTestLevel_SelectedIndexChanged, which refreshes the level description.
    ''' </summary>
    Private Sub WizardPageAssignment_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPageAssignment.Enter
        Dim oldCursor As Cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not Assignment Is Nothing Then
                With Assignment
                    Me.cboTestLevel.SelectedIndex = CInt(.Level)
                    Me.txtAsk.Text = CStr(.NumberToAsk)
                    Me.txtSleep.Text = CStr(.Delay)
                    Me.chkCombineModules.Checked = .CombineModules
                    Me.txtOpenBook.Text = CStr(.OpenBookGoal)
                    Me.txtMidTerm.Text = CStr(.MidTermGoal)
                    Me.txtFinals.Text = CStr(.FinalsGoal)
                End With
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        Finally
            Me.Cursor = oldCursor
        End Try
    End Sub

    ''' <summary>
    ''' Parses the text boxes back into the assignment and saves it. A non-numeric entry makes CInt,
    ''' CLng or CDec throw. For example, with txtAsk = "abc", Level is already updated, NumberToAsk
    ''' and the later fields keep their old values, and Save is skipped; the error goes to
    ''' HandleError.
    ''' </summary>
    Private Sub WizardPageAssignment_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPageAssignment.Leave
        Try
            If Not Assignment Is Nothing Then
                With Assignment
                    .Level = CType(Me.cboTestLevel.SelectedIndex, ExamLevel)
                    .NumberToAsk = CInt(Me.txtAsk.Text)
                    .Delay = CLng(Me.txtSleep.Text)
                    .CombineModules = Me.chkCombineModules.Checked
                    .OpenBookGoal = CDec(Me.txtOpenBook.Text)
                    .MidTermGoal = CDec(Me.txtMidTerm.Text)
                    .FinalsGoal = CDec(Me.txtFinals.Text)
                    .Save()
                End With
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Only closes the form; DialogResult keeps its value, which is Cancel unless Finish already
    ''' set OK.
    ''' </summary>
    Private Sub WizardForm1_WizardClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardForm1.WizardClosed
        Try
            Me.Close()
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Accepts Nothing and then does nothing, so the Leave handlers can call it whether or not an
    ''' account was picked.
    ''' </summary>
    Private Sub Save(ByVal usr As User)
        If Not usr Is Nothing Then
            usr.Save()
        End If
    End Sub

    ''' <summary>
    ''' Saves the assignment when one exists, then sets OK before closing so the caller can tell a
    ''' completed setup from a cancelled one.
    ''' </summary>
    Private Sub WizardForm1_Finish(ByVal sender As Object, ByVal e As UtilityLibrary.Wizards.WizardForm.EventNextArgs) Handles WizardForm1.Finish
        Try
            If Not Assignment Is Nothing Then
                Assignment.Save()
            End If
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first and returns how many TextBoxes it visited. For each one
    ''' whose trimmed text is empty, it adds a message to al and the box itself to cl, in the same
    ''' order. The check is on the exact type, so a control derived from TextBox is treated as a
    ''' container and only its children are searched.
    ''' </summary>
    Private Function Validate(ByVal ctrl As Control, ByVal al As ArrayList, ByVal cl As ArrayList) As Integer
        Dim rtnCnt As Integer = 0
        If ctrl.GetType Is GetType(TextBox) Then
            rtnCnt += 1
            Dim tb As TextBox = CType(ctrl, TextBox)
            If tb.Text.Trim.Length = 0 Then
                ' The message is built from the box's Tag; a Tag of "Username" with text "  "
                ' gives "Username must be non-blank."
                al.Add(tb.Tag & " must be non-blank.")
                cl.Add(tb)
            End If
        Else
            For Each c As Control In ctrl.Controls
                rtnCnt += Validate(c, al, cl)
            Next
        End If
        Return rtnCnt
    End Function

    ''' <summary>
    ''' Returns True only when no text box on the page is blank. Otherwise it lists every message in
    ''' one dialog and focuses the first blank box in traversal order, which is the first entry in
    ''' controlList.
    ''' </summary>
    Private Function ValidateNonBlank(ByVal pg As WizardPageBase) As Boolean
        Dim items As Integer = 0
        Dim errorList As New ArrayList
        Dim controlList As New ArrayList

        items = Validate(pg, errorList, controlList)

        Dim ctrl As Control
        If errorList.Count <> 0 Then
            Dim msg As System.Text.StringBuilder = New System.Text.StringBuilder
            For Each item As String In errorList
                msg.Append(item)
                msg.Append(ControlChars.NewLine)
            Next
            MessageBox.Show(Me, msg.ToString, "Validation Errors", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctrl = CType(controlList(0), Control)
            ctrl.Focus()
        End If

        Return (errorList.Count = 0)
    End Function

    ''' <summary>
    ''' sender is cast to a page to tell which page is being left. Only the Teacher and Student
    ''' pages get the email check. The blank-field check then runs only if Step is still non-zero,
    ''' so a failed email check shows one dialog instead of two.
    ''' </summary>
    Private Sub WizardForm1_Next(ByVal sender As Object, ByVal e As UtilityLibrary.Wizards.WizardForm.EventNextArgs) Handles WizardForm1.Next
        Dim wp As WizardPageBase = CType(sender, WizardPageBase)

        ' The Teacher and Student pages get the email check first; every page whose checks pass
        ' then goes through ValidateNonBlank.
        If wp.Equals(WizardPageStudent) Then
            WizardPageStudent_Next(sender, e)
        ElseIf wp.Equals(WizardPageTeacher) Then
            WizardPageTeacher_Next(sender, e)
        End If
        ' Setting Step to 0 keeps the wizard on the current page. The page that is checked is
        ' e.CurrentPage.
        If e.Step <> 0 AndAlso Not ValidateNonBlank(e.CurrentPage) Then
            e.Step = 0
        End If
    End Sub

    ''' <summary>
    ''' Checks the student email through ValidateTextBox, which is given the message text and the
    ''' failure counter. If the count is above zero, it shows one combined dialog and sets Step to 0
    ''' to block Next.
    ''' </summary>
    Private Sub WizardPageStudent_Next(ByVal sender As Object, ByVal e As UtilityLibrary.Wizards.WizardForm.EventNextArgs)
        Try
            Dim iFieldCount As Integer = 0
            Dim strValidationMessages As String = ControlChars.NewLine

            Dim EmailValidation As String = "^[\w][\w\.-]*[\w]@[\w][\w\.-]*[\w]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"

            Me.ValidateTextBox(tbStudentEmail, "Student email address", EmailValidation, strValidationMessages, iFieldCount)

            ' The noun follows the count: 1 gives "field", 2 or more give "fields". The list of
            ' messages is placed after the colon and starts on a new line.
            If iFieldCount > 0 Then
                Dim strFieldText As String = "field"
                If iFieldCount > 1 Then
                    strFieldText = "fields"
                End If
                Dim strMessage As String = "Please correct the following input {0}:{1}"

                strMessage = String.Format(strMessage, strFieldText, strValidationMessages)

                System.Windows.Forms.MessageBox.Show(strMessage, "Input Errors", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)

            End If

            If iFieldCount > 0 Then
                e.Step = 0
            End If

        Catch ex As Exception
            ' An exception here leaves e.Step unchanged, so the Next handler still goes on to the
            ' blank-field check.
            ErrorHandler.HandleError(ex, Me, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Same check as the student page, applied to the teacher email under the label "EMail
    ''' Address".
    ''' </summary>
    Private Sub WizardPageTeacher_Next(ByVal sender As Object, ByVal e As UtilityLibrary.Wizards.WizardForm.EventNextArgs)
        Try
            Dim iFieldCount As Integer = 0
            Dim strValidationMessages As String = ControlChars.NewLine

            Dim EmailValidation As String = "^[\w][\w\.-]*[\w]@[\w][\w\.-]*[\w]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"

            Me.ValidateTextBox(tbTeacherEmail, "EMail Address", EmailValidation, strValidationMessages, iFieldCount)

            If iFieldCount > 0 Then
                Dim strFieldText As String = "field"
                If iFieldCount > 1 Then
                    strFieldText = "fields"
                End If
                Dim strMessage As String = "Please correct the following input {0}:{1}"

                strMessage = String.Format(strMessage, strFieldText, strValidationMessages)

                System.Windows.Forms.MessageBox.Show(strMessage, "Input Errors", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)

            End If

            If iFieldCount > 0 Then
                e.Step = 0
            End If

        Catch ex As Exception
            ErrorHandler.HandleError(ex, Me, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the result at Cancel when the user cancels, even if it had already been set to OK.
    ''' </summary>
    Private Sub WizardForm1_Cancel(ByVal sender As Object, ByVal e As UtilityLibrary.Wizards.WizardForm.EventWizardCancelArgs) Handles WizardForm1.Cancel
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Chooses the level description by the combo's displayed text, not its index. Text other than
    ''' the three listed cases leaves the label unchanged, so these strings must match the combo
    ''' items exactly.
    ''' </summary>
    Private Sub UpdateLevel()
        Dim testLevelText As String = Me.cboTestLevel.Text
        Select Case testLevelText
            Case "Open Book"
                Me.lblLevelInfo.Text = _
                    "This level will allow the STUDENT to get HINTS without a penalty and show them a fun fact about their answer."

            Case "Mid-Term"
                Me.lblLevelInfo.Text = _
                    "This level will allow the STUDENT to view HINTS, but it will cost a penalty.  It will also force the STUDENT to continue guessing until the correct answer is selected."

            Case "Finals"
                Me.lblLevelInfo.Text = _
                    "This level does not allow HINTS or show any help.  When the question is answered incorrectly, the STUDENT will move on to the next question."

        End Select
    End Sub

    ''' <summary>
    ''' Also raised when WizardPageAssignment_Enter sets SelectedIndex from code, so the description
    ''' follows the stored level as well as the user's choice.
    ''' </summary>
    Private Sub cboTestLevel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTestLevel.SelectedIndexChanged
        UpdateLevel()
    End Sub
End Class
End Namespace
