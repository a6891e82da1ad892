Namespace StudyBuddy.SharedLibrary
''' <summary>
''' The product text and the splash picture. As a splash it has no border and closes itself
''' when tmrSplash ticks; otherwise it is the Help > About box, closed with Ok.
''' </summary>
Public Class fclsAbout
    Inherits StudyBuddyForm

    Public Sub New(ByVal isSplash As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        m_bIsSplash = isSplash
    End Sub

    Private m_bIsSplash As Boolean

    Private Sub fclsAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = "About " & AppName
            lblAppName.Text = AppName
            lblCompany.Text = CompanyName
            lblCopyright.Text = Copyright
            lblPatent.Text = Patent
            lblCredits.Text = BetaTesterCredits
            ' The splash picture lies beside the program; without it the box shows no picture.
            Dim sFile As String = IO.Path.Combine(Application.StartupPath, StudyBuddySplashFileName)
            If IO.File.Exists(sFile) Then picSplash.Load(sFile)
            If m_bIsSplash Then
                Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
                btnOk.Visible = False
                tmrSplash.Enabled = True
            End If
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try
    End Sub

    Private Sub tmrSplash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSplash.Tick
        tmrSplash.Enabled = False
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub
End Class
End Namespace
