Imports StudyBuddy.Common.Util

Namespace StudyBuddy.SharedLibrary
Public Class fclsPicture
    Inherits StudyBuddyForm

    Public Sub New(ByVal picIn As Image)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        picImage = picIn
    End Sub

    Private picImage As Image

    Private Sub fclsPicture_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = AppName & " - Picture"
        picPicture.Image = Me.picImage
    End Sub

    ''' <summary>
    ''' The form has no border, so releasing a mouse button anywhere on the 500x500 picture closes
    ''' it.
    ''' </summary>
    Private Sub picPicture_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPicture.MouseUp
        Me.Close()
    End Sub
End Class
End Namespace
