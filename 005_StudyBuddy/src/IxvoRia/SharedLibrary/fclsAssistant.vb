Namespace IxvoRia.SharedLibrary
''' <summary>
''' The Teacher's Assistant main window. Each button opens one of the teacher's tools; closing
''' this window ends the program.
''' </summary>
Public Class fclsAssistant
    Inherits StudyBuddyForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub fclsAssistant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = AppName & " - Teacher's Assistant"
        btnAssign.Text = "Assign a " & TestName
        btnBuilder.Text = ModuleName & "s and " & TestName & "s"
    End Sub

    Private Sub btnUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsers.Click
        Dim frmUsers As New fclsUsersForm
        frmUsers.Show()
    End Sub

    Private Sub btnAssign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssign.Click
        Dim frmAssign As New fclsAssign
        frmAssign.Show()
    End Sub

    Private Sub btnBuilder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuilder.Click
        Dim frmBuilder As New fclsBuilder
        frmBuilder.Show()
    End Sub
End Class
End Namespace
