Partial Class SpellingOut
    Inherits AnswerControlOut

    Friend WithEvents lblDefinition As System.Windows.Forms.Label
    Friend WithEvents lblSentence As System.Windows.Forms.Label
    Friend WithEvents txtAnswer As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblDefinition = New System.Windows.Forms.Label
        Me.lblSentence = New System.Windows.Forms.Label
        Me.txtAnswer = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblDefinition
        '
        Me.lblDefinition.Location = New System.Drawing.Point(0, 0)
        Me.lblDefinition.Name = "lblDefinition"
        Me.lblDefinition.Size = New System.Drawing.Size(324, 40)
        '
        'lblSentence
        '
        Me.lblSentence.Location = New System.Drawing.Point(0, 44)
        Me.lblSentence.Name = "lblSentence"
        Me.lblSentence.Size = New System.Drawing.Size(324, 40)
        '
        'txtAnswer
        '
        Me.txtAnswer.Location = New System.Drawing.Point(0, 88)
        Me.txtAnswer.Name = "txtAnswer"
        Me.txtAnswer.Size = New System.Drawing.Size(240, 20)
        Me.txtAnswer.TabIndex = 0
        '
        'SpellingOut
        '
        Me.Controls.Add(Me.lblDefinition)
        Me.Controls.Add(Me.lblSentence)
        Me.Controls.Add(Me.txtAnswer)
        Me.Name = "SpellingOut"
        Me.ResumeLayout(False)

    End Sub

End Class
