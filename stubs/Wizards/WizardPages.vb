' Stands in for the page classes of UtilityLibrary.Wizards (third-party UtilityLibrary, which no
' registry serves), with only the members StudyBuddy calls. A WizardForm shows the pages; Load,
' Enter and Leave are raised by it as a page is first shown, shown and left.
Namespace UtilityLibrary.Wizards

    Public Class WizardPageBase
        Inherits UserControl

        Public Shadows Event Load As EventHandler
        Public Shadows Event Enter As EventHandler
        Public Shadows Event Leave As EventHandler

        Private mTitle As String
        Private mDescription As String
        Private mLoaded As Boolean

        Public Property Index As Integer
        Public Property WizardPageParent As WizardForm

        Public Property Title As String
            Get
                Return mTitle
            End Get
            Set(ByVal value As String)
                mTitle = value
                TextsChanged()
            End Set
        End Property

        Public Property Description As String
            Get
                Return mDescription
            End Get
            Set(ByVal value As String)
                mDescription = value
                TextsChanged()
            End Set
        End Property

        ''' <summary>
        ''' A full page hides the wizard's header and shows its own texts.
        ''' </summary>
        Friend Overridable ReadOnly Property IsFullPage As Boolean
            Get
                Return False
            End Get
        End Property

        Friend Overridable ReadOnly Property IsFinishPage As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overridable Sub TextsChanged()
            If WizardPageParent IsNot Nothing Then WizardPageParent.RefreshHeader(Me)
        End Sub

        Friend Sub RaiseLoad()
            If mLoaded Then Return
            mLoaded = True
            RaiseEvent Load(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseEnter()
            RaiseEvent Enter(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseLeave()
            RaiseEvent Leave(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class WizardWelcomePage
        Inherits WizardPageBase

        Private ReadOnly lblTitle As New Label
        Private ReadOnly lblDescription As New Label
        Private ReadOnly lblDescription2 As New Label
        Protected ReadOnly chkDontShow As New CheckBox

        Public Sub New()
            Padding = New Padding(24)
            lblTitle.Font = New Font("Arial", 14, FontStyle.Bold)
            lblTitle.Height = 56
            lblDescription.Height = 96
            lblDescription2.Height = 96
            chkDontShow.Text = "Do not show this page again"
            chkDontShow.AutoSize = True
            chkDontShow.Dock = DockStyle.Bottom
            For Each l As Label In New Label() {lblDescription2, lblDescription, lblTitle}
                l.Dock = DockStyle.Top
                Controls.Add(l)
            Next
            Controls.Add(chkDontShow)
        End Sub

        Public Property Description2 As String
            Get
                Return lblDescription2.Text
            End Get
            Set(ByVal value As String)
                lblDescription2.Text = value
            End Set
        End Property

        Public Property DontShow As Boolean
            Get
                Return chkDontShow.Checked
            End Get
            Set(ByVal value As Boolean)
                chkDontShow.Checked = value
            End Set
        End Property

        Friend Overrides ReadOnly Property IsFullPage As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Sub TextsChanged()
            lblTitle.Text = Title
            lblDescription.Text = Description
            MyBase.TextsChanged()
        End Sub
    End Class

    Public Class WizardFinalPage
        Inherits WizardWelcomePage

        ''' <summary>
        ''' True: laid out like a welcome page. FinishPage: the wizard offers Finish here.
        ''' </summary>
        Public Property WelcomePage As Boolean = True
        Public Property FinishPage As Boolean

        Public Sub New()
            chkDontShow.Visible = False
        End Sub

        Friend Overrides ReadOnly Property IsFullPage As Boolean
            Get
                Return WelcomePage
            End Get
        End Property

        Friend Overrides ReadOnly Property IsFinishPage As Boolean
            Get
                Return FinishPage
            End Get
        End Property
    End Class
End Namespace
