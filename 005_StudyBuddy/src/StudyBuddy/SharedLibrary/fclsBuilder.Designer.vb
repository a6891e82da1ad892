Namespace StudyBuddy.SharedLibrary
Partial Class fclsBuilder

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnListenAudio As System.Windows.Forms.Button
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents btnPicture As System.Windows.Forms.Button
    Friend WithEvents btnAudio As System.Windows.Forms.Button
    Friend WithEvents btnVideo As System.Windows.Forms.Button
    Friend WithEvents btnHintVideo As System.Windows.Forms.Button
    Friend WithEvents btnHintAudio As System.Windows.Forms.Button
    Friend WithEvents btnHintPicture As System.Windows.Forms.Button
    Friend WithEvents flash As AxShockwaveFlashObjects.AxShockwaveFlash
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents lblQuestionFont As System.Windows.Forms.Label
    Friend WithEvents txtQuestion As System.Windows.Forms.TextBox
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents mnuHelpIndex As System.Windows.Forms.MenuItem
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents txtHint1 As System.Windows.Forms.TextBox
    Friend WithEvents mnuHelpSearch As System.Windows.Forms.MenuItem
    Friend WithEvents nudQuestionFont As System.Windows.Forms.NumericUpDown
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents lboModule As System.Windows.Forms.ListBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents txtWeb As System.Windows.Forms.TextBox
    Friend WithEvents btnViewPicture As System.Windows.Forms.Button
    Friend WithEvents chkAnswersRotate As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtHint3 As System.Windows.Forms.TextBox
    Friend WithEvents lboQuestion As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtHint2 As System.Windows.Forms.TextBox
    Friend WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
    Friend WithEvents hlpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents mnuDeleteUnit As System.Windows.Forms.MenuItem
    Friend WithEvents gbQuestions As System.Windows.Forms.GroupBox
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents gbUnit As System.Windows.Forms.GroupBox
    Friend WithEvents btnWatchMovie As System.Windows.Forms.Button
    Friend WithEvents mnuQuestion As System.Windows.Forms.MenuItem
    Friend WithEvents mnuQuestionAdd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuModuleAdd As System.Windows.Forms.MenuItem
    Friend WithEvents gbQuestion As System.Windows.Forms.GroupBox
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents AnswerControlIn1 As StudyBuddy.ControlLibrary.AnswerControlIn
    Friend WithEvents gbAnswers As System.Windows.Forms.GroupBox
    Friend WithEvents mnuTest As System.Windows.Forms.MenuItem
    Friend WithEvents gbHints As System.Windows.Forms.GroupBox
    Friend WithEvents btnAddModule As System.Windows.Forms.Button
    Friend WithEvents mnuModule As System.Windows.Forms.MenuItem
    Friend WithEvents btnAddQuestion As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mnuTestCreator As System.Windows.Forms.MenuItem
    Friend WithEvents mnuModuleEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuQuestionDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(fclsBuilder))
        Me.lboModule = New System.Windows.Forms.ListBox
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.lboQuestion = New System.Windows.Forms.ListBox
        Me.txtQuestion = New System.Windows.Forms.TextBox
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFileExit = New System.Windows.Forms.MenuItem
        Me.mnuTest = New System.Windows.Forms.MenuItem
        Me.mnuTestCreator = New System.Windows.Forms.MenuItem
        Me.mnuModule = New System.Windows.Forms.MenuItem
        Me.mnuModuleAdd = New System.Windows.Forms.MenuItem
        Me.mnuModuleEdit = New System.Windows.Forms.MenuItem
        Me.mnuDeleteUnit = New System.Windows.Forms.MenuItem
        Me.mnuQuestion = New System.Windows.Forms.MenuItem
        Me.mnuQuestionAdd = New System.Windows.Forms.MenuItem
        Me.mnuQuestionDelete = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelpContents = New System.Windows.Forms.MenuItem
        Me.mnuHelpIndex = New System.Windows.Forms.MenuItem
        Me.mnuHelpSearch = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtWeb = New System.Windows.Forms.TextBox
        Me.txtHint3 = New System.Windows.Forms.TextBox
        Me.txtHint2 = New System.Windows.Forms.TextBox
        Me.txtHint1 = New System.Windows.Forms.TextBox
        Me.btnHintVideo = New System.Windows.Forms.Button
        Me.btnHintAudio = New System.Windows.Forms.Button
        Me.btnHintPicture = New System.Windows.Forms.Button
        Me.lblType = New System.Windows.Forms.Label
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.nudQuestionFont = New System.Windows.Forms.NumericUpDown
        Me.lblQuestionFont = New System.Windows.Forms.Label
        Me.chkAnswersRotate = New System.Windows.Forms.CheckBox
        Me.btnPicture = New System.Windows.Forms.Button
        Me.btnAudio = New System.Windows.Forms.Button
        Me.btnVideo = New System.Windows.Forms.Button
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog
        Me.hlpProvider = New System.Windows.Forms.HelpProvider
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnViewPicture = New System.Windows.Forms.Button
        Me.btnListenAudio = New System.Windows.Forms.Button
        Me.btnWatchMovie = New System.Windows.Forms.Button
        Me.flash = New AxShockwaveFlashObjects.AxShockwaveFlash
        Me.btnAddQuestion = New System.Windows.Forms.Button
        Me.btnAddModule = New System.Windows.Forms.Button
        Me.AnswerControlIn1 = New StudyBuddy.ControlLibrary.AnswerControlIn
        Me.gbHints = New System.Windows.Forms.GroupBox
        Me.gbAnswers = New System.Windows.Forms.GroupBox
        Me.gbUnit = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.gbQuestions = New System.Windows.Forms.GroupBox
        Me.gbQuestion = New System.Windows.Forms.GroupBox
        Me.btnDone = New System.Windows.Forms.Button
        CType(Me.nudQuestionFont, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbHints.SuspendLayout()
        Me.gbUnit.SuspendLayout()
        Me.gbQuestions.SuspendLayout()
        Me.gbQuestion.SuspendLayout()
        Me.SuspendLayout()
        '
        'lboModule
        '
        Me.lboModule.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.lboModule.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lboModule.Location = New System.Drawing.Point(16, 64)
        Me.lboModule.Name = "lboModule"
        Me.lboModule.Size = New System.Drawing.Size(168, 56)
        Me.lboModule.TabIndex = 2
        '
        'cboCategory
        '
        Me.cboCategory.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCategory.Location = New System.Drawing.Point(16, 24)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(168, 21)
        Me.cboCategory.TabIndex = 0
        '
        'lboQuestion
        '
        Me.lboQuestion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lboQuestion.Location = New System.Drawing.Point(16, 24)
        Me.lboQuestion.Name = "lboQuestion"
        Me.lboQuestion.Size = New System.Drawing.Size(408, 95)
        Me.lboQuestion.TabIndex = 0
        '
        'txtQuestion
        '
        Me.txtQuestion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuestion.Location = New System.Drawing.Point(16, 16)
        Me.txtQuestion.Name = "txtQuestion"
        Me.txtQuestion.Size = New System.Drawing.Size(744, 20)
        Me.txtQuestion.TabIndex = 0
        Me.txtQuestion.Text = ""
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuTest, Me.mnuModule, Me.mnuQuestion, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileExit})
        Me.mnuFile.Text = "&File"
        Me.mnuFile.Visible = False
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 0
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuTest
        '
        Me.mnuTest.Index = 1
        Me.mnuTest.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTestCreator})
        Me.mnuTest.Text = "&Test"
        '
        'mnuTestCreator
        '
        Me.mnuTestCreator.Index = 0
        Me.mnuTestCreator.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.mnuTestCreator.Text = "Test &Creator"
        '
        'mnuModule
        '
        Me.mnuModule.Index = 2
        Me.mnuModule.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuModuleAdd, Me.mnuModuleEdit, Me.mnuDeleteUnit})
        Me.mnuModule.Text = "&Module"
        '
        'mnuModuleAdd
        '
        Me.mnuModuleAdd.Index = 0
        Me.mnuModuleAdd.Text = "&Create"
        '
        'mnuModuleEdit
        '
        Me.mnuModuleEdit.Index = 1
        Me.mnuModuleEdit.Text = "&Edit"
        Me.mnuModuleEdit.Visible = False
        '
        'mnuDeleteUnit
        '
        Me.mnuDeleteUnit.Index = 2
        Me.mnuDeleteUnit.Text = "&Delete"
        '
        'mnuQuestion
        '
        Me.mnuQuestion.Index = 3
        Me.mnuQuestion.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuQuestionAdd, Me.mnuQuestionDelete})
        Me.mnuQuestion.Text = "&Question"
        '
        'mnuQuestionAdd
        '
        Me.mnuQuestionAdd.Index = 0
        Me.mnuQuestionAdd.Text = "&Add"
        '
        'mnuQuestionDelete
        '
        Me.mnuQuestionDelete.Index = 1
        Me.mnuQuestionDelete.Text = "&Delete"
        Me.mnuQuestionDelete.Visible = False
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 4
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpContents, Me.mnuHelpIndex, Me.mnuHelpSearch, Me.MenuItem4, Me.mnuHelpAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Index = 0
        Me.mnuHelpContents.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.mnuHelpContents.Text = "Contents"
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Index = 1
        Me.mnuHelpIndex.Text = "Index"
        '
        'mnuHelpSearch
        '
        Me.mnuHelpSearch.Index = 2
        Me.mnuHelpSearch.Text = "Search"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "-"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 4
        Me.mnuHelpAbout.Text = "&About"
        '
        'Label11
        '
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Location = New System.Drawing.Point(16, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 16)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Web"
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Location = New System.Drawing.Point(16, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 16)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Hint 3"
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(16, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 16)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Hint 2"
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(16, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Hint 1"
        '
        'txtWeb
        '
        Me.txtWeb.Location = New System.Drawing.Point(64, 112)
        Me.txtWeb.Name = "txtWeb"
        Me.txtWeb.Size = New System.Drawing.Size(696, 20)
        Me.txtWeb.TabIndex = 10
        Me.txtWeb.Text = ""
        '
        'txtHint3
        '
        Me.txtHint3.Location = New System.Drawing.Point(64, 80)
        Me.txtHint3.Name = "txtHint3"
        Me.txtHint3.Size = New System.Drawing.Size(600, 20)
        Me.txtHint3.TabIndex = 7
        Me.txtHint3.Text = ""
        '
        'txtHint2
        '
        Me.txtHint2.Location = New System.Drawing.Point(64, 48)
        Me.txtHint2.Name = "txtHint2"
        Me.txtHint2.Size = New System.Drawing.Size(600, 20)
        Me.txtHint2.TabIndex = 4
        Me.txtHint2.Text = ""
        '
        'txtHint1
        '
        Me.txtHint1.Location = New System.Drawing.Point(64, 16)
        Me.txtHint1.Name = "txtHint1"
        Me.txtHint1.Size = New System.Drawing.Size(600, 20)
        Me.txtHint1.TabIndex = 1
        Me.txtHint1.Text = ""
        '
        'btnHintVideo
        '
        Me.btnHintVideo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHintVideo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHintVideo.Location = New System.Drawing.Point(680, 80)
        Me.btnHintVideo.Name = "btnHintVideo"
        Me.btnHintVideo.Size = New System.Drawing.Size(80, 23)
        Me.btnHintVideo.TabIndex = 8
        Me.btnHintVideo.Text = "Video"
        '
        'btnHintAudio
        '
        Me.btnHintAudio.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHintAudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHintAudio.Location = New System.Drawing.Point(680, 48)
        Me.btnHintAudio.Name = "btnHintAudio"
        Me.btnHintAudio.Size = New System.Drawing.Size(80, 23)
        Me.btnHintAudio.TabIndex = 5
        Me.btnHintAudio.Text = "Audio"
        '
        'btnHintPicture
        '
        Me.btnHintPicture.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHintPicture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHintPicture.Location = New System.Drawing.Point(680, 16)
        Me.btnHintPicture.Name = "btnHintPicture"
        Me.btnHintPicture.Size = New System.Drawing.Size(80, 23)
        Me.btnHintPicture.TabIndex = 2
        Me.btnHintPicture.Text = "Picture"
        '
        'lblType
        '
        Me.lblType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.Location = New System.Drawing.Point(16, 48)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(56, 16)
        Me.lblType.TabIndex = 1
        Me.lblType.Text = "Type:"
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.Items.AddRange(New Object() {"Multiple Choice", "True/False", "Yes/No", "Fill In The Blank", "Spelling", "Multiple Pictures", "Bible Verse"})
        Me.cboType.Location = New System.Drawing.Point(72, 48)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(121, 21)
        Me.cboType.TabIndex = 2
        '
        'nudQuestionFont
        '
        Me.nudQuestionFont.Location = New System.Drawing.Point(256, 48)
        Me.nudQuestionFont.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudQuestionFont.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudQuestionFont.Name = "nudQuestionFont"
        Me.nudQuestionFont.Size = New System.Drawing.Size(46, 20)
        Me.nudQuestionFont.TabIndex = 4
        Me.nudQuestionFont.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'lblQuestionFont
        '
        Me.lblQuestionFont.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblQuestionFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuestionFont.Location = New System.Drawing.Point(200, 48)
        Me.lblQuestionFont.Name = "lblQuestionFont"
        Me.lblQuestionFont.Size = New System.Drawing.Size(56, 21)
        Me.lblQuestionFont.TabIndex = 3
        Me.lblQuestionFont.Text = "Font Size:"
        '
        'chkAnswersRotate
        '
        Me.chkAnswersRotate.Checked = True
        Me.chkAnswersRotate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAnswersRotate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAnswersRotate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAnswersRotate.Location = New System.Drawing.Point(312, 48)
        Me.chkAnswersRotate.Name = "chkAnswersRotate"
        Me.chkAnswersRotate.Size = New System.Drawing.Size(104, 21)
        Me.chkAnswersRotate.TabIndex = 5
        Me.chkAnswersRotate.Text = "Answers Rotate"
        '
        'btnPicture
        '
        Me.btnPicture.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPicture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPicture.Location = New System.Drawing.Point(440, 48)
        Me.btnPicture.Name = "btnPicture"
        Me.btnPicture.Size = New System.Drawing.Size(80, 23)
        Me.btnPicture.TabIndex = 6
        Me.btnPicture.Text = "Picture"
        '
        'btnAudio
        '
        Me.btnAudio.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAudio.Location = New System.Drawing.Point(552, 48)
        Me.btnAudio.Name = "btnAudio"
        Me.btnAudio.Size = New System.Drawing.Size(80, 23)
        Me.btnAudio.TabIndex = 8
        Me.btnAudio.Text = "Audio"
        '
        'btnVideo
        '
        Me.btnVideo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnVideo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVideo.Location = New System.Drawing.Point(656, 48)
        Me.btnVideo.Name = "btnVideo"
        Me.btnVideo.Size = New System.Drawing.Size(80, 23)
        Me.btnVideo.TabIndex = 10
        Me.btnVideo.Text = "Video"
        Me.btnVideo.Visible = False
        '
        'dlgOpenFile
        '
        Me.dlgOpenFile.RestoreDirectory = True
        '
        'btnViewPicture
        '
        Me.btnViewPicture.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnViewPicture.Location = New System.Drawing.Point(520, 48)
        Me.btnViewPicture.Name = "btnViewPicture"
        Me.btnViewPicture.Size = New System.Drawing.Size(18, 23)
        Me.btnViewPicture.TabIndex = 7
        Me.btnViewPicture.Text = "?"
        Me.ttpToolTip.SetToolTip(Me.btnViewPicture, "Click here to see this picture.")
        Me.btnViewPicture.Visible = False
        '
        'btnListenAudio
        '
        Me.btnListenAudio.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnListenAudio.Location = New System.Drawing.Point(632, 48)
        Me.btnListenAudio.Name = "btnListenAudio"
        Me.btnListenAudio.Size = New System.Drawing.Size(18, 23)
        Me.btnListenAudio.TabIndex = 9
        Me.btnListenAudio.Text = "?"
        Me.ttpToolTip.SetToolTip(Me.btnListenAudio, "Click here to listen to this audio file.")
        Me.btnListenAudio.Visible = False
        '
        'btnWatchMovie
        '
        Me.btnWatchMovie.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWatchMovie.Location = New System.Drawing.Point(736, 48)
        Me.btnWatchMovie.Name = "btnWatchMovie"
        Me.btnWatchMovie.Size = New System.Drawing.Size(18, 23)
        Me.btnWatchMovie.TabIndex = 0
        Me.btnWatchMovie.Text = "?"
        Me.btnWatchMovie.Visible = False
        '
        'flash
        '
        Me.flash.Enabled = True
        Me.flash.Location = New System.Drawing.Point(760, 192)
        Me.flash.Name = "flash"
        Me.flash.OcxState = CType(resources.GetObject("flash.OcxState"), System.Windows.Forms.AxHost.State)
        Me.flash.Size = New System.Drawing.Size(34, 22)
        Me.flash.TabIndex = 38
        Me.flash.Visible = False
        '
        'btnAddQuestion
        '
        Me.btnAddQuestion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddQuestion.Location = New System.Drawing.Point(8, 120)
        Me.btnAddQuestion.Name = "btnAddQuestion"
        Me.btnAddQuestion.Size = New System.Drawing.Size(98, 23)
        Me.btnAddQuestion.TabIndex = 0
        Me.btnAddQuestion.Text = "Add Question"
        Me.btnAddQuestion.Visible = False
        '
        'btnAddModule
        '
        Me.btnAddModule.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddModule.Location = New System.Drawing.Point(120, 120)
        Me.btnAddModule.Name = "btnAddModule"
        Me.btnAddModule.Size = New System.Drawing.Size(98, 23)
        Me.btnAddModule.TabIndex = 1
        Me.btnAddModule.Text = "Add Module"
        Me.btnAddModule.Visible = False
        '
        'AnswerControlIn1
        '
        Me.AnswerControlIn1.AutoSave = True
        Me.AnswerControlIn1.CurrentAnswer = Nothing
        Me.AnswerControlIn1.Location = New System.Drawing.Point(8, 16)
        Me.AnswerControlIn1.ModuleVer = Nothing
        Me.AnswerControlIn1.Name = "AnswerControlIn1"
        Me.AnswerControlIn1.Question = Nothing
        Me.AnswerControlIn1.Size = New System.Drawing.Size(760, 144)
        Me.AnswerControlIn1.TabIndex = 0
        '
        'gbHints
        '
        Me.gbHints.Controls.Add(Me.txtHint3)
        Me.gbHints.Controls.Add(Me.txtHint2)
        Me.gbHints.Controls.Add(Me.txtHint1)
        Me.gbHints.Controls.Add(Me.btnHintVideo)
        Me.gbHints.Controls.Add(Me.Label11)
        Me.gbHints.Controls.Add(Me.Label10)
        Me.gbHints.Controls.Add(Me.Label9)
        Me.gbHints.Controls.Add(Me.btnHintAudio)
        Me.gbHints.Controls.Add(Me.Label8)
        Me.gbHints.Controls.Add(Me.txtWeb)
        Me.gbHints.Controls.Add(Me.btnHintPicture)
        Me.gbHints.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbHints.Location = New System.Drawing.Point(8, 416)
        Me.gbHints.Name = "gbHints"
        Me.gbHints.Size = New System.Drawing.Size(776, 144)
        Me.gbHints.TabIndex = 4
        Me.gbHints.TabStop = False
        Me.gbHints.Text = "Hints"
        '
        'gbAnswers
        '
        Me.gbAnswers.Controls.Add(Me.AnswerControlIn1)
        Me.gbAnswers.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbAnswers.Location = New System.Drawing.Point(8, 240)
        Me.gbAnswers.Name = "gbAnswers"
        Me.gbAnswers.Size = New System.Drawing.Size(776, 168)
        Me.gbAnswers.TabIndex = 3
        Me.gbAnswers.TabStop = False
        Me.gbAnswers.Text = "Answers"
        '
        'gbUnit
        '
        Me.gbUnit.Controls.Add(Me.Label2)
        Me.gbUnit.Controls.Add(Me.Label1)
        Me.gbUnit.Controls.Add(Me.lboModule)
        Me.gbUnit.Controls.Add(Me.cboCategory)
        Me.gbUnit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbUnit.Location = New System.Drawing.Point(8, 8)
        Me.gbUnit.Name = "gbUnit"
        Me.gbUnit.Size = New System.Drawing.Size(320, 136)
        Me.gbUnit.TabIndex = 0
        Me.gbUnit.TabStop = False
        Me.gbUnit.Text = "Select Module"
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(208, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 40)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Select a Module to edit."
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(208, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select a Category."
        '
        'gbQuestions
        '
        Me.gbQuestions.Controls.Add(Me.lboQuestion)
        Me.gbQuestions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbQuestions.Location = New System.Drawing.Point(344, 8)
        Me.gbQuestions.Name = "gbQuestions"
        Me.gbQuestions.Size = New System.Drawing.Size(440, 136)
        Me.gbQuestions.TabIndex = 1
        Me.gbQuestions.TabStop = False
        Me.gbQuestions.Text = "Module Questions"
        '
        'gbQuestion
        '
        Me.gbQuestion.Controls.Add(Me.lblType)
        Me.gbQuestion.Controls.Add(Me.cboType)
        Me.gbQuestion.Controls.Add(Me.nudQuestionFont)
        Me.gbQuestion.Controls.Add(Me.btnViewPicture)
        Me.gbQuestion.Controls.Add(Me.btnListenAudio)
        Me.gbQuestion.Controls.Add(Me.btnWatchMovie)
        Me.gbQuestion.Controls.Add(Me.lblQuestionFont)
        Me.gbQuestion.Controls.Add(Me.txtQuestion)
        Me.gbQuestion.Controls.Add(Me.chkAnswersRotate)
        Me.gbQuestion.Controls.Add(Me.btnPicture)
        Me.gbQuestion.Controls.Add(Me.btnAudio)
        Me.gbQuestion.Controls.Add(Me.btnVideo)
        Me.gbQuestion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.gbQuestion.Location = New System.Drawing.Point(8, 152)
        Me.gbQuestion.Name = "gbQuestion"
        Me.gbQuestion.Size = New System.Drawing.Size(776, 80)
        Me.gbQuestion.TabIndex = 2
        Me.gbQuestion.TabStop = False
        Me.gbQuestion.Text = "Question"
        '
        'btnDone
        '
        Me.btnDone.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDone.Location = New System.Drawing.Point(704, 576)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(80, 24)
        Me.btnDone.TabIndex = 39
        Me.btnDone.Text = "&Done"
        '
        'fclsBuilder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(794, 611)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.gbQuestion)
        Me.Controls.Add(Me.gbQuestions)
        Me.Controls.Add(Me.gbUnit)
        Me.Controls.Add(Me.gbAnswers)
        Me.Controls.Add(Me.gbHints)
        Me.Controls.Add(Me.flash)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.hlpProvider.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.MaximizeBox = False
        Me.Menu = Me.mnuMain
        Me.MinimizeBox = False
        Me.Name = "fclsBuilder"
        Me.hlpProvider.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AppName - Module Creator"
        CType(Me.nudQuestionFont, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbHints.ResumeLayout(False)
        Me.gbUnit.ResumeLayout(False)
        Me.gbQuestions.ResumeLayout(False)
        Me.gbQuestion.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
