Partial Class BlankIn
    Inherits BaseAnswerControlIn

    Friend WithEvents Message As System.Windows.Forms.Label
    
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Message = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Message
        '
        Me.Message.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.Message.Location = New System.Drawing.Point(8, 8)
        Me.Message.Name = "Message"
        Me.Message.Size = New System.Drawing.Size(136, 136)
        Me.Message.TabIndex = 0
        '
        'BlankIn
        '
        Me.Controls.Add(Me.Message)
        Me.Name = "BlankIn"
        Me.ResumeLayout(False)

    End Sub

End Class
