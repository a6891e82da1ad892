Namespace IxvoRia.SharedLibrary

Partial Class fclsSetupWizard

#Region " Windows Form Designer generated code "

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

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.WizardForm1 = New UtilityLibrary.Wizards.WizardForm
        Me.WizardWelcomePage1 = New UtilityLibrary.Wizards.WizardWelcomePage
        Me.WizardPageTeacher = New UtilityLibrary.Wizards.WizardPageBase
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbTeacherFirstName = New System.Windows.Forms.TextBox
        Me.tbTeacherLastName = New System.Windows.Forms.TextBox
        Me.tbTeacherEmail = New System.Windows.Forms.TextBox
        Me.tbTeacherZip = New System.Windows.Forms.TextBox
        Me.tbTeacherUserName = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbTeacherPassword = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.tbTeacherHintQuestion = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.tbTeacherHintAnswer = New System.Windows.Forms.TextBox
        Me.WizardPageStudent = New UtilityLibrary.Wizards.WizardPageBase
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.tbStudentFirstName = New System.Windows.Forms.TextBox
        Me.tbStudentLastName = New System.Windows.Forms.TextBox
        Me.tbStudentEmail = New System.Windows.Forms.TextBox
        Me.tbStudentZip = New System.Windows.Forms.TextBox
        Me.tbStudentUserName = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.tbStudentPassword = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.tbStudentHintQuestion = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.tbStudentHintAnswer = New System.Windows.Forms.TextBox
        Me.WizardPageTest = New UtilityLibrary.Wizards.WizardPageBase
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.chkEmailModule = New System.Windows.Forms.CheckBox
        Me.chkEmailTest = New System.Windows.Forms.CheckBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.cboTests = New System.Windows.Forms.ComboBox
        Me.lboModules = New System.Windows.Forms.ListBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.WizardPageAssignment = New UtilityLibrary.Wizards.WizardPageBase
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtOpenBook = New System.Windows.Forms.TextBox
        Me.txtMidTerm = New System.Windows.Forms.TextBox
        Me.txtFinals = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.cboTestLevel = New System.Windows.Forms.ComboBox
        Me.lblLevelInfo = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtAsk = New System.Windows.Forms.TextBox
        Me.txtSleep = New System.Windows.Forms.TextBox
        Me.chkCombineModules = New System.Windows.Forms.CheckBox
        Me.WizardFinalPage = New UtilityLibrary.Wizards.WizardFinalPage
        Me.WizardFinalPage1 = New UtilityLibrary.Wizards.WizardFinalPage
        Me.WizardPageBase1 = New UtilityLibrary.Wizards.WizardPageBase
        Me.WizardPageTeacher.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.WizardPageStudent.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.WizardPageTest.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.WizardPageAssignment.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'WizardForm1
        '
        Me.WizardForm1.Location = New System.Drawing.Point(0, 0)
        Me.WizardForm1.Name = "WizardForm1"
        Me.WizardForm1.PageIndex = 0
        Me.WizardForm1.Pages.AddRange(New UtilityLibrary.Wizards.WizardPageBase() {Me.WizardWelcomePage1, Me.WizardPageTeacher, Me.WizardPageStudent, Me.WizardPageTest, Me.WizardPageAssignment, Me.WizardFinalPage})
        Me.WizardForm1.ShowCancelConfirm = False
        Me.WizardForm1.Size = New System.Drawing.Size(792, 566)
        Me.WizardForm1.TabIndex = 0
        '
        'WizardWelcomePage1
        '
        Me.WizardWelcomePage1.BackColor = System.Drawing.Color.White
        Me.WizardWelcomePage1.Description = "Mastery Pro needs Student and Teacher user accounts in order to assign Lesson Pl" & _
        "ans and track progress."
        Me.WizardWelcomePage1.Description2 = "This wizard will guide you through the process of creating the Student and Teache" & _
        "r user accounts to begin using the software"
        Me.WizardWelcomePage1.Index = 0
        Me.WizardWelcomePage1.Name = "WizardWelcomePage1"
        Me.WizardWelcomePage1.Size = New System.Drawing.Size(792, 519)
        Me.WizardWelcomePage1.TabIndex = 0
        Me.WizardWelcomePage1.Title = "Welcome to Mastery Pro"
        Me.WizardWelcomePage1.WizardPageParent = Me.WizardForm1
        '
        'WizardPageTeacher
        '
        Me.WizardPageTeacher.Controls.Add(Me.GroupBox1)
        Me.WizardPageTeacher.Description = "Edit the Teacher user account information.  You can also add more Teacher accoun" & _
        "ts later by using the Teacher's Assistant."
        Me.WizardPageTeacher.Index = 1
        Me.WizardPageTeacher.Name = "WizardPageTeacher"
        Me.WizardPageTeacher.Size = New System.Drawing.Size(776, 455)
        Me.WizardPageTeacher.TabIndex = 0
        Me.WizardPageTeacher.Title = "Create Teacher"
        Me.WizardPageTeacher.WizardPageParent = Me.WizardForm1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.tbTeacherFirstName)
        Me.GroupBox1.Controls.Add(Me.tbTeacherLastName)
        Me.GroupBox1.Controls.Add(Me.tbTeacherEmail)
        Me.GroupBox1.Controls.Add(Me.tbTeacherZip)
        Me.GroupBox1.Controls.Add(Me.tbTeacherUserName)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.tbTeacherPassword)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.tbTeacherHintQuestion)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.tbTeacherHintAnswer)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(56, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(664, 432)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Teacher Information"
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(200, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(448, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Enter the Teacher's zip code."
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(200, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(448, 24)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Enter the Teacher's email address.  This is used to send student progress reports" & _
        "."
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(200, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(448, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Enter their last name."
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(200, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(448, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Enter the Teacher's first name."
        '
        'tbTeacherFirstName
        '
        Me.tbTeacherFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTeacherFirstName.Location = New System.Drawing.Point(16, 32)
        Me.tbTeacherFirstName.Name = "tbTeacherFirstName"
        Me.tbTeacherFirstName.Size = New System.Drawing.Size(112, 20)
        Me.tbTeacherFirstName.TabIndex = 0
        Me.tbTeacherFirstName.Tag = "Teacher's First Name"
        Me.tbTeacherFirstName.Text = ""
        '
        'tbTeacherLastName
        '
        Me.tbTeacherLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTeacherLastName.Location = New System.Drawing.Point(16, 72)
        Me.tbTeacherLastName.Name = "tbTeacherLastName"
        Me.tbTeacherLastName.Size = New System.Drawing.Size(112, 20)
        Me.tbTeacherLastName.TabIndex = 2
        Me.tbTeacherLastName.Tag = "Teacher's Last Name"
        Me.tbTeacherLastName.Text = ""
        '
        'tbTeacherEmail
        '
        Me.tbTeacherEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTeacherEmail.Location = New System.Drawing.Point(16, 112)
        Me.tbTeacherEmail.Name = "tbTeacherEmail"
        Me.tbTeacherEmail.Size = New System.Drawing.Size(160, 20)
        Me.tbTeacherEmail.TabIndex = 4
        Me.tbTeacherEmail.Tag = "Teacher's Email Address"
        Me.tbTeacherEmail.Text = ""
        '
        'tbTeacherZip
        '
        Me.tbTeacherZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTeacherZip.Location = New System.Drawing.Point(16, 160)
        Me.tbTeacherZip.Name = "tbTeacherZip"
        Me.tbTeacherZip.Size = New System.Drawing.Size(64, 20)
        Me.tbTeacherZip.TabIndex = 6
        Me.tbTeacherZip.Tag = "Teacher's Zip Code"
        Me.tbTeacherZip.Text = ""
        '
        'tbTeacherUserName
        '
        Me.tbTeacherUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTeacherUserName.Location = New System.Drawing.Point(16, 208)
        Me.tbTeacherUserName.Name = "tbTeacherUserName"
        Me.tbTeacherUserName.TabIndex = 8
        Me.tbTeacherUserName.Tag = "Teacher's User Name"
        Me.tbTeacherUserName.Text = ""
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(200, 208)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(448, 24)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Enter a username to be used for logging on to AppName."
        '
        'tbTeacherPassword
        '
        Me.tbTeacherPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTeacherPassword.Location = New System.Drawing.Point(16, 264)
        Me.tbTeacherPassword.Name = "tbTeacherPassword"
        Me.tbTeacherPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbTeacherPassword.TabIndex = 10
        Me.tbTeacherPassword.Tag = "Teacher's Password"
        Me.tbTeacherPassword.Text = ""
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(200, 264)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(440, 24)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Enter the password for the Teacher."
        '
        'tbTeacherHintQuestion
        '
        Me.tbTeacherHintQuestion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTeacherHintQuestion.Location = New System.Drawing.Point(16, 320)
        Me.tbTeacherHintQuestion.Name = "tbTeacherHintQuestion"
        Me.tbTeacherHintQuestion.Size = New System.Drawing.Size(342, 20)
        Me.tbTeacherHintQuestion.TabIndex = 12
        Me.tbTeacherHintQuestion.Tag = "Teacher's Password Hint Question"
        Me.tbTeacherHintQuestion.Text = ""
        '
        'Label13
        '
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label13.Location = New System.Drawing.Point(208, 384)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(440, 24)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Enter the answer to the password hint question."
        '
        'Label14
        '
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label14.Location = New System.Drawing.Point(376, 320)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(272, 48)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Enter a password hint question.  A user who has forgotten their password can gain " & _
        "access to the system by answering the password hint question."
        '
        'tbTeacherHintAnswer
        '
        Me.tbTeacherHintAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTeacherHintAnswer.Location = New System.Drawing.Point(16, 384)
        Me.tbTeacherHintAnswer.Name = "tbTeacherHintAnswer"
        Me.tbTeacherHintAnswer.Size = New System.Drawing.Size(160, 20)
        Me.tbTeacherHintAnswer.TabIndex = 14
        Me.tbTeacherHintAnswer.Tag = "Teacher's Password Hint Answer"
        Me.tbTeacherHintAnswer.Text = ""
        '
        'WizardPageStudent
        '
        Me.WizardPageStudent.Controls.Add(Me.GroupBox2)
        Me.WizardPageStudent.Description = "Edit the Student user account information.  You can also add more Student account" & _
        "s later by using the Teacher's Assistant."
        Me.WizardPageStudent.Index = 2
        Me.WizardPageStudent.Name = "WizardPageStudent"
        Me.WizardPageStudent.Size = New System.Drawing.Size(776, 455)
        Me.WizardPageStudent.TabIndex = 0
        Me.WizardPageStudent.Title = "Create Student"
        Me.WizardPageStudent.WizardPageParent = Me.WizardForm1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.tbStudentFirstName)
        Me.GroupBox2.Controls.Add(Me.tbStudentLastName)
        Me.GroupBox2.Controls.Add(Me.tbStudentEmail)
        Me.GroupBox2.Controls.Add(Me.tbStudentZip)
        Me.GroupBox2.Controls.Add(Me.tbStudentUserName)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.tbStudentPassword)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.tbStudentHintQuestion)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.tbStudentHintAnswer)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(56, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(664, 432)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Student Information"
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(200, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(448, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Enter the student's zip code."
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(200, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(448, 24)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Enter the student's email address.  This is used to send student progress reports" & _
        "."
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(200, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(448, 16)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Enter their last name."
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(200, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(448, 16)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Enter the student's first name."
        '
        'tbStudentFirstName
        '
        Me.tbStudentFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbStudentFirstName.Location = New System.Drawing.Point(16, 32)
        Me.tbStudentFirstName.Name = "tbStudentFirstName"
        Me.tbStudentFirstName.Size = New System.Drawing.Size(112, 20)
        Me.tbStudentFirstName.TabIndex = 0
        Me.tbStudentFirstName.Tag = "Student's First Name"
        Me.tbStudentFirstName.Text = ""
        '
        'tbStudentLastName
        '
        Me.tbStudentLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbStudentLastName.Location = New System.Drawing.Point(16, 72)
        Me.tbStudentLastName.Name = "tbStudentLastName"
        Me.tbStudentLastName.Size = New System.Drawing.Size(112, 20)
        Me.tbStudentLastName.TabIndex = 2
        Me.tbStudentLastName.Tag = "Student's Last Name"
        Me.tbStudentLastName.Text = ""
        '
        'tbStudentEmail
        '
        Me.tbStudentEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbStudentEmail.Location = New System.Drawing.Point(16, 112)
        Me.tbStudentEmail.Name = "tbStudentEmail"
        Me.tbStudentEmail.Size = New System.Drawing.Size(160, 20)
        Me.tbStudentEmail.TabIndex = 4
        Me.tbStudentEmail.Tag = "Student's Email Address"
        Me.tbStudentEmail.Text = ""
        '
        'tbStudentZip
        '
        Me.tbStudentZip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbStudentZip.Location = New System.Drawing.Point(16, 160)
        Me.tbStudentZip.Name = "tbStudentZip"
        Me.tbStudentZip.Size = New System.Drawing.Size(64, 20)
        Me.tbStudentZip.TabIndex = 6
        Me.tbStudentZip.Tag = "Student's Zip Code"
        Me.tbStudentZip.Text = ""
        '
        'tbStudentUserName
        '
        Me.tbStudentUserName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbStudentUserName.Location = New System.Drawing.Point(16, 208)
        Me.tbStudentUserName.Name = "tbStudentUserName"
        Me.tbStudentUserName.TabIndex = 8
        Me.tbStudentUserName.Tag = "Student's Username"
        Me.tbStudentUserName.Text = ""
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Location = New System.Drawing.Point(200, 208)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(448, 24)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Enter a username to be used for logging on to AppName."
        '
        'tbStudentPassword
        '
        Me.tbStudentPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbStudentPassword.Location = New System.Drawing.Point(16, 264)
        Me.tbStudentPassword.Name = "tbStudentPassword"
        Me.tbStudentPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbStudentPassword.TabIndex = 10
        Me.tbStudentPassword.Tag = "Student's Password"
        Me.tbStudentPassword.Text = ""
        '
        'Label11
        '
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Location = New System.Drawing.Point(200, 264)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(440, 24)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Enter the password for this user."
        '
        'tbStudentHintQuestion
        '
        Me.tbStudentHintQuestion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbStudentHintQuestion.Location = New System.Drawing.Point(16, 320)
        Me.tbStudentHintQuestion.Name = "tbStudentHintQuestion"
        Me.tbStudentHintQuestion.Size = New System.Drawing.Size(342, 20)
        Me.tbStudentHintQuestion.TabIndex = 12
        Me.tbStudentHintQuestion.Tag = "Student's Password Hint Question"
        Me.tbStudentHintQuestion.Text = ""
        '
        'Label15
        '
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label15.Location = New System.Drawing.Point(208, 384)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(440, 24)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Enter the answer to the password hint question."
        '
        'Label16
        '
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label16.Location = New System.Drawing.Point(376, 320)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(272, 48)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Enter a password hint question.  A user who has forgotten their password can gain " & _
        "access to the system by answering the password hint question."
        '
        'tbStudentHintAnswer
        '
        Me.tbStudentHintAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbStudentHintAnswer.Location = New System.Drawing.Point(16, 384)
        Me.tbStudentHintAnswer.Name = "tbStudentHintAnswer"
        Me.tbStudentHintAnswer.Size = New System.Drawing.Size(160, 20)
        Me.tbStudentHintAnswer.TabIndex = 14
        Me.tbStudentHintAnswer.Tag = "Student's Password Hint Answer"
        Me.tbStudentHintAnswer.Text = ""
        '
        'WizardPageTest
        '
        Me.WizardPageTest.Controls.Add(Me.GroupBox5)
        Me.WizardPageTest.Description = "Select a Test for the Student when they begin to use Mastery Pro."
        Me.WizardPageTest.Index = 3
        Me.WizardPageTest.Name = "WizardPageTest"
        Me.WizardPageTest.Size = New System.Drawing.Size(776, 455)
        Me.WizardPageTest.TabIndex = 0
        Me.WizardPageTest.Title = "Select Test"
        Me.WizardPageTest.WizardPageParent = Me.WizardForm1
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.chkEmailModule)
        Me.GroupBox5.Controls.Add(Me.chkEmailTest)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.cboTests)
        Me.GroupBox5.Controls.Add(Me.lboModules)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(80, 32)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(616, 384)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Test Selection"
        '
        'Label17
        '
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label17.Location = New System.Drawing.Point(208, 312)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(392, 48)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "Check this box to have Test progress reports emailed directly to the Teacher."
        '
        'chkEmailModule
        '
        Me.chkEmailModule.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEmailModule.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmailModule.Location = New System.Drawing.Point(24, 224)
        Me.chkEmailModule.Name = "chkEmailModule"
        Me.chkEmailModule.Size = New System.Drawing.Size(150, 16)
        Me.chkEmailModule.TabIndex = 4
        Me.chkEmailModule.Text = "Email Module Reports"
        '
        'chkEmailTest
        '
        Me.chkEmailTest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEmailTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmailTest.Location = New System.Drawing.Point(24, 312)
        Me.chkEmailTest.Name = "chkEmailTest"
        Me.chkEmailTest.Size = New System.Drawing.Size(150, 16)
        Me.chkEmailTest.TabIndex = 6
        Me.chkEmailTest.Text = "Email Test Reports"
        '
        'Label20
        '
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label20.Location = New System.Drawing.Point(208, 104)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(392, 32)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "As you browse through the Tests, the Modules that make up the Test will be displa" & _
        "yed here."
        '
        'Label19
        '
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label19.Location = New System.Drawing.Point(208, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(392, 24)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Select the Test you wish to assign to the Student."
        '
        'cboTests
        '
        Me.cboTests.ItemHeight = 13
        Me.cboTests.Location = New System.Drawing.Point(24, 32)
        Me.cboTests.Name = "cboTests"
        Me.cboTests.Size = New System.Drawing.Size(160, 21)
        Me.cboTests.TabIndex = 0
        '
        'lboModules
        '
        Me.lboModules.Location = New System.Drawing.Point(24, 104)
        Me.lboModules.Name = "lboModules"
        Me.lboModules.Size = New System.Drawing.Size(160, 56)
        Me.lboModules.TabIndex = 2
        Me.lboModules.TabStop = False
        '
        'Label18
        '
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label18.Location = New System.Drawing.Point(208, 224)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(392, 48)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Check this box to have Module progress reports emailed directly to the Teacher."
        '
        'WizardPageAssignment
        '
        Me.WizardPageAssignment.Controls.Add(Me.GroupBox4)
        Me.WizardPageAssignment.Description = "Set the parameters for the Assignment here"
        Me.WizardPageAssignment.Index = 4
        Me.WizardPageAssignment.Name = "WizardPageAssignment"
        Me.WizardPageAssignment.Size = New System.Drawing.Size(776, 455)
        Me.WizardPageAssignment.TabIndex = 0
        Me.WizardPageAssignment.Title = "Set Assignment Parameters"
        Me.WizardPageAssignment.WizardPageParent = Me.WizardForm1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.txtOpenBook)
        Me.GroupBox4.Controls.Add(Me.txtMidTerm)
        Me.GroupBox4.Controls.Add(Me.txtFinals)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.cboTestLevel)
        Me.GroupBox4.Controls.Add(Me.lblLevelInfo)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.txtAsk)
        Me.GroupBox4.Controls.Add(Me.txtSleep)
        Me.GroupBox4.Controls.Add(Me.chkCombineModules)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(64, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(648, 400)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Assignment Parameters"
        '
        'Label21
        '
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label21.Location = New System.Drawing.Point(192, 248)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(440, 24)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "This is the goal to pass the Open Book level and move on to the Mid-Terms."
        '
        'txtOpenBook
        '
        Me.txtOpenBook.Location = New System.Drawing.Point(136, 248)
        Me.txtOpenBook.Name = "txtOpenBook"
        Me.txtOpenBook.Size = New System.Drawing.Size(36, 20)
        Me.txtOpenBook.TabIndex = 9
        Me.txtOpenBook.Tag = "Open Book Goal"
        Me.txtOpenBook.Text = ""
        Me.txtOpenBook.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMidTerm
        '
        Me.txtMidTerm.Location = New System.Drawing.Point(136, 296)
        Me.txtMidTerm.Name = "txtMidTerm"
        Me.txtMidTerm.Size = New System.Drawing.Size(36, 20)
        Me.txtMidTerm.TabIndex = 11
        Me.txtMidTerm.Tag = "Mid-Term Goal"
        Me.txtMidTerm.Text = ""
        Me.txtMidTerm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFinals
        '
        Me.txtFinals.Location = New System.Drawing.Point(136, 344)
        Me.txtFinals.Name = "txtFinals"
        Me.txtFinals.Size = New System.Drawing.Size(36, 20)
        Me.txtFinals.TabIndex = 13
        Me.txtFinals.Tag = "Finals Goal"
        Me.txtFinals.Text = ""
        Me.txtFinals.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label22.Location = New System.Drawing.Point(192, 296)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(440, 24)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "This is the goal to pass the Mid-Term level and move on to the Finals."
        '
        'Label23
        '
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label23.Location = New System.Drawing.Point(192, 344)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(440, 24)
        Me.Label23.TabIndex = 14
        '
        'Label27
        '
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label27.Location = New System.Drawing.Point(192, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(440, 24)
        Me.Label27.TabIndex = 1
        '
        'cboTestLevel
        '
        Me.cboTestLevel.ItemHeight = 13
        Me.cboTestLevel.Items.AddRange(New Object() {"Open Book", "Mid-Term", "Finals"})
        Me.cboTestLevel.Location = New System.Drawing.Point(16, 24)
        Me.cboTestLevel.Name = "cboTestLevel"
        Me.cboTestLevel.Size = New System.Drawing.Size(160, 21)
        Me.cboTestLevel.TabIndex = 0
        Me.cboTestLevel.Text = "Open Book"
        '
        'lblLevelInfo
        '
        Me.lblLevelInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblLevelInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevelInfo.Location = New System.Drawing.Point(16, 64)
        Me.lblLevelInfo.Name = "lblLevelInfo"
        Me.lblLevelInfo.Size = New System.Drawing.Size(616, 24)
        Me.lblLevelInfo.TabIndex = 2
        Me.lblLevelInfo.Text = "This level will allow the STUDENT to get HINTS without a penalty and show them a f" & _
        "un fact about their answer."
        '
        'Label24
        '
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label24.Location = New System.Drawing.Point(192, 200)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(440, 24)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "Check this box to combine all Test questions."
        '
        'Label25
        '
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label25.Location = New System.Drawing.Point(192, 152)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(440, 24)
        Me.Label25.TabIndex = 6
        Me.Label25.Text = "Enter the number of minutes to sleep.  Enter 0 to continue asking questions withou" & _
        "t sleeping."
        '
        'Label26
        '
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label26.Location = New System.Drawing.Point(192, 104)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(440, 24)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Enter the number of questions to ask before going to sleep."
        '
        'txtAsk
        '
        Me.txtAsk.Location = New System.Drawing.Point(136, 104)
        Me.txtAsk.Name = "txtAsk"
        Me.txtAsk.Size = New System.Drawing.Size(36, 20)
        Me.txtAsk.TabIndex = 3
        Me.txtAsk.Tag = "Questions to ask"
        Me.txtAsk.Text = ""
        Me.txtAsk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSleep
        '
        Me.txtSleep.Location = New System.Drawing.Point(136, 152)
        Me.txtSleep.Name = "txtSleep"
        Me.txtSleep.Size = New System.Drawing.Size(36, 20)
        Me.txtSleep.TabIndex = 5
        Me.txtSleep.Tag = "Minutes to sleep"
        Me.txtSleep.Text = ""
        Me.txtSleep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkCombineModules
        '
        Me.chkCombineModules.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCombineModules.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkCombineModules.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCombineModules.Location = New System.Drawing.Point(24, 200)
        Me.chkCombineModules.Name = "chkCombineModules"
        Me.chkCombineModules.Size = New System.Drawing.Size(148, 16)
        Me.chkCombineModules.TabIndex = 7
        Me.chkCombineModules.Text = "Combine All Modules"
        '
        'WizardFinalPage
        '
        Me.WizardFinalPage.BackColor = System.Drawing.Color.White
        Me.WizardFinalPage.Description = ""
        Me.WizardFinalPage.Description2 = "To begin using Mastery Pro, after closing this wizard, double-click the Mastery P" & _
        "ro icon on the desktop."
        Me.WizardFinalPage.FinishPage = True
        Me.WizardFinalPage.Index = 5
        Me.WizardFinalPage.Name = "WizardFinalPage"
        Me.WizardFinalPage.Size = New System.Drawing.Size(792, 519)
        Me.WizardFinalPage.TabIndex = 0
        Me.WizardFinalPage.Title = "Congratulations!"
        Me.WizardFinalPage.WelcomePage = True
        Me.WizardFinalPage.WizardPageParent = Me.WizardForm1
        '
        'WizardFinalPage1
        '
        Me.WizardFinalPage1.BackColor = System.Drawing.Color.White
        Me.WizardFinalPage1.Description = ""
        Me.WizardFinalPage1.Description2 = ""
        Me.WizardFinalPage1.FinishPage = True
        Me.WizardFinalPage1.Index = 1
        Me.WizardFinalPage1.Name = "WizardFinalPage1"
        Me.WizardFinalPage1.Size = New System.Drawing.Size(856, 551)
        Me.WizardFinalPage1.TabIndex = 0
        Me.WizardFinalPage1.Title = ""
        Me.WizardFinalPage1.WelcomePage = True
        Me.WizardFinalPage1.WizardPageParent = Me.WizardForm1
        '
        'WizardPageBase1
        '
        Me.WizardPageBase1.Description = Nothing
        Me.WizardPageBase1.Index = 2
        Me.WizardPageBase1.Name = "WizardPageBase1"
        Me.WizardPageBase1.Size = New System.Drawing.Size(840, 487)
        Me.WizardPageBase1.TabIndex = 0
        Me.WizardPageBase1.Title = Nothing
        Me.WizardPageBase1.WizardPageParent = Me.WizardForm1
        '
        'fclsSetupWizard
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.ControlBox = False
        Me.Controls.Add(Me.WizardForm1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "fclsSetupWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WizardPageTeacher.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.WizardPageStudent.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.WizardPageTest.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.WizardPageAssignment.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents WizardForm1 As UtilityLibrary.Wizards.WizardForm
    Friend WithEvents WizardWelcomePage1 As UtilityLibrary.Wizards.WizardWelcomePage
    Friend WithEvents WizardFinalPage1 As UtilityLibrary.Wizards.WizardFinalPage
    Friend WithEvents WizardPageBase1 As UtilityLibrary.Wizards.WizardPageBase
    Friend WithEvents WizardPageTeacher As UtilityLibrary.Wizards.WizardPageBase
    Friend WithEvents WizardPageStudent As UtilityLibrary.Wizards.WizardPageBase
    Friend WithEvents WizardPageTest As UtilityLibrary.Wizards.WizardPageBase
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkEmailModule As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmailTest As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cboTests As System.Windows.Forms.ComboBox
    Friend WithEvents lboModules As System.Windows.Forms.ListBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtAsk As System.Windows.Forms.TextBox
    Friend WithEvents txtSleep As System.Windows.Forms.TextBox
    Friend WithEvents chkCombineModules As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cboTestLevel As System.Windows.Forms.ComboBox
    Friend WithEvents lblLevelInfo As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtOpenBook As System.Windows.Forms.TextBox
    Friend WithEvents txtMidTerm As System.Windows.Forms.TextBox
    Friend WithEvents txtFinals As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tbTeacherLastName As System.Windows.Forms.TextBox
    Friend WithEvents tbTeacherEmail As System.Windows.Forms.TextBox
    Friend WithEvents tbTeacherZip As System.Windows.Forms.TextBox
    Friend WithEvents tbTeacherUserName As System.Windows.Forms.TextBox
    Friend WithEvents tbTeacherPassword As System.Windows.Forms.TextBox
    Friend WithEvents tbTeacherHintQuestion As System.Windows.Forms.TextBox
    Friend WithEvents tbTeacherHintAnswer As System.Windows.Forms.TextBox
    Friend WithEvents tbStudentFirstName As System.Windows.Forms.TextBox
    Friend WithEvents tbStudentLastName As System.Windows.Forms.TextBox
    Friend WithEvents tbStudentEmail As System.Windows.Forms.TextBox
    Friend WithEvents tbStudentZip As System.Windows.Forms.TextBox
    Friend WithEvents tbStudentUserName As System.Windows.Forms.TextBox
    Friend WithEvents tbStudentPassword As System.Windows.Forms.TextBox
    Friend WithEvents WizardFinalPage As UtilityLibrary.Wizards.WizardFinalPage
    Friend WithEvents tbStudentHintAnswer As System.Windows.Forms.TextBox
    Friend WithEvents WizardPageAssignment As UtilityLibrary.Wizards.WizardPageBase
    Friend WithEvents tbTeacherFirstName As System.Windows.Forms.TextBox
    Friend WithEvents tbStudentHintQuestion As System.Windows.Forms.TextBox

End Class
End Namespace
