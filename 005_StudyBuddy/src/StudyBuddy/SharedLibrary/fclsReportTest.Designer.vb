Namespace StudyBuddy.SharedLibrary

    Partial Class fclsReportTest
        Inherits StudyBuddyForm

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer

        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents lblMoveOn As System.Windows.Forms.Label
        Friend WithEvents btnMoveOn As System.Windows.Forms.Button
        Friend WithEvents cboLevel As System.Windows.Forms.ComboBox
        Friend WithEvents btnRetakeTest As System.Windows.Forms.Button
        Friend WithEvents btnRetakeLevel As System.Windows.Forms.Button
        Friend WithEvents btnExit As System.Windows.Forms.Button
        Friend WithEvents lblGoal As System.Windows.Forms.Label
        Friend WithEvents lblTestName As System.Windows.Forms.Label
        Friend WithEvents lblScore As System.Windows.Forms.Label
        Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
        Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
        Friend WithEvents ModuleName1 As System.Windows.Forms.ColumnHeader
        Friend WithEvents Score As System.Windows.Forms.ColumnHeader
        Friend WithEvents lvModResults As System.Windows.Forms.ListView
        Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
        Friend WithEvents lblNextLevelInfo As System.Windows.Forms.Label
        Friend WithEvents lblNextBtnInfo As System.Windows.Forms.Label
        Friend WithEvents lblRetakeLevelInfo As System.Windows.Forms.Label
        Friend WithEvents lblRetakeTestInfo As System.Windows.Forms.Label

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.lblTestName = New System.Windows.Forms.Label()
            Me.btnRetakeLevel = New System.Windows.Forms.Button()
            Me.cboLevel = New System.Windows.Forms.ComboBox()
            Me.btnExit = New System.Windows.Forms.Button()
            Me.lblMoveOn = New System.Windows.Forms.Label()
            Me.btnMoveOn = New System.Windows.Forms.Button()
            Me.btnRetakeTest = New System.Windows.Forms.Button()
            Me.lblGoal = New System.Windows.Forms.Label()
            Me.lblScore = New System.Windows.Forms.Label()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox()
            Me.GroupBox2 = New System.Windows.Forms.GroupBox()
            Me.lvModResults = New System.Windows.Forms.ListView()
            Me.ModuleName1 = New System.Windows.Forms.ColumnHeader()
            Me.Score = New System.Windows.Forms.ColumnHeader()
            Me.GroupBox3 = New System.Windows.Forms.GroupBox()
            Me.lblRetakeLevelInfo = New System.Windows.Forms.Label()
            Me.lblNextBtnInfo = New System.Windows.Forms.Label()
            Me.lblNextLevelInfo = New System.Windows.Forms.Label()
            Me.lblRetakeTestInfo = New System.Windows.Forms.Label()
            Me.GroupBox1.SuspendLayout()
            Me.GroupBox2.SuspendLayout()
            Me.GroupBox3.SuspendLayout()
            Me.SuspendLayout()
            '
            'Label3
            '
            Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label3.Location = New System.Drawing.Point(104, 64)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(248, 32)
            Me.Label3.TabIndex = 2
            Me.Label3.Text = "This was your goal for % of questions to be answered correctly for the entire les" & _
            "son plan level."
            '
            'Label2
            '
            Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Label2.Location = New System.Drawing.Point(104, 112)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(248, 24)
            Me.Label2.TabIndex = 4
            Me.Label2.Text = "This is the actual % of questions answered correctly for this Test level."
            '
            'lblTestName
            '
            Me.lblTestName.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.lblTestName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblTestName.Location = New System.Drawing.Point(16, 24)
            Me.lblTestName.Name = "lblTestName"
            Me.lblTestName.Size = New System.Drawing.Size(336, 23)
            Me.lblTestName.TabIndex = 0
            Me.lblTestName.Text = "Test Name"
            '
            'btnRetakeLevel
            '
            Me.btnRetakeLevel.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.btnRetakeLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnRetakeLevel.Location = New System.Drawing.Point(16, 72)
            Me.btnRetakeLevel.Name = "btnRetakeLevel"
            Me.btnRetakeLevel.Size = New System.Drawing.Size(80, 23)
            Me.btnRetakeLevel.TabIndex = 6
            Me.btnRetakeLevel.Text = "Retake"
            Me.btnRetakeLevel.Visible = False
            '
            'cboLevel
            '
            Me.cboLevel.Items.AddRange(New Object() {"Open Book", "Mid-Term", "Finals"})
            Me.cboLevel.Location = New System.Drawing.Point(16, 24)
            Me.cboLevel.Name = "cboLevel"
            Me.cboLevel.Size = New System.Drawing.Size(80, 21)
            Me.cboLevel.TabIndex = 4
            Me.cboLevel.Text = "Open Book"
            Me.cboLevel.Visible = False
            '
            'btnExit
            '
            Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnExit.Location = New System.Drawing.Point(272, 80)
            Me.btnExit.Name = "btnExit"
            Me.btnExit.Size = New System.Drawing.Size(80, 23)
            Me.btnExit.TabIndex = 7
            Me.btnExit.Text = "Exit"
            Me.btnExit.Visible = False
            '
            'lblMoveOn
            '
            Me.lblMoveOn.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.lblMoveOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblMoveOn.Location = New System.Drawing.Point(16, 24)
            Me.lblMoveOn.Name = "lblMoveOn"
            Me.lblMoveOn.Size = New System.Drawing.Size(80, 16)
            Me.lblMoveOn.TabIndex = 0
            Me.lblMoveOn.Text = "Mid-Term"
            Me.lblMoveOn.Visible = False
            '
            'btnMoveOn
            '
            Me.btnMoveOn.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.btnMoveOn.Location = New System.Drawing.Point(16, 72)
            Me.btnMoveOn.Name = "btnMoveOn"
            Me.btnMoveOn.Size = New System.Drawing.Size(80, 23)
            Me.btnMoveOn.TabIndex = 2
            Me.btnMoveOn.Text = "Next"
            Me.btnMoveOn.Visible = False
            '
            'btnRetakeTest
            '
            Me.btnRetakeTest.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.btnRetakeTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnRetakeTest.Location = New System.Drawing.Point(16, 24)
            Me.btnRetakeTest.Name = "btnRetakeTest"
            Me.btnRetakeTest.Size = New System.Drawing.Size(80, 23)
            Me.btnRetakeTest.TabIndex = 8
            Me.btnRetakeTest.Text = "Retake"
            Me.btnRetakeTest.Visible = False
            '
            'lblGoal
            '
            Me.lblGoal.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.lblGoal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblGoal.Location = New System.Drawing.Point(16, 64)
            Me.lblGoal.Name = "lblGoal"
            Me.lblGoal.Size = New System.Drawing.Size(72, 16)
            Me.lblGoal.TabIndex = 1
            Me.lblGoal.Text = "85%"
            '
            'lblScore
            '
            Me.lblScore.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.lblScore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblScore.Location = New System.Drawing.Point(16, 112)
            Me.lblScore.Name = "lblScore"
            Me.lblScore.Size = New System.Drawing.Size(72, 16)
            Me.lblScore.TabIndex = 3
            Me.lblScore.Text = "95%"
            '
            'GroupBox1
            '
            Me.GroupBox1.Controls.Add(Me.lblTestName)
            Me.GroupBox1.Controls.Add(Me.Label3)
            Me.GroupBox1.Controls.Add(Me.lblGoal)
            Me.GroupBox1.Controls.Add(Me.lblScore)
            Me.GroupBox1.Controls.Add(Me.Label2)
            Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
            Me.GroupBox1.Name = "GroupBox1"
            Me.GroupBox1.Size = New System.Drawing.Size(368, 160)
            Me.GroupBox1.TabIndex = 0
            Me.GroupBox1.TabStop = False
            Me.GroupBox1.Text = "Test Level Results"
            '
            'GroupBox2
            '
            Me.GroupBox2.Controls.Add(Me.lvModResults)
            Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.GroupBox2.Location = New System.Drawing.Point(16, 192)
            Me.GroupBox2.Name = "GroupBox2"
            Me.GroupBox2.Size = New System.Drawing.Size(368, 144)
            Me.GroupBox2.TabIndex = 1
            Me.GroupBox2.TabStop = False
            Me.GroupBox2.Text = "Module Results"
            '
            'lvModResults
            '
            Me.lvModResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ModuleName1, Me.Score})
            Me.lvModResults.GridLines = True
            Me.lvModResults.Location = New System.Drawing.Point(16, 24)
            Me.lvModResults.Name = "lvModResults"
            Me.lvModResults.Size = New System.Drawing.Size(336, 104)
            Me.lvModResults.TabIndex = 0
            Me.lvModResults.View = System.Windows.Forms.View.Details
            '
            'ModuleName1
            '
            Me.ModuleName1.Text = "Module Name"
            Me.ModuleName1.Width = 280
            '
            'Score
            '
            Me.Score.Text = "Score"
            Me.Score.Width = 52
            '
            'GroupBox3
            '
            Me.GroupBox3.Controls.Add(Me.lblRetakeLevelInfo)
            Me.GroupBox3.Controls.Add(Me.lblNextBtnInfo)
            Me.GroupBox3.Controls.Add(Me.lblNextLevelInfo)
            Me.GroupBox3.Controls.Add(Me.lblMoveOn)
            Me.GroupBox3.Controls.Add(Me.btnMoveOn)
            Me.GroupBox3.Controls.Add(Me.btnRetakeLevel)
            Me.GroupBox3.Controls.Add(Me.cboLevel)
            Me.GroupBox3.Controls.Add(Me.btnExit)
            Me.GroupBox3.Controls.Add(Me.btnRetakeTest)
            Me.GroupBox3.Controls.Add(Me.lblRetakeTestInfo)
            Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.GroupBox3.Location = New System.Drawing.Point(16, 352)
            Me.GroupBox3.Name = "GroupBox3"
            Me.GroupBox3.Size = New System.Drawing.Size(368, 128)
            Me.GroupBox3.TabIndex = 2
            Me.GroupBox3.TabStop = False
            Me.GroupBox3.Text = "Next Steps"
            '
            'lblRetakeLevelInfo
            '
            Me.lblRetakeLevelInfo.Location = New System.Drawing.Point(112, 24)
            Me.lblRetakeLevelInfo.Name = "lblRetakeLevelInfo"
            Me.lblRetakeLevelInfo.Size = New System.Drawing.Size(240, 48)
            Me.lblRetakeLevelInfo.TabIndex = 5
            Me.lblRetakeLevelInfo.Text = "You have passed the finals for the Test.  Select a level and click Retake to take" & _
            " the Test again.  Click Exit to exit AppName"
            '
            'lblNextBtnInfo
            '
            Me.lblNextBtnInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.lblNextBtnInfo.Location = New System.Drawing.Point(112, 80)
            Me.lblNextBtnInfo.Name = "lblNextBtnInfo"
            Me.lblNextBtnInfo.Size = New System.Drawing.Size(240, 32)
            Me.lblNextBtnInfo.TabIndex = 3
            Me.lblNextBtnInfo.Text = "Click this button to begin taking your next Test level."
            '
            'lblNextLevelInfo
            '
            Me.lblNextLevelInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.lblNextLevelInfo.Location = New System.Drawing.Point(112, 24)
            Me.lblNextLevelInfo.Name = "lblNextLevelInfo"
            Me.lblNextLevelInfo.Size = New System.Drawing.Size(240, 32)
            Me.lblNextLevelInfo.TabIndex = 1
            Me.lblNextLevelInfo.Text = "You have passed the current Test level.  This is your next Test level."
            '
            'lblRetakeTestInfo
            '
            Me.lblRetakeTestInfo.Location = New System.Drawing.Point(112, 80)
            Me.lblRetakeTestInfo.Name = "lblRetakeTestInfo"
            Me.lblRetakeTestInfo.Size = New System.Drawing.Size(240, 32)
            Me.lblRetakeTestInfo.TabIndex = 9
            Me.lblRetakeTestInfo.Text = "You have not passed the current Test level.  Click Retake to try again."
            '
            'fclsReportTest
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(400, 494)
            Me.ControlBox = False
            Me.Controls.Add(Me.GroupBox3)
            Me.Controls.Add(Me.GroupBox2)
            Me.Controls.Add(Me.GroupBox1)
            Me.ForeColor = System.Drawing.Color.Black
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.Name = "fclsReportTest"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "AppName - Final Report Card"
            Me.TopMost = True
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox2.ResumeLayout(False)
            Me.GroupBox3.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

    End Class

End Namespace
