Partial Class FillInTheBlankOut
    Inherits AnswerControlOut

    Friend WithEvents txtAnswer As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtAnswer = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtAnswer
        '
        Me.txtAnswer.Location = New System.Drawing.Point(0, 0)
        Me.txtAnswer.Name = "txtAnswer"
        Me.txtAnswer.Size = New System.Drawing.Size(240, 20)
        Me.txtAnswer.TabIndex = 0
        '
        'FillInTheBlankOut
        '
        Me.Controls.Add(Me.txtAnswer)
        Me.Name = "FillInTheBlankOut"
        Me.ResumeLayout(False)

    End Sub

End Class
