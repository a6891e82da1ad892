Partial Class BibleVerseOut
    Inherits AnswerControlOut

    Friend WithEvents lblVerse As System.Windows.Forms.Label
    Friend WithEvents cboBook As System.Windows.Forms.ComboBox
    Friend WithEvents nudChapter As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudVerse As System.Windows.Forms.NumericUpDown

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblVerse = New System.Windows.Forms.Label
        Me.cboBook = New System.Windows.Forms.ComboBox
        Me.nudChapter = New System.Windows.Forms.NumericUpDown
        Me.nudVerse = New System.Windows.Forms.NumericUpDown
        CType(Me.nudChapter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVerse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVerse
        '
        Me.lblVerse.Location = New System.Drawing.Point(0, 0)
        Me.lblVerse.Name = "lblVerse"
        Me.lblVerse.Size = New System.Drawing.Size(288, 16)
        Me.lblVerse.Text = "Book, chapter and verse:"
        '
        'cboBook
        '
        Me.cboBook.DisplayMember = "Book"
        Me.cboBook.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBook.Location = New System.Drawing.Point(0, 20)
        Me.cboBook.Name = "cboBook"
        Me.cboBook.Size = New System.Drawing.Size(160, 21)
        Me.cboBook.TabIndex = 0
        '
        'nudChapter
        '
        Me.nudChapter.Location = New System.Drawing.Point(168, 20)
        Me.nudChapter.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudChapter.Name = "nudChapter"
        Me.nudChapter.Size = New System.Drawing.Size(56, 20)
        Me.nudChapter.TabIndex = 1
        '
        'nudVerse
        '
        Me.nudVerse.Location = New System.Drawing.Point(232, 20)
        Me.nudVerse.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudVerse.Name = "nudVerse"
        Me.nudVerse.Size = New System.Drawing.Size(56, 20)
        Me.nudVerse.TabIndex = 2
        '
        'BibleVerseOut
        '
        Me.Controls.Add(Me.lblVerse)
        Me.Controls.Add(Me.cboBook)
        Me.Controls.Add(Me.nudChapter)
        Me.Controls.Add(Me.nudVerse)
        Me.Name = "BibleVerseOut"
        CType(Me.nudChapter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVerse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
