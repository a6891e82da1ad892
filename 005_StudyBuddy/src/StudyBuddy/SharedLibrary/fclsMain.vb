' Runs the main study window: it resumes or starts the user's assigned test, shows one question at
' a time with an answer control built for its type, scores each submitted answer, and moves
' through modules and test levels. A submit runs a fixed chain: play a sound and record the
' result, show feedback, close out a finished module or test (report dialogs and optional emailed
' report cards), then advance, let the user retry at mid-term level, or hide to the tray to sleep.
' Sleep is driven by answer counters that count down on each answer, and by timers that wake the
' form and show the question again. Ads, promos and feedback sounds are read once at load from
' folders under the program folder and then cycled. Most handlers pass exceptions to HandleError
' instead of letting them escape.
Imports System.Web.HttpException
Imports System.Web.Mail
Imports System.Math
Imports System.Configuration
Imports System.IO.Path
Imports StudyBuddy.DataAccess
Imports StudyBuddy.BusinessLogic
Imports StudyBuddy.ControlLibrary
Imports StudyBuddy.SharedLibrary
Imports StudyBuddy.Common
Imports StudyBuddy.UpdateLibrary

Namespace StudyBuddy.SharedLibrary
Public Class fclsMain
    Inherits StudyBuddyForm

    ''' <summary>
    ''' Created on the first hint request and then reused; lblSubmit_Click calls Reset on it after
    ''' each answer so hints start fresh for the next question.
    ''' </summary>
    Private frmHint As fclsHintSelection
    ''' <summary>
    ''' Created on the first ShowAnswer call and reused for every later feedback message.
    ''' </summary>
    Private frmAnswer As fclsAnswer
    ''' <summary>
    ''' Cached result of the online check; it only means something once _isOnlineChecked is True.
    ''' </summary>
    Private _isOnline As Boolean
    Private _isOnlineChecked As Boolean = False
    ''' <summary>
    ''' Set just before the form closes itself, so lblSubmit_Click does not try to show another
    ''' question on a form that is closing.
    ''' </summary>
    Private Exiting As Boolean = False

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The flash ad control is resized after InitializeComponent, so this size replaces whatever
    ''' the designer gave it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        flashlarge.Size = New Size(374, 88)
    End Sub

#End Region

    ''' <summary>
    ''' The answer control for the question on screen; DisplayAnswer replaces it each time a
    ''' question is shown.
    ''' </summary>
    Private m_AnswerControl As ControlLibrary.AnswerControlOut

    ''' <summary>
    ''' True while the form is hidden in the tray; CheckForSleep sets it and lblSubmit_Click reads
    ''' it to decide whether to show the next question.
    ''' </summary>
    Private m_bSleeping As Boolean = False
    Public m_bExitStudyBuddy As Boolean = False
    ''' <summary>
    ''' Answers left before a normal sleep. It is reset to the assignment's NumberToAsk at start,
    ''' after a sleep and on waking.
    ''' </summary>
    Private m_iRemainingToDelay As Integer = 0
    Public m_iRemainingInModule As Integer = 0
    ''' <summary>
    ''' Points stored for a correct answer. DisplayQuestion resets it to 1 for each new question,
    ''' and DisplayFunFact drops it to 0 after a wrong answer when the assignment demands correct
    ''' answers.
    ''' </summary>
    Private m_dPointValue As Decimal = 1
    ''' <summary>
    ''' Cleared by InitializeTest when an exam is resumed, so the new-test dialog only appears for a
    ''' freshly started test.
    ''' </summary>
    Private m_bFirstQuestionOfNewTest As Boolean = True

    ''' <summary>
    ''' Buy-time mode: while True, sleep is governed by the bought delay and counter below instead
    ''' of the assignment's values.
    ''' </summary>
    Public m_bBuyTime As Boolean
    Public m_iNbrToAskBuy As Integer
    Public m_iTimeDelayBuy As Integer
    Public m_iRemainingToDelayBuy As Integer
    ''' <summary>
    ''' Largest Left and Top allowed by fclsMain_Move. On a 1024x768 screen, for example, they come
    ''' to 464 and 284.
    ''' </summary>
    Public m_iScreenWidth As Integer = SystemInformation.PrimaryMonitorSize.Width - 560
    Public m_iScreenHeight As Integer = SystemInformation.PrimaryMonitorSize.Height - 484

    ''' <summary>
    ''' Ad file names and lengths are stored from index 0 up to mMaxAds - 1; each ReDim Preserve
    ''' keeps one spare slot at the end.
    ''' </summary>
    Private mFileName() As String
    Private mLength() As Decimal
    Private mCurrentAd As Integer = 0
    Private mMaxAds As Integer = 0

    Private mPromoName() As String
    Private mPromoLength() As Decimal
    Private mCurrentPromo As Integer = 0
    Private mMaxPromos As Integer = 0

    ''' <summary>
    ''' Feedback sound names are stored from index 1 up to mMaxCorrect (or mMaxIncorrect), which is
    ''' why the current-sound indexes start at 1 and wrap back to 1.
    ''' </summary>
    Private mCorrectSound() As String
    Private mMaxCorrect As Integer
    Private mCurrentCorrect As Integer = 1

    Private mIncorrectSound() As String
    Private mMaxIncorrect As Integer
    Private mCurrentIncorrect As Integer = 1

#Region " Property Accessors "

    ''' <summary>
    ''' The accessors below walk the chain user, assignment, exam, and module or question. Each
    ''' returns Nothing as soon as a link is missing, so callers get Nothing instead of an exception
    ''' when no user or test exists.
    ''' </summary>
    Private ReadOnly Property CurrentUser() As User
        Get
            Return User.CurrentUser
        End Get
    End Property

    Private ReadOnly Property TestAssignment() As AssignTest
        Get
            If CurrentUser Is Nothing Then
                Return Nothing
            Else
                Return CurrentUser.AssignedTest
            End If
        End Get
    End Property

    Public ReadOnly Property CurrentExamTest() As ExamTest
        Get
            If TestAssignment Is Nothing Then
                Return Nothing
            Else
                Return TestAssignment.Exam
            End If
        End Get
    End Property

    Private ReadOnly Property CurrentTest() As TestVer
        Get
            If TestAssignment Is Nothing Then
                Return Nothing
            Else
                Return TestAssignment.AssignedTest
            End If
        End Get
    End Property

    Private ReadOnly Property Modules() As TestModuleList
        Get
            If CurrentTest Is Nothing Then
                Return Nothing
            Else
                Return CurrentTest.Modules
            End If
        End Get
    End Property

    ''' <summary>
    ''' The current module and question come from the running exam (CurrentExamTest), not from the
    ''' assigned test version.
    ''' </summary>
    Private ReadOnly Property CurrentModule() As ModuleVer
        Get
            If CurrentExamTest Is Nothing Then
                Return Nothing
            Else
                Return CurrentExamTest.CurrentModule
            End If
        End Get
    End Property

    Private ReadOnly Property CurrentQuestion() As Question
        Get
            If CurrentExamTest Is Nothing Then
                Return Nothing
            Else
                Return CurrentExamTest.CurrentQuestion
            End If
        End Get
    End Property

    Private ReadOnly Property ExamModuleList() As ExamModuleList
        Get
            If CurrentExamTest Is Nothing Then
                Return Nothing
            Else
                Return CurrentExamTest.Modules
            End If
        End Get
    End Property

    Private ReadOnly Property CurrentExamModule() As ExamModule
        Get
            If CurrentExamTest Is Nothing Then
                Return Nothing
            Else
                Return CurrentExamTest.CurrentExamModule
            End If
        End Get
    End Property

    Private ReadOnly Property ExamQuestions() As ExamQuestionList
        Get
            If CurrentExamTest Is Nothing Then
                Return Nothing
            Else
                Return CurrentExamTest.Questions
            End If
        End Get
    End Property

    Private ReadOnly Property CurrentExamQuestion() As ExamQuestion
        Get
            If ExamQuestions Is Nothing Then
                Return Nothing
            Else
                Return ExamQuestions.Current
            End If
        End Get
    End Property

    Public Property PointValue() As Decimal
        Get
            Return m_dPointValue
        End Get
        Set(ByVal Value As Decimal)
            m_dPointValue = Value
        End Set
    End Property

    ''' <summary>
    ''' False when there is no current user, otherwise whatever the user reports.
    ''' </summary>
    Public ReadOnly Property IsTestAssigned() As Boolean
        Get
            Dim bIsTestAssigned As Boolean = False
            If Not CurrentUser Is Nothing Then
                bIsTestAssigned = CurrentUser.IsTestAssigned
            End If
            Return bIsTestAssigned
        End Get
    End Property

#End Region


#Region " Main Form Events "

    Private Sub fclsMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Captions are built from the inherited AppName, ModuleName and TestName, so the same
            ' form can show different wording for modules and tests.
            mnuOpen.Text = "Open " & AppName
            NotifyIcon.Text = AppName
            Text = AppName
            lblModuleName.Text = ModuleName & " Name"
            Label1.Text = ModuleName & " Score:"
            Label2.Text = TestName & " Score:"
            Label3.Text = TestName & " Level:"
            Label5.Text = ModuleName
            Label4.Text = TestName
            lblTestName.Text = TestName & " Name"
            Label6.Text = TestName & " Goal:"

            ' Resources are loaded before any question is shown, because DisplayQuestion depends
            ' on the ad list and the answer handlers depend on the sound lists.
            CreateCustomForm()
            GetAds()
            GetSounds()
            LoadButtons()
            DoUpdates()
            Me.Refresh()

            ' With no assignment, the test with this fixed key is assigned under the default
            ' teacher; if it is not found, the first test in Test.All is used.
            If Not IsTestAssigned Then
                Dim objTest As Test
                objTest = Test.All.Find(New TestKey(New Guid("{F4D52546-4641-4F1C-8109-E0C9E3B0B4AD}")))
                If objTest Is Nothing Then
                    objTest = Test.All(0)
                End If
                If Not objTest Is Nothing Then
                    User.CurrentUser.Assign(objTest.TestVerKey, User.DefaultTeacher)
                End If
            End If
            ' Checked again because the assignment attempt above may not have produced one;
            ' without an assignment no question can be displayed.
            If Not IsTestAssigned Then
                Dim sMsg As String = "You do not currently have an assigned " & TestName & ".  Your teacher should create and assign a " & TestName & " through the Teacher's Assistant"
                MessageBox.Show(sMsg, "No Assignment", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                InitializeTest()
                DisplayQuestion()
            End If

        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Update failures are reported but do not stop the form from loading.
    ''' </summary>
    Private Sub DoUpdates()
        Try
            StudyBuddyUpdater.Update(Me)
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

    Private Sub CreateCustomForm()
        Try
            ' A background image is only loaded when the designer did not supply one. The
            ' backslashes in the relative part are replaced with the platform separator.
            If BackgroundImage Is Nothing Then BackgroundImage = Image.FromFile(Application.StartupPath & "\Images\background.gif".Replace("\", DirectorySeparatorChar))
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Each Readme.txt lists one "file,length" record per line. Lines starting with "/" are skipped
    ''' by ReadLine, and the list ends at end of file or at a literal DONE line.
    ''' </summary>
    Private Sub GetAds()
        Try
            Dim aryRecord() As String = Nothing
            Dim sLine As String
            Dim sr As IO.StreamReader = IO.File.OpenText(Application.StartupPath & "\Ads\Readme.txt")
            sLine = ReadLine(sr)
            While sLine <> "DONE"
                ' Field 0 is the file name and field 1 must convert to Decimal; a line that does
                ' not split into two fields throws, and the catch below stops the loading of both
                ' lists.
                aryRecord = sLine.Split(",")
                mMaxAds += 1
                ReDim Preserve mFileName(mMaxAds)
                ReDim Preserve mLength(mMaxAds)
                mFileName(mMaxAds - 1) = aryRecord(0)
                mLength(mMaxAds - 1) = CDec(aryRecord(1))
                sLine = ReadLine(sr)
            End While
            sr.Close()
            sr = IO.File.OpenText(Application.StartupPath & "\AdsPromo\Readme.txt")
            sLine = ReadLine(sr)
            While sLine <> "DONE"
                aryRecord = sLine.Split(",")
                mMaxPromos += 1
                ReDim Preserve mPromoName(mMaxPromos)
                ReDim Preserve mPromoLength(mMaxPromos)
                mPromoName(mMaxPromos - 1) = aryRecord(0)
                mPromoLength(mMaxPromos - 1) = CDec(aryRecord(1))
                sLine = ReadLine(sr)
            End While
            sr.Close()

            ' If a default ad exists it is shown at once, before the first question advances the
            ' ad rotation.
            If IO.File.Exists(Application.StartupPath & "\Ads\default.swf") Then
                Me.flashlarge.LoadMovie(0, Application.StartupPath & "\Ads\default.swf")
            End If

        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Every correct*.wav and incorrect*.wav in the Sounds folder becomes part of the feedback
    ''' rotation; the order is whatever GetFiles returns.
    ''' </summary>
    Private Sub GetSounds()
        Try
            Dim objStudyBuddyDirectory As IO.DirectoryInfo
            objStudyBuddyDirectory = New IO.DirectoryInfo(IO.Path.Combine(Application.StartupPath, "Sounds"))

            Dim aryFiles() As IO.FileInfo = objStudyBuddyDirectory.GetFiles("correct*.wav")
            Dim aryFiles2() As IO.FileInfo = objStudyBuddyDirectory.GetFiles("incorrect*.wav")
            Dim objFile As IO.FileInfo
            mMaxCorrect = 0
            For Each objFile In aryFiles
                mMaxCorrect += 1
                ReDim Preserve mCorrectSound(mMaxCorrect)
                mCorrectSound(mMaxCorrect) = objFile.Name
            Next

            mMaxIncorrect = 0
            For Each objFile In aryFiles2
                mMaxIncorrect += 1
                ReDim Preserve mIncorrectSound(mMaxIncorrect)
                mIncorrectSound(mMaxIncorrect) = objFile.Name
            Next
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

    Private Sub LoadButtons()
        Try

        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Resumes an exam already in progress, otherwise starts a new one from the assignment. Either
    ''' way the level, label and sleep counter are taken from the assignment again.
    ''' </summary>
    Private Sub InitializeTest()
        Try
            If Not CurrentUser.IsExamInProgress Then
                'Check to see if exam is in progress
                '    If so, just go from there, otherwise:
                'Initialize the test for current user based on assignment
                CurrentUser.InitializeTest()
            Else
                m_bFirstQuestionOfNewTest = False
            End If

            'Initialize settings
            CurrentExamTest.TestLevel = TestAssignment.Level
            ' Must run after TestLevel is set, because it writes the level label from
            ' CurrentExamTest.TestLevel.
            SetTestLevel()
            m_bBuyTime = False
            m_iRemainingToDelay = TestAssignment.NumberToAsk

            lblUserName.Text = CurrentUser.FirstName & " " & CurrentUser.LastName
            lblTestName.Text = TestAssignment.AssignedTest.TestName
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub


    ''' <summary>
    ''' Skips comment lines that start with "/" and returns the next real line, or "DONE" at end of
    ''' stream. Under VB string comparison an empty line also equals Nothing, so a blank line ends
    ''' the list just as end of file does.
    ''' </summary>
    Private Function ReadLine(ByRef sr As IO.StreamReader) As String
        Try
            Dim sLine As String = "/"
            While sLine.Substring(0, 1) = "/"
                sLine = sr.ReadLine
                If sLine = Nothing Then
                    Return "DONE"
                End If
            End While
            Return sLine
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Function

#Region " Handle WndProc "

    ''' <summary>
    ''' For WM_NCHITTEST, a client-area hit (1, HTCLIENT) is reported as the caption (2, HTCAPTION),
    ''' so the user can drag the borderless form from any point of its body.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Try
            Select Case m.Msg
                Case &H84 ' WM_NCHITTEST
                    MyBase.WndProc(m)
                    If m.Result.ToInt32 = 1 Then m.Result = CType(2, IntPtr)
                ' Double-clicks on the non-client area are swallowed so the caption-style area
                ' cannot maximize or restore the window.
                Case &HA3 ' WM_NCLBUTTONDBLCLK
                    Return
                Case Else
                    MyBase.WndProc(m)
            End Select
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

#End Region

#Region " Submit answer button handler "

    Private Sub lblSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSubmit.Click

        Dim bNoAnswer As Boolean = False

        Try
            ' Fill-in-the-blank questions are judged only by their trimmed text, so for that type
            ' this first result is overwritten.
            If m_AnswerControl.NoAnswer Then
                bNoAnswer = True
            End If

            If m_AnswerControl.QuestionType = Question.QuestionType.FillInTheBlank Then
                bNoAnswer = m_AnswerControl.Text.Trim.Length = 0
            End If

            If bNoAnswer = True Then
                Dim sMsg As String = "Please answer the question before submitting."
                MessageBox.Show(sMsg, "Answer Question", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            ' The question's flash media is stopped before the answer sound plays.
            flash.StopPlay()
            ' Sound and result are recorded before DisplayFunFact, so a correct answer stores the
            ' point value as it stood before this submit's feedback changes it.
            IncrementCounters()
            ' The condition is False only for a wrong answer at mid-term level; that answer does
            ' not count toward sleep, does not advance the question, and the answers are shown
            ' again for another try.
            If (CurrentExamTest.TestLevel = ExamLevel.MidTerm And Not m_AnswerControl.IsCorrect) = False Then
                m_iRemainingToDelay = Max(m_iRemainingToDelay - 1, 0)
                m_iRemainingToDelayBuy = Max(m_iRemainingToDelayBuy - 1, 0)
            End If

            DisplayFunFact()

            ' A finished module is reported before the test is checked, so the module report card
            ' comes before any test report card.
            If CurrentExamModule.Completed Then
                EndOfModule()
            End If

            If CurrentExamTest.Completed Then
                EndOfTest()
            Else
                If (CurrentExamTest.TestLevel = ExamLevel.MidTerm And Not m_AnswerControl.IsCorrect) = False Then
                    CurrentExamTest.Questions.MoveToNext()
                End If
            End If
            If Not frmHint Is Nothing Then
                frmHint.Reset()
            End If
            ' Not reached when EndOfTest chose to exit; CheckForSleep runs before DisplayQuestion
            ' so a due sleep hides the form instead of showing the next question.
            If Not Exiting AndAlso Not CurrentExamTest.Completed Then
                If (CurrentExamTest.TestLevel = ExamLevel.MidTerm And Not m_AnswerControl.IsCorrect) = False Then
                    CheckForSleep()
                    If Not m_bSleeping Then
                        DisplayQuestion()
                    End If
                Else
                    m_AnswerControl.DisplayAnswers()
                End If
            End If
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the feedback text. Correct answers get a message only when a fun fact exists. Wrong
    ''' answers either demand a retry, which also zeroes the point value, or reveal the correct
    ''' answer when ShowCorrect is set; otherwise no message appears.
    ''' </summary>
    Private Sub DisplayFunFact()

        Try
            Dim sAnswer As String
            Dim sCorrectAnswerChosen As String = m_AnswerControl.CorrectAnswer
            Dim sFunFact As String = m_AnswerControl.FunFact
            Dim sCorrectMsg As String = "You got it, " & CurrentUser.FirstName & "! '" & sCorrectAnswerChosen & "' was the correct answer! "
            Dim sIncorrectMsg As String = "Sorry, " & CurrentUser.FirstName & ", that is incorrect.  "

            Try
                If m_AnswerControl.IsCorrect Then
                    If sFunFact.Trim.Length > 0 Then
                        sAnswer = sCorrectMsg & vbNewLine & "Did you also know that: " & vbNewLine & sFunFact
                        ShowAnswer(sAnswer, True)
                    End If
                Else
                    ' Worked case at mid-term with MustBeCorrect: a wrong answer sets the value to
                    ' 0 and keeps the same question, so a correct retry stores 0 points because
                    ' DisplayQuestion, which resets it to 1, is not called in between.
                    If TestAssignment.MustBeCorrect Then
                        m_dPointValue = 0
                        If TestAssignment.ShowReasons Then
                            sAnswer = sIncorrectMsg & "  PLEASE TRY AGAIN"
                        Else
                            sAnswer = sIncorrectMsg & " PLEASE TRY AGAIN"
                        End If
                        ShowAnswer(sAnswer, False)
                    Else
                        If TestAssignment.ShowCorrect Then
                            Dim sTheAnswer As String = "  The correct answer was:  " & sCorrectAnswerChosen
                            If TestAssignment.ShowReasons And sFunFact.Trim.Length > 0 Then
                                sTheAnswer = sTheAnswer & vbNewLine & "Did you also know that: " & vbNewLine & sFunFact
                            End If
                            sAnswer = sIncorrectMsg & sTheAnswer
                            ShowAnswer(sAnswer, False)
                        End If
                    End If
                End If
            Catch objException As Exception
                HandleError(objException, "Error")
            End Try

        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Feedback is modal, so the submit chain waits here until the user closes the message.
    ''' </summary>
    Private Sub ShowAnswer(ByVal sAnswer As String, ByVal bCorrect As Boolean)
        If frmAnswer Is Nothing Then
            ' Positioned from the form's screen position plus the hint label's offset, so the
            ' dialog appears over the hint area.
            frmAnswer = New fclsAnswer(Top + lblHint.Top + 3, Left + lblHint.Left, Me)
        End If
        frmAnswer.Correct = bCorrect
        frmAnswer.Message = sAnswer
        frmAnswer.ShowDialog()
    End Sub

    Private Sub IncrementCounters()
        Try
            Dim sSoundFile As String
            ' The sound indexes cycle through the 1-based lists; with three correct sounds,
            ' successive correct answers play 1, 2, 3, 1 and so on.
            If m_AnswerControl.IsCorrect Then
                sSoundFile = Application.StartupPath & "\Sounds\" & mCorrectSound(mCurrentCorrect)
                SoundClass.PlaySoundFile(sSoundFile)
                mCurrentCorrect += 1
                If mCurrentCorrect > mMaxCorrect Then mCurrentCorrect = 1
                '' Update points 
                CurrentExamQuestion.AutoSave = False
                CurrentExamQuestion.Points = m_dPointValue
                CurrentExamQuestion.AutoSave = True
                CurrentExamQuestion.CorrectAnswer = True
            Else
                sSoundFile = Application.StartupPath & "\Sounds\" & mIncorrectSound(mCurrentIncorrect)
                SoundClass.PlaySoundFile(sSoundFile)
                mCurrentIncorrect += 1
                If mCurrentIncorrect > mMaxIncorrect Then mCurrentIncorrect = 1
                CurrentExamQuestion.CorrectAnswer = False
            End If
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

    Public Delegate Sub SendMailDelegate(ByVal subj As String, ByVal msg As String, ByVal toAddr As String, ByVal ccAddr As String)

    ''' <summary>
    ''' The mail is sent on its own foreground thread, so the form does not wait on the SMTP server
    ''' and the program ends only after the send. The method is Shared and takes everything it needs
    ''' as arguments.
    ''' </summary>
    Private Shared Sub AsyncSendMail(ByVal subj As String, ByVal msg As String, ByVal toAddr As String, ByVal ccAddr As String)
        Dim smd As New SendMailDelegate(AddressOf fclsMain.SendMail)
        Call New Threading.Thread(Sub() smd(subj, msg, toAddr, ccAddr)).Start()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread that AsyncSendMail starts, so the warning box raised here has no
    ''' owner form.
    ''' </summary>
    Private Shared Sub SendMail(ByVal subj As String, ByVal msg As String, ByVal toAddr As String, ByVal ccAddr As String)
        Try
            Dim mtoMail As New MailMessage

            mtoMail.To = toAddr
            If Not ccAddr Is Nothing AndAlso ccAddr.Length > 0 Then
                mtoMail.Cc = ccAddr
            End If
            mtoMail.From = "reports@vendor.example"
            mtoMail.Subject = subj
            mtoMail.BodyFormat = MailFormat.Html
            mtoMail.Body = msg
            ' These CDO fields make the send use basic SMTP authentication with the account that the
            ' SmtpUserName and SmtpPassword settings name.
            mtoMail.Fields("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate") = 1
            mtoMail.Fields("http://schemas.microsoft.com/cdo/configuration/sendusername") = ConfigurationSettings.AppSettings("SmtpUserName")
            mtoMail.Fields("http://schemas.microsoft.com/cdo/configuration/sendpassword") = ConfigurationSettings.AppSettings("SmtpPassword")
            Try
                ' The server comes from the SmtpServer setting on every send; an HttpException
                ' from the send is shown as a connection warning, and any other exception goes to
                ' the shared ErrorHandler.
                SmtpMail.SmtpServer = ConfigurationSettings.AppSettings("SmtpServer")
                SmtpMail.Send(mtoMail)
            Catch objException As System.Web.HttpException
                MessageBox.Show("Problems with internet connection.  Report Card Not Sent!", StudyBuddyResources.Resources.AppName & " - Email Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        Catch objException As Exception
            ErrorHandler.HandleError(objException, Nothing, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Sends the module report card only when the assignment asks for it and a teacher address
    ''' exists. Addresses the user adds in fclsAdditionalEmail go on the Cc line.
    ''' </summary>
    Private Sub EmailModuleReportCard()

        Try
            If TestAssignment.EmailModule = True And TestAssignment.TeachersEmail.Length > 0 Then
                Dim sEmails, sEmailSubj As String

                Dim frmAdditionalEmail As New fclsAdditionalEmail
                If frmAdditionalEmail.ShowDialog(Me) = DialogResult.OK Then
                    sEmails = frmAdditionalEmail.Emails
                End If

                ' The template path is relative, so it is resolved against the process's current
                ' directory, not the program folder.
                Dim emailFileStream As New IO.FileStream("ModuleReportCard.htm", IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)

                Dim emailStreamReader As New IO.StreamReader(emailFileStream)
                Dim emailContent As String
                Try
                    emailContent = emailStreamReader.ReadToEnd()
                Finally
                    emailStreamReader.Close()
                    emailFileStream.Close()
                End Try

                ' Placeholders in square brackets are replaced with plain Replace calls, so every
                ' occurrence of each one is filled.
                emailContent = emailContent.Replace("[AppName]", AppName)
                emailContent = emailContent.Replace("[ModuleName]", CurrentExamModule.ModuleVer.Name)
                emailContent = emailContent.Replace("[ModuleScore]", CurrentExamModule.Score.ToString("#0.0"))
                emailContent = emailContent.Replace("[TestName]", CurrentExamTest.Test.TestName)
                emailContent = emailContent.Replace("[TestGoal]", CurrentExamTest.Goal.ToString("#0.0"))
                emailContent = emailContent.Replace("[TestScore]", CurrentExamTest.Score.ToString("#0.0"))

                ' The subject shows two decimals while the body shows one; a score of 87.456
                ' appears as 87.46 here and 87.5 in the body.
                sEmailSubj = CurrentExamModule.Student.FullName & " has scored " & CurrentExamModule.Score.ToString("#0.00") & "% on " & ModuleName & " '" & CurrentExamModule.ModuleVer.Name & "'"

                AsyncSendMail(sEmailSubj, emailContent, TestAssignment.TeachersEmail, sEmails)
            End If

        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Updates the status labels first so they show the finished module's score while its report
    ''' dialog is open.
    ''' </summary>
    Private Sub EndOfModule()
        'Display end of module message:
        Try
            DisplayStatus()
            Dim frmModuleReport As New fclsReportModule(CurrentExamModule)
            frmModuleReport.ShowDialog()
            frmModuleReport = Nothing

            EmailModuleReportCard()

        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the test report card from two templates: one HTML row per completed module, joined
    ''' and put in place of the ModuleRows marker in the main template.
    ''' </summary>
    Private Sub EmailTestReportCard()
        Try
            If TestAssignment.EmailTest = True And TestAssignment.TeachersEmail.Length > 0 Then
                Dim sEmails As String
                Dim sBody As String = ""
                Dim sEmailBodyRows As String
                Dim sEmailSubj As String

                Dim frmAdditionalEmail As New fclsAdditionalEmail
                If frmAdditionalEmail.ShowDialog(Me) = DialogResult.OK Then
                    sEmails = frmAdditionalEmail.Emails
                End If

                ' Load the HTML File
                Dim emailFileStream As New IO.FileStream("TestReportCardModuleRow.htm", IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                Dim emailStreamReader As New IO.StreamReader(emailFileStream)
                Dim emailContentModule As String
                Try
                    emailContentModule = emailStreamReader.ReadToEnd()
                Finally
                    emailStreamReader.Close()
                    emailFileStream.Close()
                End Try

                ' Load the HTML File
                Dim emailFileStream2 As New IO.FileStream("TestReportCard.htm", IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                Dim emailStreamReader2 As New IO.StreamReader(emailFileStream2)
                Dim emailContent As String
                Try
                    emailContent = emailStreamReader2.ReadToEnd()
                Finally
                    emailStreamReader2.Close()
                    emailFileStream2.Close()
                End Try

                'Get Modules, insert strings - Module names/scores
                Dim objExamModule As ExamModule
                ' Only completed modules get a row; unfinished ones are left out of the report.
                For Each objExamModule In ExamModuleList
                    If objExamModule.Completed Then
                        sBody = emailContentModule
                        sBody = sBody.Replace("[ModuleName]", objExamModule.ModuleVer.Name)
                        sBody = sBody.Replace("[ModuleScore]", objExamModule.Score.ToString("#0.0"))
                        sEmailBodyRows &= sBody
                    End If
                Next

                ' Replace data elements in static table
                emailContent = emailContent.Replace("[AppName]", AppName)
                emailContent = emailContent.Replace("[TestName]", CurrentExamTest.Test.TestName)
                emailContent = emailContent.Replace("[TestGoal]", CurrentExamTest.Goal.ToString("#0.0"))
                emailContent = emailContent.Replace("[TestScore]", CurrentExamTest.Score.ToString("#0.0"))
                emailContent = emailContent.Replace("<!-- ModuleRows -->", sEmailBodyRows)

                ' Insert String into "Subject:" line for E-mailout
                sEmailSubj = CurrentExamTest.Student.FullName & " has "
                ' The subject combines pass or fail, the level name and the test name, for example
                ' "... has passed their Mid Term exam for ...".
                If CurrentExamTest.IsPassed Then
                    sEmailSubj &= "passed"
                Else
                    sEmailSubj &= "failed"
                End If
                sEmailSubj &= " their "
                Select Case CurrentExamTest.TestLevel
                    Case ExamLevel.OpenBook
                        sEmailSubj &= "Open Book"
                    Case ExamLevel.MidTerm
                        sEmailSubj &= "Mid Term"
                    Case ExamLevel.Finals
                        sEmailSubj &= "Final"
                End Select
                sEmailSubj &= " exam for " & TestName & " '" & CurrentExamTest.Test.TestName & "'"

                AsyncSendMail(sEmailSubj, emailContent, TestAssignment.TeachersEmail, sEmails)
            End If

        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the test report, emails it, then acts on the user's choice. The email is sent before
    ''' the choice is applied, so it reflects the attempt just finished.
    ''' </summary>
    Private Sub EndOfTest()

        Try
            Dim eTestEndChoice As fclsReportTest.TestReportResult

            Dim frmTestReportCard As New fclsReportTest
            frmTestReportCard.ShowDialog()


            ' After test evaluate good or bad and complete exam sequence
            eTestEndChoice = frmTestReportCard.Result
            EmailTestReportCard()
            Select Case eTestEndChoice
                Case fclsReportTest.TestReportResult.MoveOn
                    CurrentExamTest.TakeNextLevel()
                Case fclsReportTest.TestReportResult.RetakeLevel
                    CurrentExamTest.RetakeLevel()
                Case fclsReportTest.TestReportResult.RetakeTest
                    CurrentExamTest.Retake(frmTestReportCard.RetakeTestStartLevel)
                Case fclsReportTest.TestReportResult.Exit
                    ' Exiting still calls Retake on the exam before closing.
                    CurrentExamTest.Retake()
                    Exiting = True
                    Me.Close()
            End Select
            ' After moving on or retaking, the user may no longer have a test assigned; the
            ' program then exits, otherwise the level label is refreshed.
            If eTestEndChoice <> fclsReportTest.TestReportResult.Exit Then
                If Not CurrentUser.IsTestAssigned Then
                    Application.Exit()
                Else
                    SetTestLevel()
                End If
            End If

        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

#Region " Hint button handler "


    Private Sub lblHint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHint.Click
        btnHint_Click(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Hints need both permission in the assignment and hints on the current question within its
    ''' module; the selection form is reused once created.
    ''' </summary>
    Private Sub btnHint_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If TestAssignment.HintsAllowed Then
                If CurrentQuestion.HasHints(CurrentModule) Then
                    If frmHint Is Nothing Then
                        frmHint = New fclsHintSelection(Left + lblHint.Left, Top + lblHint.Top + 3, Me)
                    End If
                    frmHint.Show()
                Else
                    MessageBox.Show(Me, "No hints are available for this question.", "No Hints Available", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show(Me, "No hints are allowed at this assignment level.", "No Hints Allowed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub


#End Region


#Region " Display Question "

    ''' <summary>
    ''' The first question of a new test shows the new-test dialog first. Each question then
    ''' advances the ads, resets the point value to 1 and rebuilds the answer control, hint cursor,
    ''' media and status labels.
    ''' </summary>
    Private Sub DisplayQuestion()
        Try
            If m_bFirstQuestionOfNewTest Then
                m_bFirstQuestionOfNewTest = False
                DisplayNewTestMessage()
            End If
            DisplayAds()
            m_dPointValue = 1
            lblModuleName.Text = CurrentModule.Name
            ' Spelling questions show no text; the word is heard through btnSpellingWord, which
            ' plays the question's audio.
            If CurrentQuestion.Type = Question.QuestionType.Spelling Then
                lblQuestion.Text = ""
                btnSpellingWord.Visible = True
            Else
                Dim iFontSize As Integer = CurrentQuestion.FontSize
                lblQuestion.Text = CurrentQuestion.Question
                lblQuestion.Font = New Font(lblQuestion.Font.FontFamily, 20, GraphicsUnit.Point)
                lblQuestion.ForeColor = Color.Black
                btnSpellingWord.Visible = False
            End If
            DisplayAnswer()
            EnableHintButton()
            PictureAndSound()
            DisplayStatus()
            If Not tmrFront.Enabled Then
                tmrFront.Enabled = True
            End If

        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub


    Private Sub DisplayNewTestMessage()
        Dim frmNewTest As fclsNewTest = Nothing
        Try
            frmNewTest = New fclsNewTest(TestAssignment)
            frmNewTest.ShowDialog()
        Catch objException As Exception
            HandleError(objException, "Error")
        Finally
            frmNewTest.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' The index advances before it is used, so with three ads the order is 1, 2, 0, 1 and so on,
    ''' and with a single ad it stays at 0. The promo index cycles the same way.
    ''' </summary>
    Private Sub DisplayAds()
        Try
            mCurrentAd += 1
            If mCurrentAd > mMaxAds - 1 Then mCurrentAd = 0

            mCurrentPromo += 1
            If mCurrentPromo > mMaxPromos - 1 Then mCurrentPromo = 0

            Dim sAdPath As String = Application.StartupPath & "\Ads\" & mFileName(mCurrentAd)
            If IO.File.Exists(sAdPath) Then
                Me.flashlarge.LoadMovie(0, sAdPath)
            End If
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' The cursor shows in advance whether clicking Hint will open hints: a hand when hints are
    ''' allowed and exist, otherwise the no-entry cursor.
    ''' </summary>
    Private Sub EnableHintButton()
        Try
            If TestAssignment.HintsAllowed Then
                If CurrentQuestion.HasHints(CurrentModule) Then
                    lblHint.Cursor = Cursors.Hand
                Else
                    lblHint.Cursor = Cursors.No
                End If
            Else
                lblHint.Cursor = Cursors.No
            End If
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try

    End Sub

    Private Sub PictureAndSound()

        Dim sPictureFile, sSoundFile As String
        Try
            ' A question without its own picture falls back to the module's picture.
            If CurrentQuestion.PictureFile.Length > 0 Then
                sPictureFile = CurrentModule.GetImageFilePath(CurrentQuestion.PictureFile)
            Else
                sPictureFile = CurrentModule.GetImageFilePath(CurrentModule.Picture)
            End If

            PictureBox1.Visible = False
            picQuestion.Visible = False
            flash.Visible = False

            ' Flash files go to the flash control, bitmaps to picQuestion, and any other file
            ' leaves only the placeholder PictureBox1 visible.
            If MMFile.IsFlash(sPictureFile) Then
                flash.Visible = True
                flash.LoadMovie(0, sPictureFile)
            ElseIf MMFile.IsBitmap(sPictureFile) Then
                Dim imgPicture As Image = Image.FromFile(sPictureFile)
                Dim iHeight, iWidth, iX, iY As Integer
                ' The image is fitted into a 178-pixel box at (62, 193) and centered on its
                ' shorter side. For a 400x200 image the ratio is 2, so width 178, height 89 and Y
                ' = 193 + 44.5, rounded to 238.
                Dim dRatio As Double = imgPicture.Width / imgPicture.Height
                If dRatio > 1 Then
                    iX = 62
                    iWidth = 178
                    iHeight = 178 / dRatio
                    iY = 193 + (178 - iHeight) / 2
                Else
                    iY = 193
                    iHeight = 178
                    iWidth = 178 * dRatio
                    iX = 62 + (178 - iWidth) / 2
                End If
                picQuestion.Location = New Point(iX, iY)
                picQuestion.Size = New Size(iWidth, iHeight)

                picQuestion.Image = imgPicture
                picQuestion.Visible = True
            Else
                PictureBox1.Visible = True
            End If

            ' A flash audio file is loaded into the same flash control as the picture, so it
            ' replaces any flash picture just loaded.
            sSoundFile = CurrentModule.GetAudioFilePath(CurrentQuestion.AudioFile)
            If IO.File.Exists(sSoundFile) Then
                If MMFile.IsFlash(sSoundFile) Then
                    flash.LoadMovie(0, sSoundFile)
                    flash.Play()
                ElseIf MMFile.IsAudio(sSoundFile) Then
                    SoundClass.PlaySoundFile(sSoundFile)
                End If
            End If
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

#End Region

#Region "Answer Question"

    ''' <summary>
    ''' A new answer control is built for each question according to its type and placed just below
    ''' the question text. The previous question's control is disposed, which takes it off the form.
    ''' </summary>
    Private Sub DisplayAnswer()
        Try
            If Not m_AnswerControl Is Nothing Then m_AnswerControl.Dispose()
            ' True/false and yes/no questions share the BooleanOut control.
            Select Case CurrentQuestion.Type
                Case Question.QuestionType.MultipleChoice
                    m_AnswerControl = New MultipleChoiceOut
                Case Question.QuestionType.TrueFalse
                    m_AnswerControl = New BooleanOut
                Case Question.QuestionType.YesNo
                    m_AnswerControl = New BooleanOut
                Case Question.QuestionType.FillInTheBlank
                    m_AnswerControl = New FillInTheBlankOut
                Case Question.QuestionType.Spelling
                    m_AnswerControl = New SpellingOut
                Case Question.QuestionType.MultiplePictures
                    m_AnswerControl = New MultiplePicturesOut
                Case Question.QuestionType.BibleVerse
                    m_AnswerControl = New BibleVerseOut
            End Select

            m_AnswerControl.ModuleVer = CurrentModule
            m_AnswerControl.Question = CurrentQuestion
            ' Placed directly under the question label, and brought to the front so it draws over
            ' other controls.
            m_AnswerControl.Top = lblQuestion.Top + lblQuestion.Height
            m_AnswerControl.Left = lblQuestion.Left
            Me.Controls.Add(m_AnswerControl)
            m_AnswerControl.BringToFront()
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

#End Region

#Region "Display Status"

    ''' <summary>
    ''' Refreshes goals, scores, sleep status and remaining counts. It is called on each question,
    ''' after a module ends, after buying time and on waking.
    ''' </summary>
    Private Sub DisplayStatus()

        Try
            lblTestGoal.Text = CurrentExamTest.Goal.ToString("##0.0") & "%"

            lblTestScore.Text = CurrentExamTest.ScoreText
            lblUnitScore.Text = CurrentExamModule.ScoreText

            'Check to see if sleep time changed
            If m_bBuyTime Then
                ' In buy-time mode the sleep line is blank when the bought count reaches past the
                ' module's remaining questions; for example 10 bought with 6 left in the module
                ' shows nothing.
                If m_iRemainingToDelayBuy >= CurrentExamModule.Remaining Then
                    lblSleepStatus.Text = ""
                Else
                    lblSleepStatus.Text = m_iRemainingToDelayBuy.ToString & " questions remain until sleep for " & m_iTimeDelayBuy.ToString & " minute(s)"
                End If
            Else
                If TestAssignment.Delay > 0 Then
                    lblSleepStatus.Text = m_iRemainingToDelay.ToString & " questions remain until sleep for " & TestAssignment.Delay.ToString & " minute(s)"
                Else
                    lblSleepStatus.Text = "No sleeping"
                End If
            End If
            lblRemaining.Text = String.Format("{0} questions left in the " & ModuleName & ", {1} in the " & TestName & "", CurrentExamModule.Remaining, CurrentExamTest.Remaining)
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try

    End Sub

#End Region

#Region " Tray Menu "

    ''' <summary>
    ''' The tray menu, a tray icon click and the end of the sleep timer all wake the form the same
    ''' way.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        ReturnFromSleep()
    End Sub

    Private Sub NotifyIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIcon.Click
        ReturnFromSleep()
    End Sub

    Private Sub tmrDelay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDelay.Tick
        ReturnFromSleep()
    End Sub

#End Region

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExitStudyBuddy()
    End Sub

    Private Sub lblClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblClose.Click
        ExitStudyBuddy()
    End Sub

    ''' <summary>
    ''' Users whose security code is Exit must confirm in fclsExit; if they cancel, the form only
    ''' hides to the tray, without starting a sleep timer. The function returns True only when the
    ''' form is closed.
    ''' </summary>
    Private Function ExitStudyBuddy() As Boolean

        Try
            If CurrentUser.SecurityCode = User.Security.Exit Then
                Dim fclsExit As New fclsExit
                If fclsExit.ShowDialog() = DialogResult.OK Then
                    Exiting = True
                    Me.Close()
                    ExitStudyBuddy = True
                Else
                    NotifyIcon.Visible = True
                    Visible = False
                End If
            Else
                Exiting = True
                Me.Close()
                ExitStudyBuddy = True
            End If

        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Keeps the form's top-left corner inside the bounds computed from the primary monitor when
    ''' the form is created.
    ''' </summary>
    Private Sub fclsMain_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        Try
            If Left > m_iScreenWidth Then Left = m_iScreenWidth
            If Left < 0 Then Left = 0
            If Top > m_iScreenHeight Then Top = m_iScreenHeight
            If Top < 0 Then Top = 0
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

#Region " Assign Test Buttons"
    Private Sub lblBuyTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBuyTime.Click
        btnBuyTime_Click(sender, Nothing)
    End Sub

    ''' <summary>
    ''' The main form is hidden while the import dialog is open and shown again after it closes.
    ''' </summary>
    Private Sub lblDownloadTestNow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDownLoadTestNow.Click
        Dim frmImport As New fclsImport
        Me.Hide()
        frmImport.ShowDialog()
        Me.Show()
        frmImport = Nothing
    End Sub

    ''' <summary>
    ''' The dialog starts from the assignment's sleep settings. OK switches to buy-time mode with a
    ''' new counter and delay; Cancel drops buy-time mode, and counting falls back to
    ''' m_iRemainingToDelay, which kept counting down alongside.
    ''' </summary>
    Private Sub btnBuyTime_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim frmBuyTime As New fclsBuyTime
            frmBuyTime.NumberToAsk = TestAssignment.NumberToAsk
            frmBuyTime.SleepTime = TestAssignment.Delay
            frmBuyTime.RemainingInTest = CurrentExamTest.Remaining
            If frmBuyTime.ShowDialog() = DialogResult.OK Then
                m_bBuyTime = True
                m_iNbrToAskBuy = frmBuyTime.NewNumberToAsk
                m_iTimeDelayBuy = frmBuyTime.NewSleepTime
                m_iRemainingToDelayBuy = frmBuyTime.NewNumberToAsk
                DisplayStatus()
            Else
                m_bBuyTime = False
            End If
            frmBuyTime.Close()
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

#End Region


    Private Sub tmrWarning_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWarning.Tick
        Try
            ' Disabled before the modal dialog opens, since timers keep ticking during ShowDialog
            ' and would otherwise stack warnings.
            tmrWarning.Enabled = False

            Dim fclsWarning As New fclsWarning
            fclsWarning.ShowDialog()
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the level label; the names here ("Mid-Term", "Finals") differ from the ones used in
    ''' the test email subject.
    ''' </summary>
    Private Sub SetTestLevel()

        Dim sLevel As String

        Try
            Select Case CurrentExamTest.TestLevel
                Case ExamLevel.OpenBook
                    sLevel = "Open Book"
                Case ExamLevel.MidTerm
                    sLevel = "Mid-Term"
                Case ExamLevel.Finals
                    sLevel = "Finals"
            End Select

            lblTestLevel.Text = sLevel
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Releasing the mouse on the question picture opens the same image in its own dialog.
    ''' </summary>
    Private Sub picQuestion_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picQuestion.MouseUp
        Try
            Dim img As Image = picQuestion.Image
            Dim frmImage As New fclsPicture(img)
            frmImage.ShowDialog()
            frmImage.Dispose()
            frmImage = Nothing
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Plays the current question's audio again, choosing flash or sound playback by file type just
    ''' as PictureAndSound does.
    ''' </summary>
    Private Sub btnSpellingWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpellingWord.Click
        Try
            Dim path As String = CurrentModule.GetAudioFilePath(CurrentQuestion.AudioFile)
            If IO.File.Exists(path) Then
                If MMFile.IsFlash(path) Then
                    flash.LoadMovie(0, path)
                    flash.Play()
                ElseIf MMFile.IsAudio(path) Then
                    SoundClass.PlaySoundFile(path)
                End If
            End If
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

    Private Sub flashsmall_FSCommand(ByVal sender As Object, ByVal e As AxShockwaveFlashObjects._IShockwaveFlashEvents_FSCommandEvent)
        Try
            ' An "Import" command opens the import dialog with the main form hidden; any other
            ' command is passed to the browser form.
            If IsOnline Then
                'Always run internet browser for smaller screens
                If e.command = "Import" Then
                    Dim fclsImport As fclsImport = New fclsImport
                    Me.Hide()
                    fclsImport.ShowDialog()
                    Me.Show()
                    fclsImport = Nothing
                Else
                    Dim fclsBrowser As fclsBrowser = New fclsBrowser(e.command)
                    fclsBrowser.ShowDialog()
                    fclsBrowser = Nothing
                End If
            Else
                MessageBox.Show("You are not currently connected to the internet.  Please connect and try again later.", "No Connection", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try

    End Sub

    Private Sub flashlarge_FSCommand(ByVal sender As Object, ByVal e As AxShockwaveFlashObjects._IShockwaveFlashEvents_FSCommandEvent) Handles flashlarge.FSCommand
        Try

            ' Every command from the large ad is passed to the browser form together with AppName,
            ' but only when the online check succeeds.
            If IsOnline Then
                'Always run internet browser for smaller screens
                Dim fclsBrowser As fclsBrowser = New fclsBrowser(e.command, AppName)
                fclsBrowser.ShowDialog()
                fclsBrowser = Nothing
            Else
                MessageBox.Show("You are not currently connected to the internet.  Please connect and try again later.", "No Connection", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try
    End Sub

#Region " Main Sleep Functions "

    ''' <summary>
    ''' Hides the form to the tray and sets the wake timer. For a 10-minute delay the interval is
    ''' 600000 ms and the warning fires at 300000 ms, five minutes before waking; delays of five
    ''' minutes or less get no warning.
    ''' </summary>
    Private Sub GoToSleep(ByVal delay As Integer)

        m_bSleeping = True
        Visible = False
        NotifyIcon.Visible = True
        tmrDelay.Interval = delay * 60 * 1000
        tmrDelay.Enabled = True
        If tmrDelay.Interval > 5 * 60 * 1000 Then
            tmrWarning.Interval = tmrDelay.Interval - 5 * 60 * 1000
            tmrWarning.Enabled = True
        Else
            tmrWarning.Enabled = False
        End If
        tmrFront.Enabled = False
    End Sub

    ''' <summary>
    ''' Buy-time settings take precedence over the assignment's. After either kind of sleep starts,
    ''' the counters are reset to the assignment's NumberToAsk, and a bought sleep also ends
    ''' buy-time mode.
    ''' </summary>
    Private Sub CheckForSleep()

        Try
            m_bSleeping = False
            If m_bBuyTime Then
                ' A delay of 0 never sleeps, however far the counter has dropped.
                If m_iTimeDelayBuy > 0 And m_iRemainingToDelayBuy < 1 Then
                    GoToSleep(m_iTimeDelayBuy)
                    m_iRemainingToDelay = TestAssignment.NumberToAsk
                    m_iRemainingToDelayBuy = TestAssignment.NumberToAsk
                    m_bBuyTime = False
                End If
            Else
                If TestAssignment.Delay > 0 And m_iRemainingToDelay < 1 Then
                    GoToSleep(TestAssignment.Delay)
                    m_iRemainingToDelay = TestAssignment.NumberToAsk
                End If
            End If
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try

    End Sub

    Private Sub ReturnFromSleep()

        Try
            ' Both timers are stopped first so a wake through the tray cannot be followed by a
            ' later timer tick or warning.
            tmrDelay.Enabled = False
            tmrWarning.Enabled = False
            NotifyIcon.Visible = False
            Visible = True
            m_iRemainingToDelay = TestAssignment.NumberToAsk
            m_iRemainingToDelayBuy = TestAssignment.NumberToAsk
            DisplayStatus()
            DisplayQuestion()
        Catch objException As Exception
            HandleError(objException, "Error")
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' The check runs once, against the PurchaseURI setting; both the result and a failure, which
    ''' counts as offline, are cached for the life of the form.
    ''' </summary>
    Private ReadOnly Property IsOnline() As Boolean
        Get
            Dim bOnline As Boolean = False

            If _isOnlineChecked Then
                bOnline = _isOnline
            Else
                Try
                    bOnline = WebValidator.IsValidAddress(ConfigurationSettings.AppSettings("PurchaseURI"))
                Catch objException As Exception
                    bOnline = False
                End Try
                _isOnline = bOnline
                _isOnlineChecked = True
            End If

            Return bOnline
        End Get
    End Property

    Private Sub tmrFront_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFront.Tick


    End Sub

End Class
End Namespace
