Partial Class AnswerListIn
    Inherits BaseAnswerControlIn

    Friend WithEvents lboAnswers As System.Windows.Forms.ListBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblAnswer As System.Windows.Forms.Label
    Friend WithEvents txtAnswer As System.Windows.Forms.TextBox
    Friend WithEvents chkCorrect As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrueFalse As System.Windows.Forms.CheckBox
    Friend WithEvents chkNumeric As System.Windows.Forms.CheckBox
    Friend WithEvents chkIgnoreCaps As System.Windows.Forms.CheckBox
    Friend WithEvents lblDefinition As System.Windows.Forms.Label
    Friend WithEvents txtDefinition As System.Windows.Forms.TextBox
    Friend WithEvents lblSentence As System.Windows.Forms.Label
    Friend WithEvents txtSentence As System.Windows.Forms.TextBox
    Friend WithEvents lblFunFact As System.Windows.Forms.Label
    Friend WithEvents txtFunFact As System.Windows.Forms.TextBox
    Friend WithEvents lblFunFactIncorrect As System.Windows.Forms.Label
    Friend WithEvents txtFunFactIncorrect As System.Windows.Forms.TextBox
    Friend WithEvents lblVerse As System.Windows.Forms.Label
    Friend WithEvents cboBook As System.Windows.Forms.ComboBox
    Friend WithEvents nudChapter As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudVerse As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnPicture As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lboAnswers = New System.Windows.Forms.ListBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.lblAnswer = New System.Windows.Forms.Label
        Me.txtAnswer = New System.Windows.Forms.TextBox
        Me.chkCorrect = New System.Windows.Forms.CheckBox
        Me.chkTrueFalse = New System.Windows.Forms.CheckBox
        Me.chkNumeric = New System.Windows.Forms.CheckBox
        Me.chkIgnoreCaps = New System.Windows.Forms.CheckBox
        Me.lblDefinition = New System.Windows.Forms.Label
        Me.txtDefinition = New System.Windows.Forms.TextBox
        Me.lblSentence = New System.Windows.Forms.Label
        Me.txtSentence = New System.Windows.Forms.TextBox
        Me.lblFunFact = New System.Windows.Forms.Label
        Me.txtFunFact = New System.Windows.Forms.TextBox
        Me.lblFunFactIncorrect = New System.Windows.Forms.Label
        Me.txtFunFactIncorrect = New System.Windows.Forms.TextBox
        Me.lblVerse = New System.Windows.Forms.Label
        Me.cboBook = New System.Windows.Forms.ComboBox
        Me.nudChapter = New System.Windows.Forms.NumericUpDown
        Me.nudVerse = New System.Windows.Forms.NumericUpDown
        Me.btnPicture = New System.Windows.Forms.Button
        CType(Me.nudChapter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVerse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lboAnswers
        '
        Me.lboAnswers.Location = New System.Drawing.Point(0, 0)
        Me.lboAnswers.Name = "lboAnswers"
        Me.lboAnswers.Size = New System.Drawing.Size(184, 108)
        Me.lboAnswers.TabIndex = 0
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(0, 116)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(88, 23)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "Add"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(96, 116)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(88, 23)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "Delete"
        '
        'lblAnswer
        '
        Me.lblAnswer.Location = New System.Drawing.Point(192, 3)
        Me.lblAnswer.Name = "lblAnswer"
        Me.lblAnswer.Size = New System.Drawing.Size(80, 16)
        Me.lblAnswer.Text = "Answer:"
        '
        'txtAnswer
        '
        Me.txtAnswer.Location = New System.Drawing.Point(272, 0)
        Me.txtAnswer.Name = "txtAnswer"
        Me.txtAnswer.Size = New System.Drawing.Size(200, 20)
        Me.txtAnswer.TabIndex = 3
        '
        'chkCorrect
        '
        Me.chkCorrect.Location = New System.Drawing.Point(272, 24)
        Me.chkCorrect.Name = "chkCorrect"
        Me.chkCorrect.Size = New System.Drawing.Size(100, 20)
        Me.chkCorrect.TabIndex = 4
        Me.chkCorrect.Text = "Correct"
        '
        'chkTrueFalse
        '
        Me.chkTrueFalse.Location = New System.Drawing.Point(272, 24)
        Me.chkTrueFalse.Name = "chkTrueFalse"
        Me.chkTrueFalse.Size = New System.Drawing.Size(200, 20)
        Me.chkTrueFalse.TabIndex = 5
        Me.chkTrueFalse.Text = "Answer is True"
        '
        'chkNumeric
        '
        Me.chkNumeric.Location = New System.Drawing.Point(272, 48)
        Me.chkNumeric.Name = "chkNumeric"
        Me.chkNumeric.Size = New System.Drawing.Size(100, 20)
        Me.chkNumeric.TabIndex = 6
        Me.chkNumeric.Text = "Numbers only"
        '
        'chkIgnoreCaps
        '
        Me.chkIgnoreCaps.Location = New System.Drawing.Point(376, 48)
        Me.chkIgnoreCaps.Name = "chkIgnoreCaps"
        Me.chkIgnoreCaps.Size = New System.Drawing.Size(100, 20)
        Me.chkIgnoreCaps.TabIndex = 7
        Me.chkIgnoreCaps.Text = "Ignore capitals"
        '
        'lblDefinition
        '
        Me.lblDefinition.Location = New System.Drawing.Point(192, 75)
        Me.lblDefinition.Name = "lblDefinition"
        Me.lblDefinition.Size = New System.Drawing.Size(80, 16)
        Me.lblDefinition.Text = "Definition:"
        '
        'txtDefinition
        '
        Me.txtDefinition.Location = New System.Drawing.Point(272, 72)
        Me.txtDefinition.Name = "txtDefinition"
        Me.txtDefinition.Size = New System.Drawing.Size(200, 20)
        Me.txtDefinition.TabIndex = 8
        '
        'lblSentence
        '
        Me.lblSentence.Location = New System.Drawing.Point(192, 99)
        Me.lblSentence.Name = "lblSentence"
        Me.lblSentence.Size = New System.Drawing.Size(80, 16)
        Me.lblSentence.Text = "Sentence:"
        '
        'txtSentence
        '
        Me.txtSentence.Location = New System.Drawing.Point(272, 96)
        Me.txtSentence.Name = "txtSentence"
        Me.txtSentence.Size = New System.Drawing.Size(200, 20)
        Me.txtSentence.TabIndex = 9
        '
        'lblFunFact
        '
        Me.lblFunFact.Location = New System.Drawing.Point(480, 3)
        Me.lblFunFact.Name = "lblFunFact"
        Me.lblFunFact.Size = New System.Drawing.Size(96, 16)
        Me.lblFunFact.Text = "Fun fact:"
        '
        'txtFunFact
        '
        Me.txtFunFact.Location = New System.Drawing.Point(576, 0)
        Me.txtFunFact.Multiline = True
        Me.txtFunFact.Name = "txtFunFact"
        Me.txtFunFact.Size = New System.Drawing.Size(184, 44)
        Me.txtFunFact.TabIndex = 10
        '
        'lblFunFactIncorrect
        '
        Me.lblFunFactIncorrect.Location = New System.Drawing.Point(480, 51)
        Me.lblFunFactIncorrect.Name = "lblFunFactIncorrect"
        Me.lblFunFactIncorrect.Size = New System.Drawing.Size(96, 16)
        Me.lblFunFactIncorrect.Text = "Fun fact if wrong:"
        '
        'txtFunFactIncorrect
        '
        Me.txtFunFactIncorrect.Location = New System.Drawing.Point(576, 48)
        Me.txtFunFactIncorrect.Multiline = True
        Me.txtFunFactIncorrect.Name = "txtFunFactIncorrect"
        Me.txtFunFactIncorrect.Size = New System.Drawing.Size(184, 44)
        Me.txtFunFactIncorrect.TabIndex = 11
        '
        'lblVerse
        '
        Me.lblVerse.Location = New System.Drawing.Point(480, 99)
        Me.lblVerse.Name = "lblVerse"
        Me.lblVerse.Size = New System.Drawing.Size(96, 16)
        Me.lblVerse.Text = "Book, chapter, verse:"
        '
        'cboBook
        '
        Me.cboBook.DisplayMember = "Book"
        Me.cboBook.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBook.Location = New System.Drawing.Point(576, 96)
        Me.cboBook.Name = "cboBook"
        Me.cboBook.Size = New System.Drawing.Size(88, 21)
        Me.cboBook.TabIndex = 12
        '
        'nudChapter
        '
        Me.nudChapter.Location = New System.Drawing.Point(668, 96)
        Me.nudChapter.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudChapter.Name = "nudChapter"
        Me.nudChapter.Size = New System.Drawing.Size(44, 20)
        Me.nudChapter.TabIndex = 13
        '
        'nudVerse
        '
        Me.nudVerse.Location = New System.Drawing.Point(716, 96)
        Me.nudVerse.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudVerse.Name = "nudVerse"
        Me.nudVerse.Size = New System.Drawing.Size(44, 20)
        Me.nudVerse.TabIndex = 14
        '
        'btnPicture
        '
        Me.btnPicture.Location = New System.Drawing.Point(576, 120)
        Me.btnPicture.Name = "btnPicture"
        Me.btnPicture.Size = New System.Drawing.Size(184, 23)
        Me.btnPicture.TabIndex = 15
        '
        'AnswerListIn
        '
        Me.Controls.Add(Me.lboAnswers)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.lblAnswer)
        Me.Controls.Add(Me.txtAnswer)
        Me.Controls.Add(Me.chkCorrect)
        Me.Controls.Add(Me.chkTrueFalse)
        Me.Controls.Add(Me.chkNumeric)
        Me.Controls.Add(Me.chkIgnoreCaps)
        Me.Controls.Add(Me.lblDefinition)
        Me.Controls.Add(Me.txtDefinition)
        Me.Controls.Add(Me.lblSentence)
        Me.Controls.Add(Me.txtSentence)
        Me.Controls.Add(Me.lblFunFact)
        Me.Controls.Add(Me.txtFunFact)
        Me.Controls.Add(Me.lblFunFactIncorrect)
        Me.Controls.Add(Me.txtFunFactIncorrect)
        Me.Controls.Add(Me.lblVerse)
        Me.Controls.Add(Me.cboBook)
        Me.Controls.Add(Me.nudChapter)
        Me.Controls.Add(Me.nudVerse)
        Me.Controls.Add(Me.btnPicture)
        Me.Name = "AnswerListIn"
        Me.Size = New System.Drawing.Size(760, 144)
        CType(Me.nudChapter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVerse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
