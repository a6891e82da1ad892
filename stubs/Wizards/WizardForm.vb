' Stands in for UtilityLibrary.Wizards.WizardForm of the third-party UtilityLibrary, which no
' registry serves, with only the members StudyBuddy calls. It shows one page at a time with Back,
' Next, Finish and Cancel, and raises each page's Load (first showing), Enter and Leave.
Namespace UtilityLibrary.Wizards

    Public Class WizardForm
        Inherits UserControl

        <Flags()> Public Enum TWizardsButtons
            wbNone = 0
            wbBack = 1
            wbNext = 2
            wbFinish = 4
            wbCancel = 16
            wbNextCancel = wbNext Or wbCancel
            ' 51, set by the import wizard after a search, is Back, Next and Cancel (32 is unused).
        End Enum

        ''' <summary>
        ''' Step is how many pages to move: 0 stays on the page, 2 skips one.
        ''' </summary>
        Public Class EventNextArgs
            Inherits EventArgs
            Public Property [Step] As Integer = 1
            Public ReadOnly Property CurrentPage As WizardPageBase

            Public Sub New(ByVal page As WizardPageBase)
                CurrentPage = page
            End Sub
        End Class

        Public Class EventWizardCancelArgs
            Inherits System.ComponentModel.CancelEventArgs
        End Class

        Public Event [Next](ByVal sender As Object, ByVal e As EventNextArgs)
        Public Event Back(ByVal sender As Object, ByVal e As EventNextArgs)
        Public Event Finish(ByVal sender As Object, ByVal e As EventNextArgs)
        Public Event Cancel(ByVal sender As Object, ByVal e As EventWizardCancelArgs)
        Public Event WizardClosed(ByVal sender As Object, ByVal e As EventArgs)

        Public ReadOnly Property Pages As New List(Of WizardPageBase)
        Public Property ShowCancelConfirm As Boolean = True

        Private mIndex As Integer
        Private mShown As WizardPageBase
        Private mStarted As Boolean
        Private mButtons As TWizardsButtons
        Private ReadOnly header As New Panel
        Private ReadOnly lblTitle As New Label
        Private ReadOnly lblDescription As New Label
        Private ReadOnly content As New Panel
        Private ReadOnly btnBack As New Button
        Private ReadOnly btnNext As New Button
        Private ReadOnly btnFinish As New Button
        Private ReadOnly btnCancel As New Button

        Public Sub New()
            Size = New Size(500, 360)
            content.Dock = DockStyle.Fill
            header.Dock = DockStyle.Top
            header.Size = New Size(500, 64)
            header.BackColor = Color.White
            lblTitle.SetBounds(16, 8, 460, 20)
            lblTitle.Font = New Font(Font, FontStyle.Bold)
            lblDescription.SetBounds(32, 30, 444, 32)
            lblTitle.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            lblDescription.Anchor = lblTitle.Anchor
            header.Controls.AddRange(New Control() {lblTitle, lblDescription})
            Dim buttons As New Panel
            buttons.Dock = DockStyle.Bottom
            buttons.Size = New Size(500, 47)
            Dim x As Integer = 500 - 4 * 80 - 8
            For Each b As Button In New Button() {btnBack, btnNext, btnFinish, btnCancel}
                b.SetBounds(x, 12, 75, 23)
                b.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                buttons.Controls.Add(b)
                x += 80
            Next
            btnBack.Text = "< &Back"
            btnNext.Text = "&Next >"
            btnFinish.Text = "&Finish"
            btnCancel.Text = "Cancel"
            AddHandler btnBack.Click, AddressOf BackClick
            AddHandler btnNext.Click, AddressOf NextClick
            AddHandler btnFinish.Click, AddressOf FinishClick
            AddHandler btnCancel.Click, AddressOf CancelClick
            Controls.AddRange(New Control() {content, header, buttons})
        End Sub

        Public Property PageIndex As Integer
            Get
                Return mIndex
            End Get
            Set(ByVal value As Integer)
                mIndex = value
                If mStarted Then ShowPage(value)
            End Set
        End Property

        ''' <summary>
        ''' Which buttons are enabled; reset for each page as it is shown. May be set from any thread.
        ''' </summary>
        Public Property WizardButtons As TWizardsButtons
            Get
                Return mButtons
            End Get
            Set(ByVal value As TWizardsButtons)
                If InvokeRequired Then
                    BeginInvoke(New Action(Of TWizardsButtons)(AddressOf SetButtons), value)
                Else
                    SetButtons(value)
                End If
            End Set
        End Property

        Private Sub SetButtons(ByVal value As TWizardsButtons)
            mButtons = value
            btnBack.Enabled = (value And TWizardsButtons.wbBack) <> 0
            btnNext.Enabled = (value And TWizardsButtons.wbNext) <> 0
            btnFinish.Enabled = (value And TWizardsButtons.wbFinish) <> 0
            btnCancel.Enabled = (value And TWizardsButtons.wbCancel) <> 0
        End Sub

        Public Sub MoveNextStep()
            ShowPage(mIndex + 1)
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            mStarted = True
            ShowPage(mIndex)
        End Sub

        ''' <summary>
        ''' A handler run from here may move the wizard on; then this call stops where it is.
        ''' </summary>
        Private Sub ShowPage(ByVal index As Integer)
            If Pages.Count = 0 Then Return
            index = Math.Max(0, Math.Min(index, Pages.Count - 1))
            mIndex = index
            Dim page As WizardPageBase = Pages(index)
            If page Is mShown Then Return
            Dim old As WizardPageBase = mShown
            mShown = Nothing
            If old IsNot Nothing Then
                content.Controls.Remove(old)
                old.RaiseLeave()
                If mIndex <> index Then Return
            End If
            mShown = page
            page.Dock = DockStyle.Fill
            content.Controls.Add(page)
            header.Visible = Not page.IsFullPage
            RefreshHeader(page)
            Dim finishing As Boolean = index = Pages.Count - 1 OrElse page.IsFinishPage
            SetButtons(TWizardsButtons.wbCancel Or If(index > 0, TWizardsButtons.wbBack, TWizardsButtons.wbNone) _
                Or If(finishing, TWizardsButtons.wbFinish, TWizardsButtons.wbNext))
            page.RaiseLoad()
            If mIndex <> index Then Return
            page.RaiseEnter()
        End Sub

        Friend Sub RefreshHeader(ByVal page As WizardPageBase)
            If page IsNot mShown Then Return
            lblTitle.Text = page.Title
            lblDescription.Text = page.Description
        End Sub

        Private Sub NextClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim args As New EventNextArgs(mShown)
            RaiseEvent [Next](mShown, args)
            If args.Step <> 0 Then ShowPage(mIndex + args.Step)
        End Sub

        Private Sub BackClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim args As New EventNextArgs(mShown)
            RaiseEvent Back(mShown, args)
            If args.Step <> 0 Then ShowPage(mIndex - args.Step)
        End Sub

        Private Sub FinishClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Finish(mShown, New EventNextArgs(mShown))
        End Sub

        Private Sub CancelClick(ByVal sender As Object, ByVal e As EventArgs)
            If ShowCancelConfirm AndAlso MessageBox.Show(FindForm(), "Are you sure you want to cancel?", "Cancel", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
            Dim args As New EventWizardCancelArgs
            RaiseEvent Cancel(mShown, args)
            If Not args.Cancel Then RaiseEvent WizardClosed(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace
