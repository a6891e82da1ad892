Partial Class AnswerControlIn
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'AnswerControlIn
        '
        Me.Name = "AnswerControlIn"
        Me.Size = New System.Drawing.Size(760, 144)

    End Sub

End Class
