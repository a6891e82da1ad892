Namespace StudyBuddy.SharedLibrary
''' <summary>
''' Shows a question's picture file at its own size; the window scrolls when the picture is
''' larger than the screen.
''' </summary>
Public Class fclsViewPicture
    Inherits StudyBuddyForm

    Public Sub New(ByVal path As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        m_sPath = path
    End Sub

    Private m_sPath As String

    Private Sub fclsViewPicture_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = AppName & " - Picture"
            ' Load reads the file into memory, so the file stays free to be replaced.
            picPicture.Load(m_sPath)
            ' Mono leaves a picture box blank when a full-colour image fills it exactly; a border keeps it drawn.
            picPicture.BorderStyle = BorderStyle.FixedSingle
            Dim rcScreen As Rectangle = Screen.PrimaryScreen.WorkingArea
            Me.ClientSize = New Size(Math.Min(picPicture.Width, rcScreen.Width - 32), Math.Min(picPicture.Height, rcScreen.Height - 64))
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub
End Class
End Namespace
