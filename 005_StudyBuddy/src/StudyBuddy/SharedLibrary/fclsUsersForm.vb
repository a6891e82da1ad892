' Provides a Windows form for browsing and editing user accounts. Users come from User.All. They
' are sorted into cboUsers, and choosing one makes UpdateControls copy that User's fields into the
' text boxes and the teacher check box. Each text box runs a _Validate routine from its Leave
' handler, and its Validated handler then writes changed, non-blank text back to currentUser. The
' IsUpdateOk flag carries two meanings: it is the result of the latest check, and it is the gate
' that lets UpdateControls reload fields, which is why binding, adding and deleting clear it
' first. The Return button closes the form only when ValAll passes every check.
Imports StudyBuddy.BusinessLogic
Imports UtilityLibrary

Namespace StudyBuddy.SharedLibrary
Public Class fclsUsersForm
    Inherits StudyBuddyForm

#Region " Code Added by Windows Form Designer "

    ''' <summary>
    ''' The User whose fields are on screen, taken from cboUsers.SelectedItem by UpdateControls.
    ''' Every Validated handler writes into it, so it must be set before the user can leave a text
    ''' box. It is Nothing while no user is selected.
    ''' </summary>
    Private currentUser As User

#End Region

    ''' <summary>
    ''' Set to True only by the Return button, just before Close, once every check has passed.
    ''' </summary>
    Dim isNextForm As Boolean = False
    ''' <summary>
    ''' When True, UpdateControls ends by putting focus on the first name. txtUsername_Validated
    ''' clears it while it re-sorts and reselects, so the rebinding does not pull focus.
    ''' </summary>
    Dim IsSetFocus As Boolean = True
    ''' <summary>
    ''' Untyped, so it holds an Object boxed Boolean, and ValAll reads it through CBool. Every
    ''' _Validate routine resets it, so a failed check also stops UpdateControls from loading
    ''' another user until some later check passes or code sets it back.
    ''' </summary>
    Private _isUpdateOk
    Private Property IsUpdateOk()
        Get
            Return _isUpdateOk
        End Get
        Set(ByVal Value)
            _isUpdateOk = Value
        End Set
    End Property

    Private Sub fclsUsersScreen_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            If Not isNextForm Then
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Runs once when the form opens. It binds the users, selects the last one and loads its
    ''' fields.
    ''' </summary>
    Private Sub fclsUsersScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = AppName & " - User Information"
            Label4.Text = "Enter a username to be used for logging on to " & AppName & "."
            ' Keeps UpdateControls inert while the data source is replaced, since binding raises
            ' SelectedIndexChanged.
            IsUpdateOk = False
            BindUserCombo()
            IsUpdateOk = True
            ' With the gate open again, this selection raises SelectedIndexChanged, and
            ' UpdateControls loads the last user in sorted order into currentUser. With no users,
            ' Count - 1 is -1, which leaves nothing selected and clears the fields.
            cboUsers.SelectedIndex = cboUsers.Items.Count - 1
            cboUsers.SelectedItem = currentUser
            UpdateControls()
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the combo's list from User.All, sorted with the default comparer, so the order is
    ''' whatever User's own comparison gives. Add, delete and rename all call this so the list
    ''' reflects the latest state.
    ''' </summary>
    Private Sub BindUserCombo()
        Try
            cboUsers.BeginUpdate()
            Dim sortUsers As ArrayList = New ArrayList
            sortUsers.AddRange(User.All)
            sortUsers.Sort()
            With cboUsers
                ' Clearing the source first forces the combo to rebind even when the new list
                ' holds the same items.
                .DataSource = Nothing
                .DataSource = sortUsers
                .DisplayMember = "UserName"
                .ValueMember = "Id"
            End With
            ' Tries to keep the user being edited selected after the list is replaced.
            cboUsers.SelectedItem = currentUser
            cboUsers.EndUpdate()
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub
#Region "First Name Events"
    ''' <summary>
    ''' Tests run in a fixed order, and only the first failure is reported. "123" fails as numeric.
    ''' "Ann3" passes IsNumeric but fails CheckNum. Length is measured on trimmed text. IsUpdateOk
    ''' ends True only when every test passes.
    ''' </summary>
    Private Sub txtFirstName_Validate()
        IsUpdateOk = False

        If Trim(txtFirstName.Text).Length = 0 Then
            MessageBox.Show("First Name may not be blank.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtFirstName.Focus()
        ElseIf IsNumeric(txtFirstName.Text) Then
            MessageBox.Show("First Name may not be Numeric.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtFirstName.Focus()
        ElseIf CheckNum(txtFirstName.Text) Then
            MessageBox.Show("First Name should not have any numeric characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtFirstName.Focus()
        ElseIf Trim(txtFirstName.Text).Length > 50 Then
            MessageBox.Show("First Name may be more than 50 characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtFirstName.Focus()
        Else
            IsUpdateOk = True
        End If
    End Sub
    ''' <summary>
    ''' Leave runs before Validated, so the flag this sets decides whether the first name is written
    ''' back.
    ''' </summary>
    Private Sub txtFirstName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstName.Leave

        txtFirstName_Validate()

    End Sub

    ''' <summary>
    ''' Validated fires after Leave whether or not the check passed, since no check cancels
    ''' Validating. Blank, unchanged or rejected text is never written to currentUser.
    ''' </summary>
    Private Sub txtFirstName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstName.Validated
        If IsUpdateOk AndAlso Trim(txtFirstName.Text).Length > 0 AndAlso txtFirstName.Text <> currentUser.FirstName Then
            currentUser.FirstName = txtFirstName.Text
        End If
    End Sub
#End Region
#Region "Last Name Events"

    ''' <summary>
    ''' Applies the same ordered tests as the first name, with the same 50-character limit on
    ''' trimmed text, and returns focus to the box on any failure.
    ''' </summary>
    Private Sub txtLastName_Validate()
        IsUpdateOk = False
        If Trim(txtLastName.Text).Length = 0 Then
            MessageBox.Show("Last Name may not be blank.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLastName.Focus()
        ElseIf IsNumeric(txtLastName.Text) Then
            MessageBox.Show("Last Name may be Numeric.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLastName.Focus()
        ElseIf CheckNum(txtLastName.Text) Then
            MessageBox.Show("Last Name should not have any numeric characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLastName.Focus()
        ElseIf Trim(txtLastName.Text).Length > 50 Then
            MessageBox.Show("Last Name may be more than 50 characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLastName.Focus()
        Else
            IsUpdateOk = True
        End If
    End Sub
    Private Sub txtLastName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.Leave
        txtLastName_Validate()
    End Sub
    ''' <summary>
    ''' Writes the last name only when its check passed, the text is non-blank and it differs from
    ''' the stored value.
    ''' </summary>
    Private Sub txtLastName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.Validated
        If IsUpdateOk AndAlso Trim(txtLastName.Text).Length > 0 AndAlso txtLastName.Text <> currentUser.LastName Then
            currentUser.LastName = txtLastName.Text
        End If
    End Sub
#End Region
#Region "Zip Events"

    ''' <summary>
    ''' Unlike the name fields, this does not consult IsUpdateOk. Any non-blank text that differs
    ''' from the stored zip is written.
    ''' </summary>
    Private Sub txtZip_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZip.Validated
        If Trim(txtZip.Text).Length > 0 AndAlso txtZip.Text <> currentUser.Zip Then
            currentUser.Zip = txtZip.Text
        End If
    End Sub
    ''' <summary>
    ''' The zip must be non-blank, numeric, free of SpecialChar characters and exactly 5 characters
    ''' once trimmed. For example, "02139" passes every step. No branch moves focus back here.
    ''' </summary>
    Private Sub txtZip_Validate()
        IsUpdateOk = False
        If Trim(txtZip.Text).Length = 0 Then
            MessageBox.Show("Zip Code may not be blank.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        ElseIf Not IsNumeric(txtZip.Text) Then
            MessageBox.Show("Zip Code must be Numeric.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        ElseIf SpecialChar(txtZip.Text) Then
            MessageBox.Show("Zip Code should not have any special characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        ElseIf Trim(txtZip.Text).Length > 5 Or Trim(txtZip.Text).Length < 5 Then
            MessageBox.Show("Zip Code must be 5 characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Else
            IsUpdateOk = True
        End If
    End Sub
    Private Sub txtZip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZip.Leave
        txtZip_Validate()
    End Sub
#End Region
#Region "Username Events"

    ''' <summary>
    ''' After the format tests, a separate duplicate test runs no matter what they decided, and it
    ''' can turn a pass into a failure.
    ''' </summary>
    Private Sub txtUsername_Validate()
        IsUpdateOk = False
        If Trim(txtUsername.Text).Length = 0 Then
            MessageBox.Show("Username may not be blank.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtUsername.Focus()
        ElseIf Trim(txtUsername.Text).Length > 50 Then
            MessageBox.Show("Username may be more than 50 characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtUsername.Focus()
        ElseIf SpecialChar(txtUsername.Text) Then
            MessageBox.Show("Username should not have any special characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtUsername.Focus()
        ElseIf HTMLtag(txtUsername.Text) Then
            MessageBox.Show("User Name should not have any HTML tags.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtUsername.Focus()
        Else
            IsUpdateOk = True
        End If

        ' FindStringExact ignores case, while the <> comparison does not. Suppose the selected
        ' user is "amy" and "bob" exists: typing "Bob" is rejected. Typing "amy" again is accepted
        ' because it equals cboUsers.Text.
        If cboUsers.FindStringExact(txtUsername.Text) <> -1 And cboUsers.Text <> txtUsername.Text Then
            MessageBox.Show("User Name Already Exists. Choose Another User Name...", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtUsername.Focus()
            txtUsername.SelectAll()
            IsUpdateOk = False
        End If
    End Sub
    Private Sub txtUsername_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsername.Leave
        txtUsername_Validate()
    End Sub
    ''' <summary>
    ''' A rename changes the sort position, so the combo is rebound and the renamed user is found
    ''' again by name.
    ''' </summary>
    Private Sub txtUsername_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsername.Validated

        'Need to check it has changed before doing anything...
        If IsUpdateOk AndAlso Trim(txtUsername.Text).Length > 0 AndAlso txtUsername.Text <> currentUser.UserName Then

            currentUser.UserName = txtUsername.Text

            'Need to remember the current selected item, as it will go away if
            'we change the sort order.
            Dim index As Integer = cboUsers.SelectedIndex

            IsSetFocus = False

            Dim selName As String = Trim(txtUsername.Text)

            cboUsers.SelectedIndex = index

            ' IsUpdateOk is True here, so selection changes during rebinding call UpdateControls.
            ' Focus is held back by IsSetFocus.
            BindUserCombo()

            ' FindString matches by prefix and ignores case, so it picks the first sorted item
            ' whose name begins with selName.
            Dim SelItemIndex As Long = cboUsers.FindString(selName)

            cboUsers.SelectedIndex = SelItemIndex
            IsSetFocus = True

        End If

    End Sub
#End Region
#Region "Password Events"

    ''' <summary>
    ''' A password must be non-blank, at most 25 characters once trimmed, and free of &lt; and &gt;.
    ''' </summary>
    Private Sub txtPassword_Validate()
        IsUpdateOk = False
        If Trim(txtPassword.Text).Length = 0 Then
            MessageBox.Show("Password may not be blank.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtPassword.Focus()
        ElseIf Trim(txtPassword.Text).Length > 25 Then
            MessageBox.Show("Password may be more than 25 characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtPassword.Focus()
        ElseIf HTMLtag(txtPassword.Text) Then
            MessageBox.Show("Password should not have any HTML tags.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtPassword.Focus()
        Else
            IsUpdateOk = True
        End If
    End Sub
    Private Sub txtPassword_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.Leave
        txtPassword_Validate()
    End Sub
    ''' <summary>
    ''' Writes any non-blank changed password without consulting IsUpdateOk.
    ''' </summary>
    Private Sub txtPassword_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.Validated
        If Trim(txtPassword.Text).Length > 0 AndAlso txtPassword.Text <> currentUser.Password Then
            currentUser.Password = txtPassword.Text
        End If
    End Sub
#End Region
#Region "Hint Question Events"

    ''' <summary>
    ''' The only rule for the hint question is that it is non-blank after trimming.
    ''' </summary>
    Private Sub txtHintQuestion_Validate()
        IsUpdateOk = False
        If Trim(txtHintQuestion.Text).Length = 0 Then
            MessageBox.Show("The Hint Question may not be blank.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtHintQuestion.Focus()
        Else
            IsUpdateOk = True

        End If
    End Sub
    Private Sub txtHintQuestion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHintQuestion.Leave
        txtHintQuestion_Validate()
    End Sub

    ''' <summary>
    ''' Writes any non-blank changed hint question without consulting IsUpdateOk.
    ''' </summary>
    Private Sub txtHintQuestion_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHintQuestion.Validated
        If Trim(txtHintQuestion.Text).Length > 0 AndAlso txtHintQuestion.Text <> currentUser.HintQuestion Then
            currentUser.HintQuestion = txtHintQuestion.Text
        End If
    End Sub
#End Region
#Region "Hint Answer Events"

    ''' <summary>
    ''' The only rule for the hint answer is that it is non-blank after trimming.
    ''' </summary>
    Private Sub txtHintAnswer_Validate()
        IsUpdateOk = False
        If Trim(txtHintAnswer.Text).Length = 0 Then
            MessageBox.Show("The Hint Answer may not be blank.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtHintAnswer.Focus()
        Else
            IsUpdateOk = True
        End If
    End Sub
    Private Sub txtHintAnswer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHintAnswer.Leave
        txtHintAnswer_Validate()
    End Sub
    Private Sub txtHintAnswer_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHintAnswer.Validated
        If Trim(txtHintAnswer.Text).Length > 0 AndAlso txtHintAnswer.Text <> currentUser.HintAnswer Then
            currentUser.HintAnswer = txtHintAnswer.Text
        End If
    End Sub
#End Region
#Region "Teacher Check Events"

    ''' <summary>
    ''' This also fires when UpdateControls sets Checked for a newly loaded user. In that case it
    ''' simply reassigns the code that user already has.
    ''' </summary>
    Private Sub chkTeacher_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTeacher.CheckedChanged
        'Validate currentUser
        If currentUser Is Nothing Then
            ' The check box can change before any user is loaded.
            Exit Sub
        End If
        'Validate that admin can not remove security code
        If chkTeacher.Checked = True Then
            currentUser.SecurityCode = User.Security.Teacher
        Else
            ' When User.TeacherCount returns 0, the security code is left as it is and only the
            ' message is shown.
            If User.TeacherCount = 0 Then
                MessageBox.Show("This is the last teacher.  " & _
                "Please assign another  user as a teacher before unassigning this one.", _
                "Teacher's Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Else
                currentUser.SecurityCode = User.Security.Student
            End If
        End If
    End Sub
#End Region
    Private Sub mnuStudentAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub mnuStudentDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Picks the first free name in the sequence NewStudent, NewStudent1, NewStudent2, and so on.
    ''' It then creates the user, rebinds, and selects the new entry.
    ''' </summary>
    Private Sub AddUser()
        IsUpdateOk = False

        Dim n As Integer = 1
        Dim userName As String = "NewStudent"
        Dim LoopValue As Boolean
        ' Suppose NewStudent and NewStudent1 exist. Pass one finds NewStudent and tries
        ' NewStudent1 (n becomes 2). Pass two finds that name and tries NewStudent2 (n becomes 3).
        ' Pass three finds nothing, so the loop ends. The test ignores case because
        ' FindStringExact does.
        Do
            If cboUsers.FindStringExact(userName) <> -1 Then
                userName = "NewStudent" & n
                n = n + 1
                LoopValue = False
            Else
                LoopValue = True
            End If

        Loop Until LoopValue = True

        Dim usr As User = User.NewUser(userName)

        ' IsUpdateOk stays False through the rebinding, so the intermediate selections do not load
        ' fields.
        cboUsers.BeginUpdate()
        BindUserCombo()
        cboUsers.SelectedIndex = cboUsers.Items.Count - 1
        cboUsers.EndUpdate()

        ' Once the gate reopens, UpdateControls loads the new user found by exact name.
        Dim SelItemIndex As Long = cboUsers.FindStringExact(userName)
        cboUsers.SelectedIndex = SelItemIndex

        IsUpdateOk = True
        UpdateControls()
    End Sub

    ''' <summary>
    ''' Moves the selection to the first item before deleting, so the combo never points at the
    ''' removed user. It then rebinds and loads whichever user comes first.
    ''' </summary>
    Private Sub DeleteUser(ByVal usr As User)
        IsUpdateOk = False
        cboUsers.BeginUpdate()
        cboUsers.SelectedIndex = 0
        usr.Delete()
        BindUserCombo()
        ' Mono leaves no selection when the deleted user is not found again; take the first user.
        cboUsers.SelectedIndex = 0
        cboUsers.EndUpdate()
        IsUpdateOk = True
        UpdateControls()
    End Sub

    ''' <summary>
    ''' ValAll runs every field check, so the form closes only when all of them pass.
    ''' </summary>
    Private Sub btnReturn_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click

        If ValAll() = True Then
            isNextForm = True
            Me.Close()

        End If

    End Sub
#Region "Email Events"

    ''' <summary>
    ''' Writes any non-blank changed address without consulting IsUpdateOk.
    ''' </summary>
    Private Sub txtEmail_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.Validated
        If Trim(txtEmail.Text).Length > 0 AndAlso txtEmail.Text <> currentUser.EMail Then
            currentUser.EMail = txtEmail.Text
        End If
    End Sub

    ''' <summary>
    ''' An address must be non-blank, at most 75 characters once trimmed, and accepted by
    ''' Emailvalidate.
    ''' </summary>
    Private Sub txtEmail_Validate()
        IsUpdateOk = False
        If Trim(txtEmail.Text).Length = 0 Then
            MessageBox.Show("Email Address may not be blank.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtEmail.Focus()
        ElseIf Trim(txtEmail.Text).Length > 75 Then
            MessageBox.Show("Email Address may be more than 75 characters.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtEmail.Focus()
        ElseIf Not Emailvalidate(txtEmail.Text) Then
            MessageBox.Show("Email Address invalid.", "Teachers Assistant", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtEmail.Focus()
        Else
            IsUpdateOk = True

        End If
    End Sub
    Private Sub txtEmail_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.Leave
        txtEmail_Validate()
    End Sub
#End Region
    ''' <summary>
    ''' Selecting a user loads its fields, but only while IsUpdateOk is True.
    ''' </summary>
    Private Sub cboUsers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUsers.SelectedIndexChanged
        UpdateControls()
    End Sub

    ''' <summary>
    ''' Refreshes every field from the selected user, or clears them all when there is no selection.
    ''' Setting Text here does not raise Leave, so the checks do not run for loaded values.
    ''' </summary>
    Private Sub UpdateControls()
        Try
            If IsUpdateOk Then
                currentUser = cboUsers.SelectedItem

                If currentUser Is Nothing Then
                    txtFirstName.Text = ""
                    txtLastName.Text = ""
                    txtUsername.Text = ""
                    txtPassword.Text = ""
                    txtEmail.Text = ""
                    txtZip.Text = ""
                    txtHintQuestion.Text = ""
                    txtHintAnswer.Text = ""
                    chkTeacher.Checked = False
                    btnDelUser.Enabled = False
                    chkTeacher.Enabled = True
                Else
                    txtFirstName.Text = currentUser.FirstName
                    txtLastName.Text = currentUser.LastName
                    txtUsername.Text = currentUser.UserName
                    txtPassword.Text = currentUser.Password
                    txtEmail.Text = currentUser.EMail
                    txtZip.Text = currentUser.Zip
                    txtHintQuestion.Text = currentUser.HintQuestion
                    txtHintAnswer.Text = currentUser.HintAnswer
                    If currentUser.SecurityCode = User.Security.Teacher Then
                        chkTeacher.Checked = True
                    Else
                        chkTeacher.Checked = False
                    End If
                    ' The user with Id 1 can be neither deleted nor unmarked as teacher. This
                    ' matches the guard in btnDelUser_Click.
                    If currentUser.Id = 1 Then
                        btnDelUser.Enabled = False
                        chkTeacher.Enabled = False
                    Else
                        btnDelUser.Enabled = True
                        chkTeacher.Enabled = True
                    End If
                End If
            End If
            If IsSetFocus Then
                txtFirstName.Focus()
                txtFirstName.SelectAll()
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True as soon as any listed character appears. InStr gives a 1-based position and 0
    ''' when absent. The period and space are not listed, so "jo.smith" returns False while
    ''' "jo_smith" returns True. If an exception is handled, the function falls through and returns
    ''' the Boolean default False.
    ''' </summary>
    Public Shared Function SpecialChar(ByVal MyString As String) As Boolean
        Try
            'Returns a false value if your string does not contain a
            'special char
            Dim index As Integer = 0
            index = InStr(MyString, "*")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "#")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "~")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "!")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "@")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "$")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "%")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "^")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "&")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "(")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, ")")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "+")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "-")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "_")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "=")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "|")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "\")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "`")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, ":")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, ";")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "<")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, ">")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "?")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "/")
            If index > 0 Then
                Return True
            End If

            Return False
        Catch ex As Exception
            ErrorHandler.HandleError(ex, Nothing, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the text contains either angle bracket, with no check that they form a
    ''' tag.
    ''' </summary>
    Public Shared Function HTMLtag(ByVal MyString As String) As Boolean
        Try
            Dim index As Integer = 0
            index = InStr(MyString, "<")
            If index > 0 Then
                Return True
            End If


            index = InStr(MyString, ">")
            If index > 0 Then
                Return True
            End If

            Return False
        Catch ex As Exception
            ErrorHandler.HandleError(ex, Nothing, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Returns True when any digit 0 to 9 appears anywhere in the text. For example, "Ann3" returns
    ''' True.
    ''' </summary>
    Public Shared Function CheckNum(ByVal MyString As String) As Boolean
        Try
            Dim index As Integer = 0
            index = InStr(MyString, "0")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "1")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "2")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "3")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "4")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "5")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "6")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "7")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "8")
            If index > 0 Then
                Return True
            End If

            index = InStr(MyString, "9")
            If index > 0 Then
                Return True
            End If

            Return False
        Catch ex As Exception
            ErrorHandler.HandleError(ex, Nothing, "Error")
        End Try
    End Function

    Public Shared Function Emailvalidate(ByVal MyString As String) As Boolean
        Try
            Dim index As Integer = 0
            index = InStr(Trim(MyString), "@")
            If index > 1 Then
                index = InStr(Trim(MyString), ".")
                If index > 0 Then
                    Return True
                End If
            End If

            Return False
        Catch ex As Exception
            ErrorHandler.HandleError(ex, Nothing, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Returns True when no combo item begins with MyString, ignoring case, and False when one
    ''' does.
    ''' </summary>
    Public Function Duplicate(ByVal MyString As String) As Boolean
        Try
            Dim index As Integer = 0
            index = cboUsers.FindString(MyString)
            If index < 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            ErrorHandler.HandleError(ex, Nothing, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Runs all eight checks one after another, even after a failure. Each failing field therefore
    ''' shows its own message box, and focus ends on the last failing field that sets it. Because
    ''' each check resets IsUpdateOk, its value afterwards reflects only the zip check.
    ''' </summary>
    Public Function ValAll() As Boolean
        Dim allOk As Boolean = True
        txtEmail_Validate()
        ' And accumulates the result, so a single failure keeps allOk False through the later
        ' checks.
        allOk = allOk And CBool(IsUpdateOk)
        txtFirstName_Validate()
        allOk = allOk And CBool(IsUpdateOk)
        txtHintAnswer_Validate()
        allOk = allOk And CBool(IsUpdateOk)
        txtHintQuestion_Validate()
        allOk = allOk And CBool(IsUpdateOk)
        txtLastName_Validate()
        allOk = allOk And CBool(IsUpdateOk)
        txtPassword_Validate()
        allOk = allOk And CBool(IsUpdateOk)
        txtUsername_Validate()
        allOk = allOk And CBool(IsUpdateOk)
        txtZip_Validate()
        allOk = allOk And CBool(IsUpdateOk)
        Return allOk
    End Function

    Private Sub btnAddUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddUser.Click
        Try
            AddUser()
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Refuses to delete the user with Id 1, and asks for confirmation before any other deletion.
    ''' </summary>
    Private Sub btnDelUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelUser.Click
        Dim usr As User
        Try
            usr = CType(cboUsers.SelectedItem, User)

            If usr.Id = 1 Then
                MessageBox.Show("You can't delete the default teacher", "Can't Delete", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            If MessageBox.Show("Are you sure you want to delete this student/teacher?", _
                "Verify Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = _
                        DialogResult.Yes Then
                DeleteUser(usr)
            End If

        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub
End Class
End Namespace
