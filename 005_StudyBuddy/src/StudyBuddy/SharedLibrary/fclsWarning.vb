Namespace StudyBuddy.SharedLibrary
''' <summary>
''' Shown five minutes before the main window comes back from its sleep in the tray.
''' </summary>
Public Class fclsWarning
    Inherits StudyBuddyForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub fclsWarning_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = AppName & " - Warning"
        lblMessage.Text = AppName & " will open again in five minutes."
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub
End Class
End Namespace
