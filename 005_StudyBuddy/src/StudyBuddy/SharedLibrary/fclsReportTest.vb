' Shows a report card for the current user's assigned exam and returns the user's next step to the
' code that opened it. On load the form reads the exam through User.CurrentUser.AssignedTest. It
' fills in the name, goal, overall score and one row per completed module, then picks one of three
' states from the pass flag and the exam level. UpdateControls shows only the controls for that
' state. Each button records a result, and for retakes a start level, before closing the form.
#Region " Imports "

Imports StudyBuddy.BusinessLogic
Imports AppUtility.AppUtilities

#End Region

Namespace StudyBuddy.SharedLibrary

    Public Class fclsReportTest

        ''' <summary>
        ''' Set once in Load; it only decides which controls UpdateControls shows.
        ''' </summary>
        Enum TestState
            NextLevel = 0
            RetakeLevel = 1
            RetakeTest = 2
        End Enum

        ''' <summary>
        ''' Handed back through Result. Because Exit is 0, a form closed without pressing any button
        ''' reports Exit, the field's default.
        ''' </summary>
        Enum TestReportResult
            [Exit] = 0
            MoveOn = 1
            RetakeLevel = 2
            RetakeTest = 3
        End Enum

        Public Sub New()
            MyBase.New()

            InitializeComponent()

        End Sub

#Region " Members "

        ''' <summary>
        ''' Stays at NextLevel (0) until Load assigns it.
        ''' </summary>
        Private CurrentTestState As TestState
        Private _result As TestReportResult
        Private _restart As ExamLevel

#End Region

#Region " Methods "

        Public ReadOnly Property Result() As TestReportResult
            Get
                Return _result
            End Get
        End Property

        ''' <summary>
        ''' Only the Retake buttons set this, so read it only when Result is RetakeTest.
        ''' </summary>
        Public ReadOnly Property RetakeTestStartLevel() As ExamLevel
            Get
                Return _restart
            End Get
        End Property

        ''' <summary>
        ''' Each access walks User.CurrentUser.AssignedTest again, so values follow whichever user
        ''' is current when read; ExamModuleList and CurrentTest build on this property.
        ''' </summary>
        Private ReadOnly Property CurrentExamTest() As ExamTest
            Get
                Return CurrentUser.AssignedTest.Exam
            End Get
        End Property

        Private ReadOnly Property ExamModuleList() As ExamModuleList
            Get
                Return CurrentExamTest.Modules
            End Get
        End Property


        Private ReadOnly Property CurrentTest() As TestVer
            Get
                Return CurrentExamTest.Test
            End Get
        End Property

        Private ReadOnly Property CurrentUser() As User
            Get
                Return User.CurrentUser
            End Get
        End Property

        Private ReadOnly Property TestAssignment() As AssignTest
            Get
                Return CurrentUser.AssignedTest
            End Get
        End Property


#End Region

#Region " Control Events "

        Private Sub fclsReportTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

            Me.Text = AppName & " - Final Report Card"
            Me.lblRetakeLevelInfo.Text = "You have passed the finals for the " & TestName & ".  Select a level and click Retake to take the " & TestName & " again.  Click Exit to exit " & AppName
            Me.Label2.Text = "This is the actual % of questions answered correctly for this " & TestName & " level."
            Me.lblNextLevelInfo.Text = "You have passed the current " & TestName & " level.  This is your next " & TestName & " level."
            Me.lblRetakeTestInfo.Text = "You have not passed the current " & TestName & " level.  Click Retake to try again."
            Me.GroupBox2.Text = ModuleName & " Results"

            Me.lblTestName.Text = CurrentTest.TestName
            ' The "##0.0" format shows a score of 5 as "5.0%" and 100 as "100.0%".
            Me.lblGoal.Text = Format(CurrentExamTest.Goal, "##0.0") & "%"
            Me.lblScore.Text = Format(CurrentExamTest.Score, "##0.0") & "%"
            Me.GroupBox1.Text = "" & TestName & " Level Results"

            Me.lblNextBtnInfo.Text = "Click this button to begin taking your next " & TestName & " level."
            Me.ModuleName1.Text = ModuleName & " Name"

            Dim m As ExamModule
            Dim item As ListViewItem
            Dim sub_item As ListViewItem.ListViewSubItem

            ' Modules that are not completed get no row; each completed one becomes a name column
            ' plus a score sub-item in the same format.
            For Each m In ExamModuleList
                If m.Completed Then
                    item = New ListViewItem(m.ModuleVer.Name)
                    sub_item = New ListViewItem.ListViewSubItem(item, Format(m.Score, "##0.0") & "%")
                    item.SubItems.Add(sub_item)
                    Me.lvModResults.Items.Add(item)
                End If
            Next

            ' Passing Open Book or Mid-Term offers the next level, named in lblMoveOn. Passing
            ' Finals offers a retake from a chosen level, and failing offers a retake. A passed
            ' level outside these cases leaves the state at its NextLevel default without setting
            ' lblMoveOn.
            If CurrentExamTest.IsPassed Then
                Select Case CurrentExamTest.TestLevel
                    Case ExamLevel.OpenBook
                        Me.lblMoveOn.Text = "Mid-Term"
                        CurrentTestState = TestState.NextLevel
                    Case ExamLevel.MidTerm
                        Me.lblMoveOn.Text = "Finals"
                        CurrentTestState = TestState.NextLevel
                    Case ExamLevel.Finals
                        CurrentTestState = TestState.RetakeLevel
                End Select
            Else
                CurrentTestState = TestState.RetakeTest
            End If

            UpdateControls()

        End Sub

        Private Sub btnMoveOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveOn.Click

            _result = TestReportResult.MoveOn
            Me.Close()

        End Sub

        Private Sub btnRetakeTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetakeTest.Click

            _result = TestReportResult.RetakeTest

            ' Combo positions 0, 1 and 2 map to Open Book, Mid-Term and Finals. Any other index,
            ' such as -1 with nothing picked, leaves _restart unchanged. In the RetakeTest state
            ' the combo is hidden, yet its index is still read here.
            Select Case cboLevel.SelectedIndex
                Case 0
                    _restart = ExamLevel.OpenBook
                Case 1
                    _restart = ExamLevel.MidTerm
                Case 2
                    _restart = ExamLevel.Finals
            End Select

            Me.Close()

        End Sub

        ''' <summary>
        ''' Visible only after passing Finals.
        ''' </summary>
        Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

            _result = TestReportResult.Exit
            Me.Close()

        End Sub

        Private Sub btnRetakeLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetakeLevel.Click

            ' Shown with cboLevel: retakes the Test from the level picked there.
            btnRetakeTest_Click(sender, e)

        End Sub

#End Region

#Region " Private Methods "

        ''' <summary>
        ''' The three flags compare one state value, so exactly one group of controls is visible.
        ''' Load must set CurrentTestState before calling this.
        ''' </summary>
        Private Sub UpdateControls()

            'Next Level
            Dim nextlevel As Boolean = (Me.CurrentTestState = TestState.NextLevel)
            Me.lblMoveOn.Visible = nextlevel

            Me.lblNextLevelInfo.Visible = nextlevel
            Me.btnMoveOn.Visible = nextlevel
            Me.lblNextBtnInfo.Visible = nextlevel

            'Retake Level

            Dim retakelevel As Boolean = (Me.CurrentTestState = TestState.RetakeLevel)

            Me.btnRetakeLevel.Visible = retakelevel
            Me.cboLevel.Visible = retakelevel
            Me.btnExit.Visible = retakelevel
            Me.lblRetakeLevelInfo.Visible = retakelevel

            'Retake Test

            Dim retaketest As Boolean = (Me.CurrentTestState = TestState.RetakeTest)

            Me.btnRetakeTest.Visible = retaketest
            Me.lblRetakeTestInfo.Visible = retaketest

        End Sub

#End Region

    End Class

End Namespace
