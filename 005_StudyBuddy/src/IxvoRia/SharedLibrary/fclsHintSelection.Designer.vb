Namespace IxvoRia.SharedLibrary

Partial Class fclsHintSelection
    Inherits StudyBuddyForm

    Friend WithEvents lblPenaltyWarning As Label
    Friend WithEvents lblTitle As Label
    Friend WithEvents lblPointValue As Label
    Friend WithEvents lblTextHint3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTextHint2 As System.Windows.Forms.Label
    Friend WithEvents TimerClose As System.Timers.Timer
    Friend WithEvents lblVideoHint As System.Windows.Forms.Label
    Friend WithEvents picPictureHint As System.Windows.Forms.PictureBox
    Friend WithEvents lblTextHint1 As System.Windows.Forms.Label
    Friend WithEvents lblAudioHint As System.Windows.Forms.Label
    Friend WithEvents mmccontrol As AxMCI.AxMMControl
    Friend WithEvents lblWebHint As System.Windows.Forms.Label
    Friend WithEvents lblTextHint As System.Windows.Forms.Label
    Friend WithEvents lblShowPicture As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(fclsHintSelection))
        Me.lblPenaltyWarning = New System.Windows.Forms.Label
        Me.lblPointValue = New System.Windows.Forms.Label
        Me.TimerClose = New System.Timers.Timer
        Me.picPictureHint = New System.Windows.Forms.PictureBox
        Me.lblTextHint3 = New System.Windows.Forms.Label
        Me.lblTextHint2 = New System.Windows.Forms.Label
        Me.lblTextHint1 = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblShowPicture = New System.Windows.Forms.Label
        Me.lblTextHint = New System.Windows.Forms.Label
        Me.lblWebHint = New System.Windows.Forms.Label
        Me.lblAudioHint = New System.Windows.Forms.Label
        Me.lblVideoHint = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.TimerClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPenaltyWarning
        '
        Me.lblPenaltyWarning.BackColor = System.Drawing.Color.Transparent
        Me.lblPenaltyWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPenaltyWarning.ForeColor = System.Drawing.Color.White
        Me.lblPenaltyWarning.Location = New System.Drawing.Point(8, 272)
        Me.lblPenaltyWarning.Name = "lblPenaltyWarning"
        Me.lblPenaltyWarning.Size = New System.Drawing.Size(384, 13)
        Me.lblPenaltyWarning.TabIndex = 24
        Me.lblPenaltyWarning.Text = "Penalty Warning"
        Me.lblPenaltyWarning.Visible = False
        '
        'lblPointValue
        '
        Me.lblPointValue.BackColor = System.Drawing.Color.Transparent
        Me.lblPointValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPointValue.ForeColor = System.Drawing.Color.White
        Me.lblPointValue.Location = New System.Drawing.Point(8, 290)
        Me.lblPointValue.Name = "lblPointValue"
        Me.lblPointValue.Size = New System.Drawing.Size(384, 13)
        Me.lblPointValue.TabIndex = 25
        Me.lblPointValue.Text = "PointValue"
        Me.lblPointValue.Visible = False
        '
        'TimerClose
        '
        Me.TimerClose.Enabled = True
        Me.TimerClose.Interval = 10000
        Me.TimerClose.SynchronizingObject = Me
        '
        'picPictureHint
        '
        Me.picPictureHint.BackColor = System.Drawing.Color.Transparent
        Me.picPictureHint.Location = New System.Drawing.Point(152, 158)
        Me.picPictureHint.Name = "picPictureHint"
        Me.picPictureHint.Size = New System.Drawing.Size(120, 106)
        Me.picPictureHint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPictureHint.TabIndex = 32
        Me.picPictureHint.TabStop = False
        Me.picPictureHint.Visible = False
        '
        'lblTextHint3
        '
        Me.lblTextHint3.BackColor = System.Drawing.Color.White
        Me.lblTextHint3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTextHint3.ForeColor = System.Drawing.Color.Black
        Me.lblTextHint3.Location = New System.Drawing.Point(128, 120)
        Me.lblTextHint3.Name = "lblTextHint3"
        Me.lblTextHint3.Size = New System.Drawing.Size(280, 31)
        Me.lblTextHint3.TabIndex = 33
        Me.lblTextHint3.Text = "Text Hint 3"
        '
        'lblTextHint2
        '
        Me.lblTextHint2.BackColor = System.Drawing.Color.White
        Me.lblTextHint2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTextHint2.ForeColor = System.Drawing.Color.Black
        Me.lblTextHint2.Location = New System.Drawing.Point(128, 80)
        Me.lblTextHint2.Name = "lblTextHint2"
        Me.lblTextHint2.Size = New System.Drawing.Size(280, 31)
        Me.lblTextHint2.TabIndex = 34
        Me.lblTextHint2.Text = "Text Hint 2"
        '
        'lblTextHint1
        '
        Me.lblTextHint1.BackColor = System.Drawing.Color.White
        Me.lblTextHint1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTextHint1.ForeColor = System.Drawing.Color.Black
        Me.lblTextHint1.Location = New System.Drawing.Point(128, 40)
        Me.lblTextHint1.Name = "lblTextHint1"
        Me.lblTextHint1.Size = New System.Drawing.Size(280, 31)
        Me.lblTextHint1.TabIndex = 35
        Me.lblTextHint1.Text = "Text Hint 1"
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.PanEast
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 17.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(8, 4)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(400, 28)
        Me.lblTitle.TabIndex = 36
        '
        'lblShowPicture
        '
        Me.lblShowPicture.BackColor = System.Drawing.Color.Transparent
        Me.lblShowPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblShowPicture.Image = CType(resources.GetObject("lblShowPicture.Image"), System.Drawing.Image)
        Me.lblShowPicture.Location = New System.Drawing.Point(8, 160)
        Me.lblShowPicture.Name = "lblShowPicture"
        Me.lblShowPicture.Size = New System.Drawing.Size(114, 36)
        Me.lblShowPicture.TabIndex = 37
        Me.lblShowPicture.Visible = False
        '
        'lblTextHint
        '
        Me.lblTextHint.BackColor = System.Drawing.Color.Transparent
        Me.lblTextHint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTextHint.Image = CType(resources.GetObject("lblTextHint.Image"), System.Drawing.Image)
        Me.lblTextHint.Location = New System.Drawing.Point(8, 40)
        Me.lblTextHint.Name = "lblTextHint"
        Me.lblTextHint.Size = New System.Drawing.Size(114, 36)
        Me.lblTextHint.TabIndex = 38
        '
        'lblWebHint
        '
        Me.lblWebHint.BackColor = System.Drawing.Color.Transparent
        Me.lblWebHint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblWebHint.Image = CType(resources.GetObject("lblWebHint.Image"), System.Drawing.Image)
        Me.lblWebHint.Location = New System.Drawing.Point(296, 160)
        Me.lblWebHint.Name = "lblWebHint"
        Me.lblWebHint.Size = New System.Drawing.Size(114, 36)
        Me.lblWebHint.TabIndex = 39
        Me.lblWebHint.Visible = False
        '
        'lblAudioHint
        '
        Me.lblAudioHint.BackColor = System.Drawing.Color.Transparent
        Me.lblAudioHint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAudioHint.Image = CType(resources.GetObject("lblAudioHint.Image"), System.Drawing.Image)
        Me.lblAudioHint.Location = New System.Drawing.Point(296, 216)
        Me.lblAudioHint.Name = "lblAudioHint"
        Me.lblAudioHint.Size = New System.Drawing.Size(114, 36)
        Me.lblAudioHint.TabIndex = 40
        Me.lblAudioHint.Visible = False
        '
        'lblVideoHint
        '
        Me.lblVideoHint.BackColor = System.Drawing.Color.Transparent
        Me.lblVideoHint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblVideoHint.Image = CType(resources.GetObject("lblVideoHint.Image"), System.Drawing.Image)
        Me.lblVideoHint.Location = New System.Drawing.Point(8, 216)
        Me.lblVideoHint.Name = "lblVideoHint"
        Me.lblVideoHint.Size = New System.Drawing.Size(114, 36)
        Me.lblVideoHint.TabIndex = 41
        Me.lblVideoHint.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(8, 34)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 1)
        Me.Panel1.TabIndex = 42
        '
        'fclsHintSelection
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(416, 312)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblVideoHint)
        Me.Controls.Add(Me.lblAudioHint)
        Me.Controls.Add(Me.lblWebHint)
        Me.Controls.Add(Me.lblTextHint)
        Me.Controls.Add(Me.lblShowPicture)
        Me.Controls.Add(Me.lblTextHint1)
        Me.Controls.Add(Me.lblTextHint2)
        Me.Controls.Add(Me.lblTextHint3)
        Me.Controls.Add(Me.lblPointValue)
        Me.Controls.Add(Me.lblPenaltyWarning)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.picPictureHint)
        Me.Cursor = System.Windows.Forms.Cursors.PanEast
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "fclsHintSelection"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "AppName - Select Hint"
        Me.TopMost = True
        CType(Me.TimerClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
