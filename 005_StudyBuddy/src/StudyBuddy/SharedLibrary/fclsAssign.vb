Imports StudyBuddy.DataAccess
Imports StudyBuddy.BusinessLogic

Namespace StudyBuddy.SharedLibrary
''' <summary>
''' Assigns a test to one student. Edits are written straight into that student's assignment as each
''' control changes, not when Done is clicked.
''' </summary>
Public Class fclsAssign
    Inherits StudyBuddyForm

    '**************************************************************
    'Property:  CurrentUser
    'Purpose:   Get the Selected User.
    'in:        None.
    'out:       Get the Selected User.
    '************************************************************** 
    Private ReadOnly Property CurrentUser() As User
        Get
            ' Nothing when no student is selected. Otherwise it is one of the User items bound
            ' from User.All.
            Return cboUsers.SelectedItem
        End Get
    End Property

    '**************************************************************
    'Property:  Get CurrentTeacher
    'Purpose:   Get the Selected Teacher.
    'in:        None.
    'out:       Get the Selected Teacher.
    'Property:  Set CurrentTeacher
    'Purpose:   Set the Selected Teacher.
    'in:        A Selected Teacher.
    'out:       Set the Selected Teacher.
    '************************************************************** 
    Private Property CurrentTeacher() As User
        Get
            Return cboTeacher.SelectedItem
        End Get
        Set(ByVal value As User)
            If value Is Nothing Then
                cboTeacher.SelectedIndex = -1
            Else
                ' Unlike CurrentTest, this matches the User object itself, not its Id, so the
                ' value must be an item the combo can find.
                cboTeacher.SelectedItem = value
            End If
        End Set
    End Property

    'Get or set the Selected Test.
    Private Property CurrentTest() As TestVer
        Get
            Return cboTests.SelectedItem
        End Get
        Set(ByVal value As TestVer)
            If value Is Nothing Then
                cboTests.SelectedIndex = -1
            Else
                ' Selects by Key through SelectedValue, since ValueMember is "Key". A TestVer
                ' taken from the assignment still selects the matching list entry even when it is
                ' not the same object as the one in the list.
                cboTests.SelectedValue = value.Key
            End If
        End Set
    End Property

    'Get if a test is in progress.
    Private ReadOnly Property IsExamInProgress() As Boolean
        Get
            Dim result As Boolean = False
            ' False when no student is selected.
            If CurrentUser IsNot Nothing Then
                result = CurrentUser.IsExamInProgress
            End If
            Return result
        End Get
    End Property

    'Purpose:   Get the Selected User's Test Assignment.
    'in:        None.
    'out:       Get the Selected User's Test Assignment.
    Private ReadOnly Property TestAssignment() As AssignTest
        Get
            Dim assigned As AssignTest = Nothing
            ' Nothing when no student is selected or the student has no assignment. Every handler
            ' that writes to the assignment checks for Nothing first.
            If Not CurrentUser Is Nothing AndAlso _
                CurrentUser.IsTestAssigned Then
                assigned = CurrentUser.AssignedTest
            End If
            Return assigned
        End Get
    End Property
    '************************************************************** 

    Public Sub New()
        ' UpdateLevel must come after InitializeComponent, because it reads the cboTestLevel text
        ' that the designer sets.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        UpdateLevel()

    End Sub

    Public Sub fclsAssign_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' The title and labels are rebuilt from AppName, TestName and ModuleName, replacing
            ' the designer's fixed text.
            Me.Text = String.Concat(AppName, " - Assign ", TestName, "")
            Me.Refresh()

            'Populate the Test Combo.
            Call BindTestCombo()

            'Populate the User Combo.
            Call BindUserCombo()

            'Populate the Teacher Combo.
            Call BindTeacherCombo()

            'Clear the Selected Index in case it "remembered" it from the last time it loaded
            cboUsers.SelectedIndex = -1
            ' The setters are used, so Nothing clears the selection through SelectedIndex = -1.
            CurrentTest = Nothing
            CurrentTeacher = Nothing

            'Populate the form labels for Test
            chkEmailTest.Text = "Email " & TestName & " Reports"
            btnTestScreen.Text = TestName & "s"
            Label4.Text = "Check these boxes to have " & ModuleName & " and " & TestName & " progress reports emailed directly to the Teacher."
            Label3.Text = "Select the Teacher that will be administering the " & TestName & "."
            GroupBox3.Text = TestName & " Selection"
            Label5.Text = "Select the " & TestName & " that is being assigned."
            Label6.Text = "These are the " & ModuleName & "s that make up the currently selected " & TestName & "."
            Label1.Text = "Select the Student that will be taking the " & TestName & "."
            Label2.Text = "Click Reset to restart any " & TestName & "s this Student may have in progress."
            Label7.Text = "Specify the starting level for the " & TestName & "."
            GroupBox5.Text = "" & TestName & " Parameters"
            Label10.Text = "Check this box to combine all " & ModuleName & " questions."
            GroupBox6.Text = TestName & " Goals"
            Label13.Text = "This is the goal to pass the Finals and the " & TestName & "."
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       BindUserCombo
    'Purpose:   Binds the Users Combo ComboBox.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub BindUserCombo()
        Try
            Dim Users As New ArrayList()
            Users.AddRange(User.All)
            ' The users are copied into a new ArrayList, so sorting reorders only this copy. Sort
            ' relies on User being comparable; if it is not, Sort throws, and HandleError reports
            ' it.
            Users.Sort()
            With cboUsers
                .DataSource = Users
                .DisplayMember = "UserName"
                .ValueMember = "Id"
            End With
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       BindTestCombo
    'Purpose:   Binds the Tests Combo ComboBox.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub BindTestCombo()
        Try
            ' With no tests, cboTests is never bound and the panel covers the form. The teacher
            ' and test handlers check pnlNoTest.Visible and do nothing while it shows.
            If StudyBuddy.BusinessLogic.TestVer.Current.Count > 0 Then
                With cboTests
                    .DataSource = StudyBuddy.BusinessLogic.TestVer.Current
                    .DisplayMember = "TestName"
                    .ValueMember = "Key"
                End With
                'Auto-Bind module list
                Call BindModuleList()
                pnlNoTest.Visible = False
            Else
                pnlNoTest.Visible = True
                pnlNoTest.BringToFront()
                Dim Modules As ModuleVerList = ModuleVer.All
                ' The message depends on whether any modules exist. With none, the student is told
                ' to create modules first.
                If Modules.Count = 0 Then
                    btnTestScreen.Text = "Create " & ModuleName
                    lblMessage.Text = "You don't have any questions to assign." & _
                        ControlChars.NewLine & _
                        " Download a test or create your own " & ModuleName & "s and " & TestName & "s."
                Else
                    btnTestScreen.Text = TestName & " Screen"
                    lblMessage.Text = "Currently you do not have any " & TestName & _
                            "s.  Go to the " & TestName & " Screen and either create a " & TestName & _
                            " with " & ModuleName & "s you have created, or download a " & _
                            TestName & " from " & CompanyName
                End If
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       BindModuleList
    'Purpose:   Binds the Selected Tests Modules  to the Module ListBox.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub BindModuleList()
        Try
            ' CType yields Nothing when no test is selected, and the list is then unbound.
            Dim Test As StudyBuddy.BusinessLogic.TestVer = CType(cboTests.SelectedItem, StudyBuddy.BusinessLogic.TestVer)
            lboModules.BeginUpdate()
            If Not Test Is Nothing Then
                lboModules.DataSource = Test.Modules
                ' DisplayMember is set only when there are modules to show.
                If Test.Modules.Count > 0 Then
                    lboModules.DisplayMember = "Name"
                End If
                lboModules.SelectedIndex = -1
            Else
                lboModules.DataSource = Nothing
            End If
            lboModules.EndUpdate()
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       BindTeacherCombo
    'Purpose:   Binds the Teachers Combo ComboBox.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub BindTeacherCombo()
        Try
            cboTeacher.BeginUpdate()
            'The Display Member is the Teachers Name. 
            With cboTeacher
                .DisplayMember = "UserName"
                .ValueMember = "Id"
                ' DataSource is set last, so the display and value members are already in place
                ' when the items load.
                .DataSource = User.Teachers
            End With
            cboTeacher.EndUpdate()
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       UpdateControls
    'Purpose:   Update the states of the Form's Controls.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub UpdateControls()
        'Disable if no Test is Selected.
        If StudyBuddy.BusinessLogic.TestVer.Current.Count > 0 Then
            'Get test assignment
            Dim assigned As Boolean = CurrentUser.IsTestAssigned

            ' Every assignment setting is editable only while the selected student has an
            ' assignment.
            cboTestLevel.Enabled = assigned
            txtAsk.Enabled = assigned
            txtSleep.Enabled = assigned
            txtOpenBook.Enabled = assigned
            txtMidTerm.Enabled = assigned
            txtFinals.Enabled = assigned
            chkEmailModule.Enabled = assigned
            chkEmailTest.Enabled = assigned
            chkCombineModules.Enabled = assigned

            ' Defaults shown to a student with no assignment. They are 5 and 60, not the
            ' designer's 2 and 6, and all three check boxes end up unchecked.
            If Not assigned Then
                txtAsk.Text = 5
                txtSleep.Text = 60
                txtOpenBook.Text = 95
                txtMidTerm.Text = 85
                txtFinals.Text = 75
                chkEmailModule.Checked = False
                chkEmailTest.Checked = False
                chkCombineModules.Checked = False

                ' Clearing the test raises cboTests_SelectedIndexChanged. With CurrentTest
                ' Nothing, that handler only rebinds the module list.
                cboTests.SelectedIndex = -1

                cboTestLevel.SelectedIndex = -1
            Else
                ' The teacher is set before the test on purpose. cboTests_SelectedIndexChanged
                ' refuses a test and clears it while no teacher is selected, so reversing these
                ' two lines would drop the assigned test from the combo.
                CurrentTeacher = TestAssignment.Teacher
                'This first line could be shortened, but then we wouldn't be able to refactor
                'the connection, because this would bypass the setter, by setting the selectedvalue
                'directly in the comboBox
                CurrentTest = TestAssignment.AssignedTest
                ' Setting Text does not raise Validated, so these loads are not written back. The
                ' Checked changes below do raise CheckedChanged, which writes the same values back
                ' to the assignment.
                txtAsk.Text = CType(TestAssignment.NumberToAsk, String)
                txtSleep.Text = CType(TestAssignment.Delay, String)
                txtOpenBook.Text = TestAssignment.OpenBookGoal.ToString()
                txtMidTerm.Text = TestAssignment.MidTermGoal.ToString()
                txtFinals.Text = TestAssignment.FinalsGoal.ToString()
                chkEmailModule.Checked = TestAssignment.EmailModule
                chkEmailTest.Checked = TestAssignment.EmailTest
                chkCombineModules.Checked = TestAssignment.CombineModules
                ' These strings must match the cboTestLevel items and the Select Case blocks in
                ' cboTestLevel_SelectedIndexChanged and UpdateLevel exactly. A Level outside the
                ' three cases leaves the combo text unchanged.
                Select Case TestAssignment.Level
                    Case ExamLevel.OpenBook
                        cboTestLevel.Text = "Open Book"
                    Case ExamLevel.MidTerm
                        cboTestLevel.Text = "Mid-Term"
                    Case ExamLevel.Finals
                        cboTestLevel.Text = "Finals"
                End Select
            End If
        End If
        ' Runs even when there are no tests, so the module list always follows cboTests.
        BindModuleList()
    End Sub

    '**************************************************************
    'Sub:       txtOpenBook_Validated
    'Purpose:   Updates the Open Book Goal.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub txtOpenBook_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpenBook.Validated
        ' Blank or non-numeric text is ignored, and the stored goal stays as it was. Comparing as
        ' Double skips unchanged values, so "85.0" against 85 writes nothing.
        If (Trim(txtOpenBook.Text).Length > 0) AndAlso IsNumeric(txtOpenBook.Text) AndAlso _
            Not TestAssignment Is Nothing Then
            'If the Open Book Goal was Modified
            If CDbl(txtOpenBook.Text) <> TestAssignment.OpenBookGoal Then
                TestAssignment.OpenBookGoal = CDbl(txtOpenBook.Text)
            End If
        End If
    End Sub

    '**************************************************************
    'Sub:       txtMidTerm_Validated
    'Purpose:   Updates the Mid Term Goal.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub txtMidTerm_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMidTerm.Validated
        If (Trim(txtMidTerm.Text).Length > 0) AndAlso IsNumeric(txtMidTerm.Text) AndAlso _
           Not TestAssignment Is Nothing Then
            'If the Mid Term Goal was Modified
            If CDbl(txtMidTerm.Text) <> TestAssignment.MidTermGoal Then
                TestAssignment.MidTermGoal = CDbl(txtMidTerm.Text)
            End If
        End If
    End Sub

    '**************************************************************
    'Sub:       txtFinals_Validated
    'Purpose:   Updates the Final Goal.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub txtFinals_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFinals.Validated
        If (Trim(txtFinals.Text).Length > 0) AndAlso IsNumeric(txtFinals.Text) AndAlso _
           Not TestAssignment Is Nothing Then
            'If the Finals Goal was Modified
            If CDbl(txtFinals.Text) <> TestAssignment.FinalsGoal Then
                TestAssignment.FinalsGoal = CDbl(txtFinals.Text)
            End If
        End If
    End Sub

    '**************************************************************
    'Sub:       txtAsk_Validated
    'Purpose:   Updates the Test Number of questions to Ask.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub txtAsk_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsk.Validated
        Try
            If (Trim(txtAsk.Text).Length > 0) AndAlso IsNumeric(txtAsk.Text) AndAlso Val(txtAsk.Text) >= 0 AndAlso _
               Not TestAssignment Is Nothing Then
                'If the Ask Value was Modified.
                If (CDbl(txtAsk.Text) <> TestAssignment.NumberToAsk) Then
                    ' The compare is on Double but the store is CInt, which rounds halves to even.
                    ' "2.5" stores 2 and "3.5" stores 4. "2.4" differs from 2, is still written, and
                    ' stores 2.
                    TestAssignment.NumberToAsk = CInt(txtAsk.Text)
                End If
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       txtSleep_Validated
    'Purpose:   Updates the Test's Sleep Interval.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub txtSleep_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSleep.Validated
        Try
            If (Trim(txtSleep.Text).Length > 0) AndAlso IsNumeric(txtSleep.Text) AndAlso Val(txtSleep.Text) >= 0 AndAlso _
                Not TestAssignment Is Nothing Then
                'If the Sleep Time was Modified.
                If CDbl(txtSleep.Text) <> TestAssignment.Delay Then
                    ' CLng rounds the same way as CInt. "1.5" stores 2 and "2.5" stores 2.
                    TestAssignment.Delay = CLng(txtSleep.Text)
                End If
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       chkEmailModule_CheckedChanged
    'Purpose:   Updates the Test's Email Module Flag. 
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub chkEmailModule_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEmailModule.CheckedChanged
        Try
            'If the Email Module check box was checked.
            If IsLoaded AndAlso Not TestAssignment Is Nothing Then
                TestAssignment.EmailModule = chkEmailModule.Checked
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       chkEmailTest_CheckedChanged
    'Purpose:   Updates the Test's Email Test Flag.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub chkEmailTest_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEmailTest.CheckedChanged
        Try
            'If the Email Test check box was checked.
            If IsLoaded AndAlso Not TestAssignment Is Nothing Then
                TestAssignment.EmailTest = chkEmailTest.Checked
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       chkCombineModules_CheckedChanged
    'Purpose:   Updates the Test's Combine Modules Flag.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub chkCombineModules_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCombineModules.CheckedChanged
        Try
            'If the Combine Modules check box was checked.
            If IsLoaded AndAlso Not TestAssignment Is Nothing Then
                TestAssignment.CombineModules = chkCombineModules.Checked
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       cboTestLevel_SelectedIndexChanged
    'Purpose:   Update the Test's  Starting Level.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub cboTestLevel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTestLevel.SelectedIndexChanged
        Try
            If IsLoaded AndAlso Not TestAssignment Is Nothing Then
                ' cboTestLevel keeps the default editable DropDown style, so typed text that
                ' matches no case leaves Level unchanged.
                Select Case cboTestLevel.Text
                    Case "Open Book"
                        TestAssignment.Level = StudyBuddy.BusinessLogic.ExamLevel.OpenBook
                    Case "Mid-Term"
                        TestAssignment.Level = StudyBuddy.BusinessLogic.ExamLevel.MidTerm
                    Case "Finals"
                        TestAssignment.Level = StudyBuddy.BusinessLogic.ExamLevel.Finals
                End Select
                ' The description is refreshed only when the level is written. The constructor
                ' fills it once for the designer's "Open Book".
                UpdateLevel()
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       UpdateLevel
    'Purpose:   Updates the Tests Level description.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub UpdateLevel()
        ' Text matching none of the cases leaves the description unchanged.
        Select Case cboTestLevel.Text
            Case "Open Book"
                lblLevelInfo.Text = "This level will allow the STUDENT to get HINTS without a penalty and show them a fun fact about their answer."
            Case "Mid-Term"
                lblLevelInfo.Text = "This level will allow the STUDENT to view HINTS, but it will cost a penalty.  It will also force the STUDENT to continue guessing until the correct answer is selected."
            Case "Finals"
                lblLevelInfo.Text = "This level does not allow HINTS or show any help.  When the question is answered incorrectly, the STUDENT will move on to the next question."
        End Select
    End Sub

    '**************************************************************
    'Sub:       btnResetTest_Click
    'Purpose:   Resets the currently selected users Test.
    'in:        None.
    'out:       None..
    '************************************************************** 
    Private Sub btnResetTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetTest.Click
        Try

            'Check if the User is in a Exam
            If IsExamInProgress Then
                'If the user currently has a test in progess.
                If MessageBox.Show("This student is currently taking an exam. Would you like to cancel the current exam and start a new one?", "Confirm Change", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = MsgBoxResult.Yes Then
                    Call Assign()
                End If
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       cboUsers_SelectedIndexChanged
    'Purpose:   Sets the current User.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub cboUsers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUsers.SelectedIndexChanged
        Try
            If IsLoaded Then
                Call UpdateControls()
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       cboTeacher_SelectedIndexChanged
    'Purpose:   Sets the Selected Tests Teacher to the new Teacher.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub cboTeacher_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTeacher.SelectedIndexChanged
        Try
            If IsLoaded AndAlso Not pnlNoTest.Visible AndAlso Not TestAssignment Is Nothing Then
                ' When the teacher selection is cleared, SelectedValue is Nothing and CInt turns
                ' it into 0, so 0 is the TeacherId written in that case.
                TestAssignment.TeacherId = CInt(cboTeacher.SelectedValue)
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       cboTests_SelectedIndexChanged
    'Purpose:   Sets the current Selected Test.
    'in:        None.
    'out:       None..
    '************************************************************** 
    Private Sub cboTests_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTests.SelectedIndexChanged
        Try
            ' The whole handler is skipped while the no-test panel is shown.
            If Not pnlNoTest.Visible Then
                'Make sure the form is loaded.
                If IsLoaded AndAlso Not CurrentTest Is Nothing Then

                    'Make sure that a teacher has been selected first.
                    If CurrentTeacher Is Nothing Then
                        MessageBox.Show("Select a Teacher", "Please select a teacher prior to assigning an exam", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' Clearing the selection raises this handler again. It then skips the
                        ' assignment step because CurrentTest is Nothing.
                        cboTests.SelectedIndex = -1
                    Else

                        'Check if the User is in a Exam
                        If Not IsExamInProgress AndAlso (TestAssignment Is Nothing OrElse Not CurrentTest.Key.Equals(TestAssignment.AssignedTest.Key)) Then
                            ' With no exam in progress, picking another test assigns it at once
                            ' with no confirmation. Showing or reselecting the already assigned
                            ' test does nothing.
                            Call Assign()
                        ElseIf Not CurrentTest.Key.Equals(TestAssignment.AssignedTest.Key) Then
                            'If the user currently has a test in progess.
                            If MessageBox.Show("This student is currently taking an exam. Would you like to cancel the current exam and start a new one?", "Confirm Change", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = MsgBoxResult.Yes Then
                                ' On No, the old test is restored below. The re-raised event then
                                ' finds the key equal to the assigned one and does not prompt
                                ' again.
                                Call Assign()
                            Else
                                'The user said they didn't want to change to a new test reset the combo
                                CurrentTest = CurrentUser.AssignedTest.AssignedTest
                            End If
                        End If
                    End If
                End If

                'Usually called from assign(), but we need to make sure that this is updated even if the
                'Assign is not fired.
                Call BindModuleList()
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    '**************************************************************
    'Sub:       txtAsk_Validate
    'Purpose:   Validates the Number of Questions to Ask.
    'in:        None.
    'out:       Function returns True if the value is valid.
    '************************************************************** 
    Private Function txtAsk_Validate() As Boolean
        'Make sure the user did not leave this field blank.
        If (Trim(txtAsk.Text).Length = 0) Then
            MessageBox.Show("Number of Questions should not be blank.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAsk.Focus()
            Return False
        ElseIf Not IsNumeric(txtAsk.Text) Then
            MessageBox.Show("Number of Questions must be numeric.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAsk.Focus()
            Return False
        ElseIf Val(txtAsk.Text) < 0 Then
            MessageBox.Show("Number of Questions must not be less than zero.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAsk.Focus()
            Return False
        End If
        Return True
    End Function

    '**************************************************************
    'Sub:       txtAsk_Leave
    'Purpose:   Validates the Number of Questions to Ask.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub txtAsk_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAsk.Leave
        ' The _Validate functions show the messages. The _Validated handlers store numeric text
        ' that is not below zero.
        txtAsk_Validate()
    End Sub

    '**************************************************************
    'Sub:       txtSleep_Validate
    'Purpose:   Validates the Sleep Interval.
    'in:        None.
    'out:       Function returns True if the value is valid.
    '************************************************************** 
    Private Function txtSleep_Validate() As Boolean
        'Make sure the user did not leave this field blank.
        If (Trim(txtSleep.Text).Length = 0) Then
            MessageBox.Show("Sleep Time should not be blank.", "Teacher's Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSleep.Focus()
            Return False
        ElseIf Not IsNumeric(txtSleep.Text) Then
            MessageBox.Show("Sleep Time must be numeric.", "Teacher's Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSleep.Focus()
            Return False
        ElseIf Val(txtSleep.Text) < 0 Then
            MessageBox.Show("Sleep Time must not be less than zero.", "Teacher's Assistant", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSleep.Focus()
            Return False
        End If
        Return True
    End Function


    '**************************************************************
    'Sub:       txtSleep_Leave
    'Purpose:   Validates the Sleep Interval.
    'in:        None.
    'out:       None..
    '************************************************************** 
    Private Sub txtSleep_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSleep.Leave
        txtSleep_Validate()
    End Sub

    '**************************************************************
    'Sub:       ValAll
    'Purpose:   Validate all user controls.
    'in:        None.
    'out:       Function returns True of all values are valid. 
    '************************************************************** 
    Public Function ValAll() As Boolean
        ' Ask is checked before Sleep. The first failure focuses its box and stops, so only one
        ' message appears.
        If Not txtAsk_Validate() Then Return False
        If Not txtSleep_Validate() Then Return False
        Return True
    End Function

    '**************************************************************
    'Sub:       btnDone_Click
    'Purpose:   Closes the Assign Dialog.
    'in:        None.
    'out:       None.
    '************************************************************** 
    Private Sub btnDone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDone.Click
        ' Pressing Enter also ends up here, because btnDone is the form's AcceptButton.
        If ValAll() Then Close()
    End Sub

    'Opens the Download, then rebinds the Tests it may have added.
    Private Sub cmdImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Dim frmImport As New fclsImport
        frmImport.ShowDialog()
        Call BindTestCombo()
    End Sub

    'Opens the Test Screen, then rebinds the Tests it may have added.
    Private Sub btnTestScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTestScreen.Click
        Dim frmBuilder As New fclsBuilder
        frmBuilder.ShowDialog()
        Call BindTestCombo()
    End Sub

    '**************************************************************
    'Sub:       Assign
    'Purpose:   Assigns the new Test and Refreshes the display.
    'in:        None.
    'out:       None..
    '************************************************************** 
    Private Sub Assign()
        ' Assign first, then reload. UpdateControls refills every field from the new assignment
        ' and rebinds the module list.
        CurrentUser.Assign(CurrentTest, CurrentTeacher)
        Call BindModuleList()
        Call UpdateControls()
    End Sub

End Class
End Namespace
