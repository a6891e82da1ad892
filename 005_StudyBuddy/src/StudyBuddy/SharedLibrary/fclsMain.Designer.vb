Namespace StudyBuddy.SharedLibrary
Partial Class fclsMain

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

    Friend WithEvents picQuestion As System.Windows.Forms.PictureBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents lblTestName As System.Windows.Forms.Label
    Friend WithEvents lblModuleName As System.Windows.Forms.Label
    Friend WithEvents mnuTrayMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents tmrDelay As System.Windows.Forms.Timer
    Friend WithEvents lblSleepStatus As System.Windows.Forms.Label
    Friend WithEvents tmrWarning As System.Windows.Forms.Timer
    Friend WithEvents lblTestLevel As System.Windows.Forms.Label
    Friend WithEvents flash As AxShockwaveFlashObjects.AxShockwaveFlash
    Friend WithEvents btnSpellingWord As System.Windows.Forms.Button
    Friend WithEvents flashlarge As AxShockwaveFlashObjects.AxShockwaveFlash
    Friend WithEvents tmrFront As System.Windows.Forms.Timer
    Friend WithEvents lblSubmit As System.Windows.Forms.Label
    Friend WithEvents lblBuyTime As System.Windows.Forms.Label
    Friend WithEvents lblHint As System.Windows.Forms.Label
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents lblDownLoadTestNow As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTestGoal As System.Windows.Forms.Label
    Friend WithEvents lblUnitScore As System.Windows.Forms.Label
    Friend WithEvents lblTestScore As System.Windows.Forms.Label
    Friend WithEvents lblRemaining As System.Windows.Forms.Label
    Friend WithEvents lblQuestion As System.Windows.Forms.TextBox
    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(fclsMain))
        Me.picQuestion = New System.Windows.Forms.PictureBox
        Me.lblUserName = New System.Windows.Forms.Label
        Me.lblUnitScore = New System.Windows.Forms.Label
        Me.lblTestName = New System.Windows.Forms.Label
        Me.lblModuleName = New System.Windows.Forms.Label
        Me.mnuTrayMenu = New System.Windows.Forms.ContextMenu
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tmrDelay = New System.Windows.Forms.Timer(Me.components)
        Me.lblSleepStatus = New System.Windows.Forms.Label
        Me.tmrWarning = New System.Windows.Forms.Timer(Me.components)
        Me.lblTestScore = New System.Windows.Forms.Label
        Me.lblTestLevel = New System.Windows.Forms.Label
        Me.flash = New AxShockwaveFlashObjects.AxShockwaveFlash
        Me.btnSpellingWord = New System.Windows.Forms.Button
        Me.flashlarge = New AxShockwaveFlashObjects.AxShockwaveFlash
        Me.tmrFront = New System.Windows.Forms.Timer(Me.components)
        Me.lblSubmit = New System.Windows.Forms.Label
        Me.lblBuyTime = New System.Windows.Forms.Label
        Me.lblHint = New System.Windows.Forms.Label
        Me.lblClose = New System.Windows.Forms.Label
        Me.lblDownLoadTestNow = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblTestGoal = New System.Windows.Forms.Label
        Me.lblRemaining = New System.Windows.Forms.Label
        Me.lblQuestion = New System.Windows.Forms.TextBox
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection
        CType(Me.flash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flashlarge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picQuestion
        '
        Me.picQuestion.BackColor = System.Drawing.Color.White
        Me.picQuestion.Location = New System.Drawing.Point(62, 193)
        Me.picQuestion.Name = "picQuestion"
        Me.picQuestion.Size = New System.Drawing.Size(178, 178)
        Me.picQuestion.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picQuestion.TabIndex = 12
        Me.picQuestion.TabStop = False
        '
        'lblUserName
        '
        Me.lblUserName.BackColor = System.Drawing.Color.Transparent
        Me.lblUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblUserName.ForeColor = System.Drawing.Color.Black
        Me.lblUserName.Location = New System.Drawing.Point(472, 30)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(256, 16)
        Me.lblUserName.TabIndex = 3
        Me.lblUserName.Text = "User Name"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUnitScore
        '
        Me.lblUnitScore.BackColor = System.Drawing.Color.Transparent
        Me.lblUnitScore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblUnitScore.ForeColor = System.Drawing.Color.Black
        Me.lblUnitScore.Location = New System.Drawing.Point(200, 432)
        Me.lblUnitScore.Name = "lblUnitScore"
        Me.lblUnitScore.Size = New System.Drawing.Size(56, 24)
        Me.lblUnitScore.TabIndex = 13
        Me.lblUnitScore.Text = "92%"
        Me.lblUnitScore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTestName
        '
        Me.lblTestName.BackColor = System.Drawing.Color.Transparent
        Me.lblTestName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTestName.ForeColor = System.Drawing.Color.Black
        Me.lblTestName.Location = New System.Drawing.Point(48, 58)
        Me.lblTestName.Name = "lblTestName"
        Me.lblTestName.Size = New System.Drawing.Size(208, 22)
        Me.lblTestName.TabIndex = 0
        Me.lblTestName.Text = "Test Name"
        Me.lblTestName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblModuleName
        '
        Me.lblModuleName.BackColor = System.Drawing.Color.Transparent
        Me.lblModuleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblModuleName.ForeColor = System.Drawing.Color.Black
        Me.lblModuleName.Location = New System.Drawing.Point(48, 408)
        Me.lblModuleName.Name = "lblModuleName"
        Me.lblModuleName.Size = New System.Drawing.Size(200, 16)
        Me.lblModuleName.TabIndex = 2
        Me.lblModuleName.Text = "Module Name"
        Me.lblModuleName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mnuTrayMenu
        '
        Me.mnuTrayMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOpen})
        '
        'mnuOpen
        '
        Me.mnuOpen.DefaultItem = True
        Me.mnuOpen.Index = 0
        Me.mnuOpen.Text = "Open AppName"
        '
        'NotifyIcon
        '
        Me.NotifyIcon.ContextMenu = Me.mnuTrayMenu
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "AppName"
        '
        'lblSleepStatus
        '
        Me.lblSleepStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblSleepStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblSleepStatus.ForeColor = System.Drawing.Color.Black
        Me.lblSleepStatus.Location = New System.Drawing.Point(296, 432)
        Me.lblSleepStatus.Name = "lblSleepStatus"
        Me.lblSleepStatus.Size = New System.Drawing.Size(288, 16)
        Me.lblSleepStatus.TabIndex = 10
        Me.lblSleepStatus.Text = "Sleep Status"
        Me.lblSleepStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTestScore
        '
        Me.lblTestScore.BackColor = System.Drawing.Color.Transparent
        Me.lblTestScore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTestScore.ForeColor = System.Drawing.Color.Black
        Me.lblTestScore.Location = New System.Drawing.Point(200, 152)
        Me.lblTestScore.Name = "lblTestScore"
        Me.lblTestScore.Size = New System.Drawing.Size(56, 24)
        Me.lblTestScore.TabIndex = 8
        Me.lblTestScore.Text = "83%"
        Me.lblTestScore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTestLevel
        '
        Me.lblTestLevel.BackColor = System.Drawing.Color.Transparent
        Me.lblTestLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTestLevel.ForeColor = System.Drawing.Color.Black
        Me.lblTestLevel.Location = New System.Drawing.Point(184, 88)
        Me.lblTestLevel.Name = "lblTestLevel"
        Me.lblTestLevel.Size = New System.Drawing.Size(72, 24)
        Me.lblTestLevel.TabIndex = 12
        Me.lblTestLevel.Text = "Open Book"
        Me.lblTestLevel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'flash
        '
        Me.flash.Enabled = True
        Me.flash.Location = New System.Drawing.Point(62, 191)
        Me.flash.Name = "flash"
        Me.flash.OcxState = CType(resources.GetObject("flash.OcxState"), System.Windows.Forms.AxHost.State)
        Me.flash.Size = New System.Drawing.Size(178, 178)
        Me.flash.TabIndex = 6
        Me.flash.Visible = False
        '
        'btnSpellingWord
        '
        Me.btnSpellingWord.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSpellingWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSpellingWord.ForeColor = System.Drawing.Color.Black
        Me.btnSpellingWord.Location = New System.Drawing.Point(456, 88)
        Me.btnSpellingWord.Name = "btnSpellingWord"
        Me.btnSpellingWord.Size = New System.Drawing.Size(114, 23)
        Me.btnSpellingWord.TabIndex = 5
        Me.btnSpellingWord.Text = "Spell This Word"
        Me.btnSpellingWord.Visible = False
        '
        'flashlarge
        '
        Me.flashlarge.Enabled = True
        Me.flashlarge.Location = New System.Drawing.Point(16, 504)
        Me.flashlarge.Name = "flashlarge"
        Me.flashlarge.OcxState = CType(resources.GetObject("flashlarge.OcxState"), System.Windows.Forms.AxHost.State)
        Me.flashlarge.Size = New System.Drawing.Size(580, 88)
        Me.flashlarge.TabIndex = 17
        '
        'tmrFront
        '
        Me.tmrFront.Interval = 15000
        '
        'lblSubmit
        '
        Me.lblSubmit.BackColor = System.Drawing.Color.Transparent
        Me.lblSubmit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSubmit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubmit.ForeColor = System.Drawing.Color.White
        Me.lblSubmit.Location = New System.Drawing.Point(614, 389)
        Me.lblSubmit.Name = "lblSubmit"
        Me.lblSubmit.Size = New System.Drawing.Size(119, 25)
        Me.lblSubmit.TabIndex = 25
        Me.lblSubmit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBuyTime
        '
        Me.lblBuyTime.BackColor = System.Drawing.Color.Transparent
        Me.lblBuyTime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBuyTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuyTime.Location = New System.Drawing.Point(613, 430)
        Me.lblBuyTime.Name = "lblBuyTime"
        Me.lblBuyTime.Size = New System.Drawing.Size(121, 26)
        Me.lblBuyTime.TabIndex = 26
        Me.lblBuyTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHint
        '
        Me.lblHint.BackColor = System.Drawing.Color.Transparent
        Me.lblHint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblHint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHint.Location = New System.Drawing.Point(752, 194)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(27, 125)
        Me.lblHint.TabIndex = 27
        Me.lblHint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblClose
        '
        Me.lblClose.BackColor = System.Drawing.Color.Transparent
        Me.lblClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClose.Location = New System.Drawing.Point(752, 27)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(21, 21)
        Me.lblClose.TabIndex = 28
        Me.lblClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDownLoadTestNow
        '
        Me.lblDownLoadTestNow.BackColor = System.Drawing.Color.Transparent
        Me.lblDownLoadTestNow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDownLoadTestNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDownLoadTestNow.ForeColor = System.Drawing.Color.Black
        Me.lblDownLoadTestNow.Location = New System.Drawing.Point(632, 514)
        Me.lblDownLoadTestNow.Name = "lblDownLoadTestNow"
        Me.lblDownLoadTestNow.Size = New System.Drawing.Size(131, 62)
        Me.lblDownLoadTestNow.TabIndex = 29
        Me.lblDownLoadTestNow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(48, 432)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 24)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Module Score:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(48, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 24)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Test Score:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(48, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 24)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Test Level:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(40, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(224, 16)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Test"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(40, 376)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(224, 24)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Module"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(64, 192)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(178, 178)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(48, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 24)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Test Goal:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTestGoal
        '
        Me.lblTestGoal.BackColor = System.Drawing.Color.Transparent
        Me.lblTestGoal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTestGoal.ForeColor = System.Drawing.Color.Black
        Me.lblTestGoal.Location = New System.Drawing.Point(200, 120)
        Me.lblTestGoal.Name = "lblTestGoal"
        Me.lblTestGoal.Size = New System.Drawing.Size(56, 24)
        Me.lblTestGoal.TabIndex = 8
        Me.lblTestGoal.Text = "75%"
        Me.lblTestGoal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRemaining
        '
        Me.lblRemaining.BackColor = System.Drawing.Color.Transparent
        Me.lblRemaining.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemaining.ForeColor = System.Drawing.Color.Black
        Me.lblRemaining.Location = New System.Drawing.Point(296, 398)
        Me.lblRemaining.Name = "lblRemaining"
        Me.lblRemaining.Size = New System.Drawing.Size(288, 16)
        Me.lblRemaining.TabIndex = 32
        Me.lblRemaining.Text = "remaining"
        Me.lblRemaining.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblQuestion
        '
        Me.lblQuestion.BackColor = System.Drawing.Color.White
        Me.lblQuestion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblQuestion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuestion.Location = New System.Drawing.Point(298, 58)
        Me.lblQuestion.Multiline = True
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.ReadOnly = True
        Me.lblQuestion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblQuestion.Size = New System.Drawing.Size(436, 84)
        Me.lblQuestion.TabIndex = 33
        Me.lblQuestion.Text = ""
        '
        'OleDbConnection1
        '
        Me.OleDbConnection1.ConnectionString = "Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB:Registry Path=;Jet OLEDB:Database L" & _
        "ocking Mode=1;Jet OLEDB:Database Password=;Data Source=""C:\Documents and Setting" & _
        "s\DevUser\My Documents\My Source Code\Galvomex\Clients\TelraTro\Copy of StudyBuddy\Stu" & _
        "dyBuddy\bin\Database\StudyBuddyUser.mdb"";Password=;Jet OLEDB:Engine Type=5;Jet O" & _
        "LEDB:Global Bulk Transactions=1;Provider=""Microsoft.Jet.OLEDB.4.0"";Jet OLEDB:Sys" & _
        "tem database=;Jet OLEDB:SFP=False;Extended Properties=;Mode=Share Deny None;Jet " & _
        "OLEDB:New Database Password=;Jet OLEDB:Create System Database=False;Jet OLEDB:Do" & _
        "n't Copy Locale on Compact=False;Jet OLEDB:Compact Without Replica Repair=False;" & _
        "User ID=Admin;Jet OLEDB:Encrypt Database=False"
        '
        'fclsMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.lblRemaining)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDownLoadTestNow)
        Me.Controls.Add(Me.lblClose)
        Me.Controls.Add(Me.lblHint)
        Me.Controls.Add(Me.lblBuyTime)
        Me.Controls.Add(Me.lblSubmit)
        Me.Controls.Add(Me.flashlarge)
        Me.Controls.Add(Me.btnSpellingWord)
        Me.Controls.Add(Me.lblUnitScore)
        Me.Controls.Add(Me.lblTestLevel)
        Me.Controls.Add(Me.lblSleepStatus)
        Me.Controls.Add(Me.lblModuleName)
        Me.Controls.Add(Me.lblTestName)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.lblTestScore)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblTestGoal)
        Me.Controls.Add(Me.lblQuestion)
        Me.Controls.Add(Me.picQuestion)
        Me.Controls.Add(Me.flash)
        Me.Controls.Add(Me.PictureBox1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fclsMain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AppName"
        Me.TopMost = True
        CType(Me.flash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flashlarge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
