Namespace StudyBuddy.SharedLibrary
Partial Class fclsAnswer

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblAnswer As System.Windows.Forms.Label
    Friend WithEvents lblCorrect As System.Windows.Forms.Label
    Friend WithEvents TimerClose As System.Timers.Timer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(fclsAnswer))
        Me.lblAnswer = New System.Windows.Forms.Label
        Me.lblCorrect = New System.Windows.Forms.Label
        Me.TimerClose = New System.Timers.Timer
        CType(Me.TimerClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblAnswer
        '
        Me.lblAnswer.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.lblAnswer.Cursor = System.Windows.Forms.Cursors.PanEast
        Me.lblAnswer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblAnswer.ForeColor = System.Drawing.Color.White
        Me.lblAnswer.Location = New System.Drawing.Point(8, 56)
        Me.lblAnswer.Name = "lblAnswer"
        Me.lblAnswer.Size = New System.Drawing.Size(400, 216)
        Me.lblAnswer.TabIndex = 26
        Me.lblAnswer.Text = "Answer Text"
        Me.lblAnswer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblAnswer.UseMnemonic = False
        '
        'lblCorrect
        '
        Me.lblCorrect.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.lblCorrect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCorrect.Font = New System.Drawing.Font("Microsoft Sans Serif", 17.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCorrect.ForeColor = System.Drawing.Color.White
        Me.lblCorrect.Location = New System.Drawing.Point(8, 8)
        Me.lblCorrect.Name = "lblCorrect"
        Me.lblCorrect.Size = New System.Drawing.Size(400, 32)
        Me.lblCorrect.TabIndex = 27
        Me.lblCorrect.Text = "Correct!"
        Me.lblCorrect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimerClose
        '
        Me.TimerClose.Enabled = True
        Me.TimerClose.Interval = 10000
        Me.TimerClose.SynchronizingObject = Me
        '
        'fclsAnswer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(413, 276)
        Me.Controls.Add(Me.lblCorrect)
        Me.Controls.Add(Me.lblAnswer)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "fclsAnswer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        CType(Me.TimerClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
