Option Strict On
Imports StudyBuddy.SharedLibrary
Imports StudyBuddy.Common
Imports SystemWindows = System.Windows
Imports System.Web


Namespace StudyBuddy.SharedLibrary

    Public Class fclsBrowser
        Inherits StudyBuddyForm

        Public Sub New(ByVal webPage As String)
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call
            m_webPage = webPage
        End Sub


        Public Sub New(ByVal webPage As String, ByVal title As String)
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call
            m_webPage = webPage
            m_Title = title
        End Sub

        Private m_webPage As String

        ''' <summary>
        ''' Default used by the one-argument constructor; Load copies it over the designer's
        ''' placeholder text.
        ''' </summary>
        Private m_Title As String = AppName & " - Web Hint"

        Private Sub fclsBrowser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Me.Text = m_Title
            webBrowser.Navigate(m_webPage)
        End Sub


        ''' <summary>
        ''' With ControlBox off, this button is the only close control; as AcceptButton it also
        ''' fires on Enter.
        ''' </summary>
        Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
            Me.Close()
        End Sub

    End Class
End Namespace
