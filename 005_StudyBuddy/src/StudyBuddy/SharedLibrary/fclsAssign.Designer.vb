Namespace StudyBuddy.SharedLibrary
Partial Class fclsAssign
    Inherits StudyBuddy.StudyBuddyForm

    Friend WithEvents cboTeacher As System.Windows.Forms.ComboBox
    Friend WithEvents chkCombineModules As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmailTest As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmailModule As System.Windows.Forms.CheckBox
    Friend WithEvents txtSleep As System.Windows.Forms.TextBox
    Friend WithEvents txtAsk As System.Windows.Forms.TextBox
    Friend WithEvents txtMidTerm As System.Windows.Forms.TextBox
    Friend WithEvents txtOpenBook As System.Windows.Forms.TextBox
    Friend WithEvents txtFinals As System.Windows.Forms.TextBox
    Friend WithEvents cboTestLevel As System.Windows.Forms.ComboBox
    Friend WithEvents lboModules As System.Windows.Forms.ListBox
    Friend WithEvents cboTests As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlNoTest As System.Windows.Forms.Panel
    Friend WithEvents cmdImport As System.Windows.Forms.Button
    Friend WithEvents btnTestScreen As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents cboUsers As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnResetTest As System.Windows.Forms.Button
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
#Region " Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblLevelInfo As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cboTeacher = New System.Windows.Forms.ComboBox
        Me.chkCombineModules = New System.Windows.Forms.CheckBox
        Me.chkEmailTest = New System.Windows.Forms.CheckBox
        Me.chkEmailModule = New System.Windows.Forms.CheckBox
        Me.txtSleep = New System.Windows.Forms.TextBox
        Me.txtAsk = New System.Windows.Forms.TextBox
        Me.txtMidTerm = New System.Windows.Forms.TextBox
        Me.txtOpenBook = New System.Windows.Forms.TextBox
        Me.txtFinals = New System.Windows.Forms.TextBox
        Me.lblLevelInfo = New System.Windows.Forms.Label
        Me.cboTestLevel = New System.Windows.Forms.ComboBox
        Me.lboModules = New System.Windows.Forms.ListBox
        Me.cboTests = New System.Windows.Forms.ComboBox
        Me.pnlNoTest = New System.Windows.Forms.Panel
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnTestScreen = New System.Windows.Forms.Button
        Me.cmdImport = New System.Windows.Forms.Button
        Me.btnDone = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboUsers = New System.Windows.Forms.ComboBox
        Me.btnResetTest = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.pnlNoTest.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboTeacher
        '
        Me.cboTeacher.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTeacher.ItemHeight = 13
        Me.cboTeacher.Location = New System.Drawing.Point(16, 32)
        Me.cboTeacher.Name = "cboTeacher"
        Me.cboTeacher.Size = New System.Drawing.Size(158, 21)
        Me.cboTeacher.TabIndex = 0
        '
        'chkCombineModules
        '
        Me.chkCombineModules.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCombineModules.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCombineModules.Location = New System.Drawing.Point(16, 104)
        Me.chkCombineModules.Name = "chkCombineModules"
        Me.chkCombineModules.Size = New System.Drawing.Size(128, 16)
        Me.chkCombineModules.TabIndex = 4
        Me.chkCombineModules.Text = "Combine All Modules"
        '
        'chkEmailTest
        '
        Me.chkEmailTest.Checked = True
        Me.chkEmailTest.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEmailTest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEmailTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmailTest.Location = New System.Drawing.Point(16, 104)
        Me.chkEmailTest.Name = "chkEmailTest"
        Me.chkEmailTest.Size = New System.Drawing.Size(150, 16)
        Me.chkEmailTest.TabIndex = 4
        Me.chkEmailTest.Text = "Email Test Reports"
        '
        'chkEmailModule
        '
        Me.chkEmailModule.Checked = True
        Me.chkEmailModule.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEmailModule.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEmailModule.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmailModule.Location = New System.Drawing.Point(16, 72)
        Me.chkEmailModule.Name = "chkEmailModule"
        Me.chkEmailModule.Size = New System.Drawing.Size(150, 16)
        Me.chkEmailModule.TabIndex = 2
        Me.chkEmailModule.Text = "Email Module Reports"
        '
        'txtSleep
        '
        Me.txtSleep.Location = New System.Drawing.Point(16, 56)
        Me.txtSleep.Name = "txtSleep"
        Me.txtSleep.Size = New System.Drawing.Size(36, 20)
        Me.txtSleep.TabIndex = 2
        Me.txtSleep.Text = "6"
        Me.txtSleep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAsk
        '
        Me.txtAsk.Location = New System.Drawing.Point(16, 24)
        Me.txtAsk.Name = "txtAsk"
        Me.txtAsk.Size = New System.Drawing.Size(36, 20)
        Me.txtAsk.TabIndex = 0
        Me.txtAsk.Text = "2"
        Me.txtAsk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMidTerm
        '
        Me.txtMidTerm.Location = New System.Drawing.Point(16, 72)
        Me.txtMidTerm.Name = "txtMidTerm"
        Me.txtMidTerm.Size = New System.Drawing.Size(36, 20)
        Me.txtMidTerm.TabIndex = 2
        Me.txtMidTerm.Text = "85"
        Me.txtMidTerm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOpenBook
        '
        Me.txtOpenBook.Location = New System.Drawing.Point(16, 24)
        Me.txtOpenBook.Name = "txtOpenBook"
        Me.txtOpenBook.Size = New System.Drawing.Size(36, 20)
        Me.txtOpenBook.TabIndex = 0
        Me.txtOpenBook.Text = "95"
        Me.txtOpenBook.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFinals
        '
        Me.txtFinals.Location = New System.Drawing.Point(16, 120)
        Me.txtFinals.Name = "txtFinals"
        Me.txtFinals.Size = New System.Drawing.Size(36, 20)
        Me.txtFinals.TabIndex = 4
        Me.txtFinals.Text = "75"
        Me.txtFinals.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLevelInfo
        '
        Me.lblLevelInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblLevelInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevelInfo.Location = New System.Drawing.Point(16, 88)
        Me.lblLevelInfo.Name = "lblLevelInfo"
        Me.lblLevelInfo.Size = New System.Drawing.Size(336, 40)
        Me.lblLevelInfo.TabIndex = 2
        Me.lblLevelInfo.Text = "This level will allow the STUDENT to get HINTS without a penalty and show them a f" & _
            "un fact about their answer."
        '
        'cboTestLevel
        '
        Me.cboTestLevel.ItemHeight = 13
        Me.cboTestLevel.Items.AddRange(New Object() {"Open Book", "Mid-Term", "Finals"})
        Me.cboTestLevel.Location = New System.Drawing.Point(16, 32)
        Me.cboTestLevel.Name = "cboTestLevel"
        Me.cboTestLevel.Size = New System.Drawing.Size(160, 21)
        Me.cboTestLevel.TabIndex = 0
        Me.cboTestLevel.Text = "Open Book"
        '
        'lboModules
        '
        Me.lboModules.Location = New System.Drawing.Point(16, 64)
        Me.lboModules.Name = "lboModules"
        Me.lboModules.Size = New System.Drawing.Size(160, 56)
        Me.lboModules.TabIndex = 2
        Me.lboModules.TabStop = False
        '
        'cboTests
        '
        Me.cboTests.ItemHeight = 13
        Me.cboTests.Location = New System.Drawing.Point(16, 24)
        Me.cboTests.Name = "cboTests"
        Me.cboTests.Size = New System.Drawing.Size(160, 21)
        Me.cboTests.TabIndex = 0
        '
        'pnlNoTest
        '
        Me.pnlNoTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlNoTest.Controls.Add(Me.lblMessage)
        Me.pnlNoTest.Controls.Add(Me.btnTestScreen)
        Me.pnlNoTest.Controls.Add(Me.cmdImport)
        Me.pnlNoTest.Location = New System.Drawing.Point(16, 16)
        Me.pnlNoTest.Name = "pnlNoTest"
        Me.pnlNoTest.Size = New System.Drawing.Size(760, 480)
        Me.pnlNoTest.TabIndex = 7
        Me.pnlNoTest.Visible = False
        '
        'lblMessage
        '
        Me.lblMessage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(168, 304)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(432, 48)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "Currently, you do not have any Tests.  Click Test to go to the Test Screen and cr" & _
            "eate a test with Modules you have created, or click Download to download a test" & _
            " from Brightpath Learning Co."
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTestScreen
        '
        Me.btnTestScreen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTestScreen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestScreen.Location = New System.Drawing.Point(280, 360)
        Me.btnTestScreen.Name = "btnTestScreen"
        Me.btnTestScreen.Size = New System.Drawing.Size(80, 23)
        Me.btnTestScreen.TabIndex = 1
        Me.btnTestScreen.Text = "Tests"
        '
        'cmdImport
        '
        Me.cmdImport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImport.Location = New System.Drawing.Point(408, 360)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(80, 23)
        Me.cmdImport.TabIndex = 2
        Me.cmdImport.Text = "Download"
        '
        'btnDone
        '
        Me.btnDone.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnDone.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDone.Location = New System.Drawing.Point(696, 504)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(80, 23)
        Me.btnDone.TabIndex = 6
        Me.btnDone.Text = "Done"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cboTeacher)
        Me.GroupBox2.Controls.Add(Me.chkEmailModule)
        Me.GroupBox2.Controls.Add(Me.chkEmailTest)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(408, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(368, 136)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Teacher"
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(192, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 48)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Check these boxes to have Module and Test progress reports emailed directly to th" & _
            "e Teacher."
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(192, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 32)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Select the Teacher that will be administering the Test."
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.cboTests)
        Me.GroupBox3.Controls.Add(Me.lboModules)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(16, 168)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(376, 136)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Test Selection"
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(192, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 32)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Select the Test that is being assigned."
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(192, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 40)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "These are the Modules that make up the currently selected Test."
        '
        'cboUsers
        '
        Me.cboUsers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUsers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUsers.Location = New System.Drawing.Point(16, 24)
        Me.cboUsers.Name = "cboUsers"
        Me.cboUsers.Size = New System.Drawing.Size(158, 21)
        Me.cboUsers.TabIndex = 0
        '
        'btnResetTest
        '
        Me.btnResetTest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResetTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetTest.Location = New System.Drawing.Point(16, 72)
        Me.btnResetTest.Name = "btnResetTest"
        Me.btnResetTest.Size = New System.Drawing.Size(80, 23)
        Me.btnResetTest.TabIndex = 2
        Me.btnResetTest.TabStop = False
        Me.btnResetTest.Text = "Reset"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboUsers)
        Me.GroupBox1.Controls.Add(Me.btnResetTest)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 136)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Student"
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(192, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select the Student that will be taking the Test."
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(192, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 40)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Click Reset to restart any Tests this Student may have in progress."
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.cboTestLevel)
        Me.GroupBox4.Controls.Add(Me.lblLevelInfo)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(408, 168)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(368, 136)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Starting Level"
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(192, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 32)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Specify the starting level for the Test."
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.txtAsk)
        Me.GroupBox5.Controls.Add(Me.txtSleep)
        Me.GroupBox5.Controls.Add(Me.chkCombineModules)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(16, 320)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(376, 160)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Test Parameters"
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Location = New System.Drawing.Point(160, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(200, 32)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Check this box to combine all Module questions."
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(64, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(296, 32)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Enter the number of minutes to sleep.  Enter 0 to continue asking questions witho" & _
            "ut sleeping."
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(64, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(296, 24)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Enter the number of questions to ask before going to sleep."
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.txtOpenBook)
        Me.GroupBox6.Controls.Add(Me.txtMidTerm)
        Me.GroupBox6.Controls.Add(Me.txtFinals)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox6.Location = New System.Drawing.Point(408, 320)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(368, 160)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Test Goals"
        '
        'Label11
        '
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Location = New System.Drawing.Point(72, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(272, 32)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "This is the goal to pass the Open Book level and move on to the Mid-Terms."
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(72, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(272, 32)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "This is the goal to pass the Mid-Term level and move on to the Finals."
        '
        'Label13
        '
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label13.Location = New System.Drawing.Point(72, 120)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(272, 24)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "This is the goal to pass the Finals and the Test."
        '
        'fclsAssign
        '
        Me.AcceptButton = Me.btnDone
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(794, 536)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.pnlNoTest)
        Me.Controls.Add(Me.btnDone)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fclsAssign"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AppName - Assign Test"
        Me.TopMost = True
        Me.pnlNoTest.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
End Namespace
