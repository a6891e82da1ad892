Imports StudyBuddy.BusinessLogic
Imports StudyBuddy.Common
Imports StudyBuddy.ControlLibrary

Namespace StudyBuddy.SharedLibrary
Partial Public Class fclsLogin

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Used when only teachers may log in; the flag is stored after InitializeComponent and read by
    ''' the Load handler to choose which users fill the list.
    ''' </summary>
    Public Sub New(ByVal teachersOnly As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        m_bTeachersOnly = teachersOnly
    End Sub 'New

    ''' <summary>
    ''' False by default, so the parameterless constructor lists every user from User.All.
    ''' </summary>
    Private m_bTeachersOnly As Boolean = False
    Private Sub fclsLoginAssistant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = "Welcome to " & AppName & " - Please Log In"
            Label2.Text = "Enter your password and click Ok to begin using " & AppName & ".  Click Hint to see a password hint.  Click Cancel to exit " & AppName & "."
            ' The users are copied into an ArrayList so they can be sorted before binding; Sort
            ' relies on User's own comparison, and if the items can't be compared the exception
            ' goes to HandleError.
            Dim alUsers As New ArrayList
            If m_bTeachersOnly Then
                alUsers.AddRange(User.Teachers)
            Else
                alUsers.AddRange(User.All)
            End If
            alUsers.Sort()
            cboUsers.BeginUpdate()
            ' DisplayMember and ValueMember are set before DataSource so the combo box shows each
            ' UserName from the first binding, and BeginUpdate/EndUpdate stop redraws in between.
            cboUsers.DisplayMember = "UserName"
            cboUsers.ValueMember = "Id"
            cboUsers.DataSource = alUsers
            cboUsers.EndUpdate()
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub
    Private Sub SetGlobals()
        Try
            ' Reached only after User.Login has accepted the password in btnOK_Click.
            Dim currentUser As User = User.CurrentUser
            If currentUser.IsTestAssigned Then
                Dim assignedTest As AssignTest = currentUser.AssignedTest

            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Dim selectedUser As User
            selectedUser = CType(cboUsers.SelectedItem, User)
            ' An empty password is rejected here, so User.Login is never called with empty text.
            If txtPassword.Text = "" Then
                MessageBox.Show("Enter Password", "Password Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPassword.Focus()
                Exit Sub
            End If
            If Not User.Login(selectedUser, txtPassword.Text) Then
                ' The OK or Cancel result of this message is not checked; either way the password
                ' box is focused with its text selected for retyping.
                MessageBox.Show("Password is invalid. Enter correct password", "Password Error", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                txtPassword.Focus()
                txtPassword.SelectAll()
                Exit Sub
            End If
            ' The form closes only after a successful login here, or through Cancel.
            SetGlobals()
            Me.Close()
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPasswordHint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasswordHint.Click
        Dim selectedUser As User = CType(cboUsers.SelectedItem, User)
        ' Nothing is selected when the user list is empty.
        If selectedUser Is Nothing Then Return
        If selectedUser.HintQuestion.Length > 0 Then
            Dim frmPassHint As New fclsPwdHint(selectedUser.HintQuestion, selectedUser.HintAnswer)
            Dim answer As DialogResult = frmPassHint.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
            frmPassHint.Dispose()
            ' An OK result shows the stored password, copies it into the password box and moves
            ' focus to OK, so one press logs in.
            If answer = DialogResult.OK Then
                MessageBox.Show(Me, "Correct, your password is: '" + selectedUser.Password + "'", "Correct Answer", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtPassword.Text = selectedUser.Password
                btnOK.Focus()
            Else
                txtPassword.Focus()
            End If

        Else
            MessageBox.Show(Me, "You have not created a Password Hint", "No Password Hint available", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return
    End Sub

    Private Sub tmrFront_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFront.Tick

    End Sub
End Class
End Namespace
