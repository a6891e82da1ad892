Partial Class BooleanOut
    Inherits AnswerControlOut

    Friend WithEvents rdoTrue As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFalse As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.rdoTrue = New System.Windows.Forms.RadioButton
        Me.rdoFalse = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'rdoTrue
        '
        Me.rdoTrue.Location = New System.Drawing.Point(0, 0)
        Me.rdoTrue.Name = "rdoTrue"
        Me.rdoTrue.Size = New System.Drawing.Size(160, 24)
        Me.rdoTrue.TabIndex = 0
        Me.rdoTrue.Text = "True"
        '
        'rdoFalse
        '
        Me.rdoFalse.Location = New System.Drawing.Point(0, 24)
        Me.rdoFalse.Name = "rdoFalse"
        Me.rdoFalse.Size = New System.Drawing.Size(160, 24)
        Me.rdoFalse.TabIndex = 1
        Me.rdoFalse.Text = "False"
        '
        'BooleanOut
        '
        Me.Controls.Add(Me.rdoTrue)
        Me.Controls.Add(Me.rdoFalse)
        Me.Name = "BooleanOut"
        Me.ResumeLayout(False)

    End Sub

End Class
