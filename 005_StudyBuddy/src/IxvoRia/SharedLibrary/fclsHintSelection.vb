' Shows a small floating panel where a student takes hints for the current question, and each hint
' costs a share of the question's point value. Reset counts the hints available,
' CalculateHintPenalty turns that count into a per-hint share, and each hint handler calls
' ReducePointValue, which writes the lowered value back to the owning main form's PointValue. The
' exam, module and question are read through the owner on every access, so they follow whatever
' question the main form holds at that moment. A timer hides the panel when it elapses, and the
' handlers switch it off while they work and back on afterwards.
Namespace IxvoRia.SharedLibrary
Public Class fclsHintSelection
    Inherits StudyBuddyForm

    ''' <summary>
    ''' Nothing here changes it. Its only use is as a gate in CalculateHintPenalty, where the
    ''' default of 1 lets penalties apply.
    ''' </summary>
    Private m_dHintsMultiplier As Integer = 1
    Private m_iNbrOfHints As Integer = 0    'Number of hints available for current question
    Private m_dPenaltyValue As Double = 0   'Point penalty of taking a hint
    ''' <summary>
    ''' Counts only the text hints revealed. It drives which labels ShowTextHints fills. Audio,
    ''' video, web and picture hints never change it.
    ''' </summary>
    Private _hintsTaken As Integer = 0
    Private _webHintTaken As Boolean = False 'To keep track if Web Hint has already been taken. Will reset when question changes. Only newly taken web hints will count.

    Public Sub New(ByVal startX As Integer, ByVal startY As Integer, ByVal parent As fclsMain)
        MyBase.New(parent)
        InitializeComponent()
        Top = startY
        ' Runs after InitializeComponent so Width holds the designed size, which places the
        ' panel's right edge at startX.
        Left = startX - Width
    End Sub

    Public ReadOnly Property Main() As fclsMain
        Get
            ' Every exam-related property below goes through this cast, so the form must be owned
            ' by a fclsMain before any of them is read.
            Return CType(Owner, fclsMain)
        End Get
    End Property
    Public ReadOnly Property HintsTaken() As Integer
        Get
            Return _hintsTaken
        End Get
    End Property
    Public ReadOnly Property HasPictureHint() As Boolean
        Get
            Return CurrentQuestion.HasPictureHint(CurrentModule)
        End Get
    End Property
    Public ReadOnly Property HasTextHint() As Boolean
        Get
            Return CurrentQuestion.HasTextHint
        End Get
    End Property
    Public ReadOnly Property HasWebHint() As Boolean
        Get
            Return CurrentQuestion.HasWebHint
        End Get
    End Property
    Public ReadOnly Property HasAudioHint() As Boolean
        Get
            Return CurrentQuestion.HasAudioHint(CurrentModule)
        End Get
    End Property
    Public ReadOnly Property HasVideoHint() As Boolean
        Get
            Return CurrentQuestion.HasVideoHint(CurrentModule)
        End Get
    End Property

    Public ReadOnly Property PictureHintFile() As String
        Get
            Return CurrentQuestion.PictureHintFileName(CurrentModule)
        End Get
    End Property

    Private ReadOnly Property Exam() As BusinessLogic.ExamTest
        Get
            Return Main.CurrentExamTest
        End Get
    End Property

    Private ReadOnly Property CurrentModule() As BusinessLogic.ModuleVer
        Get
            Return Exam.CurrentModule
        End Get
    End Property

    Private ReadOnly Property CurrentQuestion() As BusinessLogic.Question
        Get
            Return Exam.CurrentQuestion
        End Get
    End Property

    Public Property Points() As Decimal
        Get
            Return Main.PointValue
        End Get
        Set(ByVal Value As Decimal)
            ' The value lives on the main form, and Reset does not restore it. Penalties already
            ' taken stay until the main form sets a new value.
            Main.PointValue = Value
        End Set
    End Property

    Private Sub lblTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTitle.Click
        Hide()
    End Sub

    Private Sub lblTextHint1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTextHint1.Click
        Hide()
    End Sub

    Private Sub lblTextHint2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTextHint2.Click
        Hide()
    End Sub

    Private Sub lblTextHint3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTextHint3.Click
        Hide()
    End Sub

    Public Sub Reset()
        ' Clears the per-question state, then recounts hints from scratch. For example, two text
        ' hints plus a web hint give a count of 3.
        _hintsTaken = 0
        _webHintTaken = False
        m_iNbrOfHints = 0
        lblTextHint1.Text = ""
        lblTextHint2.Text = ""
        lblTextHint3.Text = ""
        If CurrentQuestion.TextHint1.Length > 0 Then m_iNbrOfHints = m_iNbrOfHints + 1
        If CurrentQuestion.TextHint2.Length > 0 Then m_iNbrOfHints = m_iNbrOfHints + 1
        If CurrentQuestion.TextHint3.Length > 0 Then m_iNbrOfHints = m_iNbrOfHints + 1
        If HasAudioHint Then m_iNbrOfHints = m_iNbrOfHints + 1
        ' Hiding the picture also re-arms PictureHint, which charges only while the picture is not
        ' visible.
        picPictureHint.Visible = False
        If HasPictureHint Then m_iNbrOfHints = m_iNbrOfHints + 1
        If CurrentQuestion.HasWebHint Then m_iNbrOfHints = m_iNbrOfHints + 1
        If CurrentQuestion.HasVideoHint(CurrentModule) = True Then
        End If

        ' Must follow the counting above, because the per-hint share is derived from
        ' m_iNbrOfHints.
        CalculateHintPenalty()
        ShowTextHints()
    End Sub

    Private Sub fclsHintSelection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TimerClose.Enabled = True
        Text = AppName & " - Select Hint"
        lblTitle.Text = AppName & " - Hint Selection"
        Reset()
    End Sub

    Private Sub fclsHintSelection_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub


    Private Sub TextHint(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTextHint.Click
        TimerClose.Enabled = False
        Try
            ' Text hints are capped at three, and a click is taken only while a slot not yet shown
            ' holds a hint. Each accepted click reveals the next hint through ShowTextHints.
            Dim hints() As String = {CurrentQuestion.TextHint1, CurrentQuestion.TextHint2, CurrentQuestion.TextHint3}
            ' With hints "a", "", "" and one already taken, the two unshown slots join to an empty
            ' string. A further click is then ignored and costs nothing.
            If HintsTaken < 3 AndAlso String.Join("", hints, HintsTaken, 3 - HintsTaken).Length > 0 Then
                _hintsTaken = _hintsTaken + 1
                ReducePointValue()
                ShowTextHints()
            End If
        Catch ex As Exception
            ErrorHandler.HandleError(ex, Nothing, "Error")
        Finally
            TimerClose.Enabled = True
        End Try
    End Sub

    Private Sub AudioHint(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAudioHint.Click
        TimerClose.Enabled = False
        Try
            ' The penalty is taken before playback, so a file that fails to play has still cost
            ' its share.
            ReducePointValue()
            SoundClass.PlaySoundFile(CurrentModule.GetAudioFilePath(CurrentQuestion.AudioHint))
        Catch ex As Exception
            ErrorHandler.HandleError(ex, Nothing, "Error")
        Finally
            TimerClose.Enabled = True
        End Try
    End Sub

    Private Sub VideoHint(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblVideoHint.Click
        TimerClose.Enabled = False
        Try
            ReducePointValue()
            ' The control is made visible before the file and the play command are set.
            mmccontrol.Visible = True
            mmccontrol.FileName = CurrentQuestion.VideoHint
            mmccontrol.Command = "play"
        Catch ex As Exception
            ErrorHandler.HandleError(ex, Nothing, "Error")
        Finally
            TimerClose.Enabled = True
        End Try
    End Sub

    Private Sub WebHint(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWebHint.Click
        TimerClose.Enabled = False
        Try
            ' ShowDialog blocks until the browser closes, and the timer stays off meanwhile so the
            ' panel is not hidden during browsing. The charge comes only after the dialog returns.
            Dim NewBrowser As New fclsBrowser(CurrentQuestion.WebHint)
            NewBrowser.ShowDialog()

            'Just in case the student hits the WebHint button twice we will only reduce the score once
            If Not _webHintTaken Then
                ReducePointValue()
            End If
            _webHintTaken = True
        Catch ex As Exception
            ErrorHandler.HandleError(ex, Nothing, "Error")
        Finally
            TimerClose.Enabled = True
        End Try
    End Sub

    Private Sub PictureHint(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblShowPicture.Click
        TimerClose.Enabled = False
        Try
            ' The Visible check means a shown picture is charged once, until Reset hides it again.
            ' There is no Catch here, so errors go to the caller after the timer is re-enabled.
            If HasPictureHint And Not picPictureHint.Visible Then
                ReducePointValue()
                picPictureHint.Image = Bitmap.FromFile(PictureHintFile)
                picPictureHint.Visible = True
            End If
        Finally
            TimerClose.Enabled = True
        End Try
    End Sub

    Private Sub CalculateHintPenalty()
        ' Practice tests never lose points and hide both point labels. A multiplier of 0 or less,
        ' or no counted hint, does the same.
        If Not Exam.TestLevel = BusinessLogic.ExamLevel.OpenBook And m_dHintsMultiplier > 0 And m_iNbrOfHints > 0 Then
            ' The share is 1 divided by the hint count, rounded to two places: with 3 hints each
            ' one costs 0.33, with 7 hints each one costs 0.14.
            m_dPenaltyValue = Math.Round(1 / m_iNbrOfHints, 2)
            lblPenaltyWarning.Visible = True
            lblPointValue.Visible = True
        Else
            m_dPenaltyValue = 0
            lblPenaltyWarning.Visible = False
            lblPointValue.Visible = False
        End If

        ' Both labels get text even when hidden. A share of 0.33 displays as 33%.
        lblPenaltyWarning.Text = "WARNING: Point Reduction per Hint: " & (m_dPenaltyValue * 100).ToString & "%"
        lblPointValue.Text = "POINT VALUE: " & (Points * 100).ToString & "%"
    End Sub

    Private Sub ReducePointValue()
        ' Results below one cent drop to zero, so the value never goes negative. With 2 hints the
        ' share is 0.5: 1 becomes 0.5, then 0, and a third charge would give -0.5, which is set to
        ' 0.
        Points = Points - m_dPenaltyValue
        If Points < 0.01 Then Points = 0

        lblPointValue.Text = "POINT VALUE: " & (Points * 100).ToString & "%"
    End Sub

    Private Sub picPictureHint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPictureHint.Click
        Hide()
    End Sub

    Private Sub ShowTextHints()
        ' Any count of 3 or more shows all three slots. A slot whose hint text is empty simply
        ' stays blank.
        Select Case HintsTaken
            Case 0
                lblTextHint1.Text = ""
                lblTextHint2.Text = ""
                lblTextHint3.Text = ""
            Case 1
                lblTextHint1.Text = CurrentQuestion.TextHint1
                lblTextHint2.Text = ""
                lblTextHint3.Text = ""
            Case 2
                lblTextHint1.Text = CurrentQuestion.TextHint1
                lblTextHint2.Text = CurrentQuestion.TextHint2
                lblTextHint3.Text = ""
            Case Else
                lblTextHint1.Text = CurrentQuestion.TextHint1
                lblTextHint2.Text = CurrentQuestion.TextHint2
                lblTextHint3.Text = CurrentQuestion.TextHint3
        End Select
    End Sub

    ''' <summary>
    ''' The timer raises Elapsed without further user action, so the panel hides itself unless a
    ''' handler or a visibility change keeps the timer off.
    ''' </summary>
    Private Sub TimerClose_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles TimerClose.Elapsed
        Hide()
    End Sub

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        MyBase.OnClick(e)
        Hide()
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
        MyBase.OnVisibleChanged(e)
        ' Keeps the countdown running only while the panel is shown. Showing the panel again
        ' starts the timer.
        TimerClose.Enabled = Visible
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        ' Fills only the invalidated area with the current BackColor instead of calling the base
        ' painting.
        Dim backgroundBrush As New SolidBrush(BackColor)
        pevent.Graphics.FillRectangle(backgroundBrush, pevent.ClipRectangle)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        BackColor = Color.FromArgb(0, 87, 148)
    End Sub

    Private Sub fclsHintSelection_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then
            ' Recomputed every time the panel appears, so the labels follow the current question.
            ' All four text labels share HasTextHint, and the video label is hidden whatever
            ' HasVideoHint says.
            lblTextHint.Visible = HasTextHint
            lblTextHint1.Visible = HasTextHint
            lblTextHint2.Visible = HasTextHint
            lblTextHint3.Visible = HasTextHint
            lblShowPicture.Visible = HasPictureHint
            lblWebHint.Visible = HasWebHint
            lblAudioHint.Visible = HasAudioHint
            lblVideoHint.Visible = False
        End If
    End Sub
End Class
End Namespace
