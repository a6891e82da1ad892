Namespace StudyBuddy.SharedLibrary
Partial Class fclsTestBuilder
    Inherits StudyBuddyForm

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

    Friend WithEvents lboModule As System.Windows.Forms.ListBox
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents txtTestName As System.Windows.Forms.TextBox
    Friend WithEvents cboTest As System.Windows.Forms.ComboBox
    Friend WithEvents picTrash As System.Windows.Forms.PictureBox
    Friend WithEvents lboTestModules As System.Windows.Forms.ListBox
    Friend WithEvents txtCreatedBy As System.Windows.Forms.TextBox
    Friend WithEvents cboOrganization As System.Windows.Forms.ComboBox
    Friend WithEvents chkGeneralPublic As System.Windows.Forms.CheckBox
    Friend WithEvents chkFree As System.Windows.Forms.CheckBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lboType As System.Windows.Forms.ListBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lboLevel As System.Windows.Forms.ListBox
    Friend WithEvents lblLevel As System.Windows.Forms.Label
    Friend WithEvents lboCategory As System.Windows.Forms.ListBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lboRegion As System.Windows.Forms.ListBox
    Friend WithEvents lblRegion As System.Windows.Forms.Label
    Friend WithEvents lboLanguage As System.Windows.Forms.ListBox
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TestInfo As System.Windows.Forms.TabPage
    Friend WithEvents TestModules As System.Windows.Forms.TabPage
    Friend WithEvents SelectCriteria As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnTestCreate As System.Windows.Forms.Button
    Friend WithEvents btnTestDelete As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnTestUpload As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnModuleAdd As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnRemoveModule As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(fclsTestBuilder))
        Me.lboModule = New System.Windows.Forms.ListBox
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.txtTestName = New System.Windows.Forms.TextBox
        Me.cboTest = New System.Windows.Forms.ComboBox
        Me.lboTestModules = New System.Windows.Forms.ListBox
        Me.picTrash = New System.Windows.Forms.PictureBox
        Me.txtCreatedBy = New System.Windows.Forms.TextBox
        Me.cboOrganization = New System.Windows.Forms.ComboBox
        Me.chkGeneralPublic = New System.Windows.Forms.CheckBox
        Me.chkFree = New System.Windows.Forms.CheckBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.lboType = New System.Windows.Forms.ListBox
        Me.lblType = New System.Windows.Forms.Label
        Me.lboLevel = New System.Windows.Forms.ListBox
        Me.lblLevel = New System.Windows.Forms.Label
        Me.lboCategory = New System.Windows.Forms.ListBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.lboRegion = New System.Windows.Forms.ListBox
        Me.lblRegion = New System.Windows.Forms.Label
        Me.lboLanguage = New System.Windows.Forms.ListBox
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnDone = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TestInfo = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnTestUpload = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnTestDelete = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnTestCreate = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.SelectCriteria = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TestModules = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnRemoveModule = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnModuleAdd = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TestInfo.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SelectCriteria.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TestModules.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lboModule
        '
        Me.lboModule.Location = New System.Drawing.Point(16, 72)
        Me.lboModule.Name = "lboModule"
        Me.lboModule.Size = New System.Drawing.Size(160, 121)
        Me.lboModule.TabIndex = 2
        Me.lboModule.TabStop = False
        '
        'cboCategory
        '
        Me.cboCategory.Location = New System.Drawing.Point(16, 24)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(160, 21)
        Me.cboCategory.TabIndex = 0
        Me.cboCategory.TabStop = False
        '
        'txtTestName
        '
        Me.txtTestName.Location = New System.Drawing.Point(16, 24)
        Me.txtTestName.Name = "txtTestName"
        Me.txtTestName.Size = New System.Drawing.Size(160, 20)
        Me.txtTestName.TabIndex = 0
        Me.txtTestName.Text = ""
        '
        'cboTest
        '
        Me.cboTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTest.Location = New System.Drawing.Point(16, 24)
        Me.cboTest.Name = "cboTest"
        Me.cboTest.Size = New System.Drawing.Size(160, 21)
        Me.cboTest.TabIndex = 0
        Me.cboTest.TabStop = False
        '
        'lboTestModules
        '
        Me.lboTestModules.AllowDrop = True
        Me.lboTestModules.Location = New System.Drawing.Point(16, 24)
        Me.lboTestModules.Name = "lboTestModules"
        Me.lboTestModules.Size = New System.Drawing.Size(160, 95)
        Me.lboTestModules.TabIndex = 0
        Me.lboTestModules.TabStop = False
        '
        'picTrash
        '
        Me.picTrash.Image = CType(resources.GetObject("picTrash.Image"), System.Drawing.Image)
        Me.picTrash.Location = New System.Drawing.Point(64, 136)
        Me.picTrash.Name = "picTrash"
        Me.picTrash.Size = New System.Drawing.Size(64, 64)
        Me.picTrash.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTrash.TabIndex = 11
        Me.picTrash.TabStop = False
        '
        'txtCreatedBy
        '
        Me.txtCreatedBy.Location = New System.Drawing.Point(16, 72)
        Me.txtCreatedBy.Name = "txtCreatedBy"
        Me.txtCreatedBy.Size = New System.Drawing.Size(160, 20)
        Me.txtCreatedBy.TabIndex = 2
        Me.txtCreatedBy.Text = ""
        '
        'cboOrganization
        '
        Me.cboOrganization.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cboOrganization.Location = New System.Drawing.Point(16, 168)
        Me.cboOrganization.Name = "cboOrganization"
        Me.cboOrganization.Size = New System.Drawing.Size(160, 21)
        Me.cboOrganization.TabIndex = 6
        '
        'chkGeneralPublic
        '
        Me.chkGeneralPublic.Location = New System.Drawing.Point(16, 272)
        Me.chkGeneralPublic.Name = "chkGeneralPublic"
        Me.chkGeneralPublic.Size = New System.Drawing.Size(160, 24)
        Me.chkGeneralPublic.TabIndex = 10
        Me.chkGeneralPublic.Text = "General Public"
        Me.chkGeneralPublic.Visible = False
        '
        'chkFree
        '
        Me.chkFree.Location = New System.Drawing.Point(16, 224)
        Me.chkFree.Name = "chkFree"
        Me.chkFree.Size = New System.Drawing.Size(160, 24)
        Me.chkFree.TabIndex = 8
        Me.chkFree.Text = "Free"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(16, 120)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(160, 20)
        Me.txtEmail.TabIndex = 4
        Me.txtEmail.Text = ""
        '
        'lboType
        '
        Me.lboType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lboType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lboType.Location = New System.Drawing.Point(616, 80)
        Me.lboType.Name = "lboType"
        Me.lboType.Size = New System.Drawing.Size(128, 225)
        Me.lboType.TabIndex = 10
        Me.lboType.TabStop = False
        '
        'lblType
        '
        Me.lblType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.Location = New System.Drawing.Point(616, 64)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(128, 16)
        Me.lblType.TabIndex = 9
        Me.lblType.Text = "Type"
        '
        'lboLevel
        '
        Me.lboLevel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lboLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lboLevel.Location = New System.Drawing.Point(464, 80)
        Me.lboLevel.Name = "lboLevel"
        Me.lboLevel.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lboLevel.Size = New System.Drawing.Size(128, 225)
        Me.lboLevel.TabIndex = 8
        Me.lboLevel.TabStop = False
        '
        'lblLevel
        '
        Me.lblLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevel.Location = New System.Drawing.Point(464, 64)
        Me.lblLevel.Name = "lblLevel"
        Me.lblLevel.Size = New System.Drawing.Size(128, 16)
        Me.lblLevel.TabIndex = 7
        Me.lblLevel.Text = "Level"
        '
        'lboCategory
        '
        Me.lboCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lboCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lboCategory.Location = New System.Drawing.Point(312, 80)
        Me.lboCategory.Name = "lboCategory"
        Me.lboCategory.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lboCategory.Size = New System.Drawing.Size(128, 225)
        Me.lboCategory.TabIndex = 6
        Me.lboCategory.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(312, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 16)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Test Categories"
        '
        'lboRegion
        '
        Me.lboRegion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lboRegion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lboRegion.Location = New System.Drawing.Point(160, 80)
        Me.lboRegion.Name = "lboRegion"
        Me.lboRegion.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lboRegion.Size = New System.Drawing.Size(128, 225)
        Me.lboRegion.TabIndex = 4
        Me.lboRegion.TabStop = False
        '
        'lblRegion
        '
        Me.lblRegion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegion.Location = New System.Drawing.Point(160, 64)
        Me.lblRegion.Name = "lblRegion"
        Me.lblRegion.Size = New System.Drawing.Size(128, 16)
        Me.lblRegion.TabIndex = 3
        Me.lblRegion.Text = "Region"
        '
        'lboLanguage
        '
        Me.lboLanguage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lboLanguage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lboLanguage.Location = New System.Drawing.Point(16, 80)
        Me.lboLanguage.Name = "lboLanguage"
        Me.lboLanguage.Size = New System.Drawing.Size(128, 225)
        Me.lboLanguage.TabIndex = 2
        Me.lboLanguage.TabStop = False
        '
        'lblLanguage
        '
        Me.lblLanguage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLanguage.Location = New System.Drawing.Point(16, 64)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(128, 16)
        Me.lblLanguage.TabIndex = 1
        Me.lblLanguage.Text = "Language"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(728, 21)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Specify the selection criteria to be used when searching for the Test."
        '
        'btnDone
        '
        Me.btnDone.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDone.Location = New System.Drawing.Point(696, 400)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(80, 23)
        Me.btnDone.TabIndex = 1
        Me.btnDone.Text = "Done"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TestInfo)
        Me.TabControl1.Controls.Add(Me.SelectCriteria)
        Me.TabControl1.Controls.Add(Me.TestModules)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(800, 384)
        Me.TabControl1.TabIndex = 0
        '
        'TestInfo
        '
        Me.TestInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TestInfo.Controls.Add(Me.GroupBox2)
        Me.TestInfo.Controls.Add(Me.GroupBox1)
        Me.TestInfo.Location = New System.Drawing.Point(4, 22)
        Me.TestInfo.Name = "TestInfo"
        Me.TestInfo.Size = New System.Drawing.Size(792, 358)
        Me.TestInfo.TabIndex = 0
        Me.TestInfo.Text = "Test Information"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtTestName)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtCreatedBy)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtEmail)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cboOrganization)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.chkGeneralPublic)
        Me.GroupBox2.Controls.Add(Me.chkFree)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(408, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(368, 320)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Label14
        '
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label14.Location = New System.Drawing.Point(192, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(160, 32)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Enter a name for the Test."
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(192, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 32)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Enter the Test author's name."
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(192, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 32)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Enter the Testt author's email address."
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(192, 168)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 32)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Select an organization for the Test."
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(192, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 40)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Check this box to make the Test free to all downloaders."
        '
        'Label15
        '
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label15.Location = New System.Drawing.Point(192, 264)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(160, 40)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Check this box to allow the general public to access the Test."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnTestUpload)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.btnTestDelete)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.btnTestCreate)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cboTest)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 320)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'btnTestUpload
        '
        Me.btnTestUpload.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTestUpload.Location = New System.Drawing.Point(56, 240)
        Me.btnTestUpload.Name = "btnTestUpload"
        Me.btnTestUpload.Size = New System.Drawing.Size(80, 23)
        Me.btnTestUpload.TabIndex = 8
        Me.btnTestUpload.Text = "Upload"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button1.Location = New System.Drawing.Point(56, 184)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Verify"
        '
        'btnTestDelete
        '
        Me.btnTestDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTestDelete.Location = New System.Drawing.Point(56, 128)
        Me.btnTestDelete.Name = "btnTestDelete"
        Me.btnTestDelete.Size = New System.Drawing.Size(80, 23)
        Me.btnTestDelete.TabIndex = 4
        Me.btnTestDelete.Text = "Delete"
        '
        'Label11
        '
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Location = New System.Drawing.Point(192, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(160, 32)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Click the create button to create a new Test."
        '
        'btnTestCreate
        '
        Me.btnTestCreate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTestCreate.Location = New System.Drawing.Point(56, 72)
        Me.btnTestCreate.Name = "btnTestCreate"
        Me.btnTestCreate.Size = New System.Drawing.Size(80, 23)
        Me.btnTestCreate.TabIndex = 2
        Me.btnTestCreate.Text = "Create"
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(192, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 32)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Select the Test that you wish to modify."
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(192, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(160, 40)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Click the delete button to delete the currently selected Test."
        '
        'Label13
        '
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label13.Location = New System.Drawing.Point(192, 184)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(160, 40)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Click the verify button to verify the currently selected Test is ready to be uplo" & _
            "aded."
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(192, 240)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 56)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Click the upload button to upload the currently selected Test to the TelraTro Softw" & _
            "are LLC website."
        '
        'SelectCriteria
        '
        Me.SelectCriteria.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SelectCriteria.Controls.Add(Me.GroupBox3)
        Me.SelectCriteria.Location = New System.Drawing.Point(4, 22)
        Me.SelectCriteria.Name = "SelectCriteria"
        Me.SelectCriteria.Size = New System.Drawing.Size(792, 358)
        Me.SelectCriteria.TabIndex = 2
        Me.SelectCriteria.Text = "Selection Criteria"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lboLanguage)
        Me.GroupBox3.Controls.Add(Me.lblLanguage)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.lboType)
        Me.GroupBox3.Controls.Add(Me.lblType)
        Me.GroupBox3.Controls.Add(Me.lboLevel)
        Me.GroupBox3.Controls.Add(Me.lblLevel)
        Me.GroupBox3.Controls.Add(Me.lboCategory)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.lboRegion)
        Me.GroupBox3.Controls.Add(Me.lblRegion)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(760, 328)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'TestModules
        '
        Me.TestModules.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TestModules.Controls.Add(Me.GroupBox5)
        Me.TestModules.Controls.Add(Me.GroupBox4)
        Me.TestModules.Location = New System.Drawing.Point(4, 22)
        Me.TestModules.Name = "TestModules"
        Me.TestModules.Size = New System.Drawing.Size(792, 358)
        Me.TestModules.TabIndex = 1
        Me.TestModules.Text = "Modules"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnRemoveModule)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.lboTestModules)
        Me.GroupBox5.Controls.Add(Me.picTrash)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(408, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(368, 296)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "ModuleNames in Test"
        '
        'btnRemoveModule
        '
        Me.btnRemoveModule.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveModule.Location = New System.Drawing.Point(56, 216)
        Me.btnRemoveModule.Name = "btnRemoveModule"
        Me.btnRemoveModule.Size = New System.Drawing.Size(80, 23)
        Me.btnRemoveModule.TabIndex = 4
        Me.btnRemoveModule.Text = "Remove"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(192, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(160, 24)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "These are the Modules that are in the current Test."
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(192, 64)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(160, 40)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Drag a Module from the available Modules window to this list to add it to the test" & _
            "."
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(192, 136)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(160, 40)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "Drag a Module to the trash can to remove it from the Test."
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(192, 216)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(160, 56)
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "You may also click the Remove button to remove the currently select Module from t" & _
            "he Test."
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnModuleAdd)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.cboCategory)
        Me.GroupBox4.Controls.Add(Me.lboModule)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(368, 296)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Available Modules"
        '
        'btnModuleAdd
        '
        Me.btnModuleAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnModuleAdd.Location = New System.Drawing.Point(56, 216)
        Me.btnModuleAdd.Name = "btnModuleAdd"
        Me.btnModuleAdd.Size = New System.Drawing.Size(80, 23)
        Me.btnModuleAdd.TabIndex = 5
        Me.btnModuleAdd.Text = "Add"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(192, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 32)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Select a Module to add to the current Test."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(192, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select a category to search for available Modules."
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(192, 136)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(160, 40)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Drag the Module to the Test window to add the Module to the current Test."
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(192, 216)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(160, 40)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "You may also click the add button to add the Module to the current Test."
        '
        'fclsTestBuilder
        '
        Me.AcceptButton = Me.btnDone
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(794, 440)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnDone)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fclsTestBuilder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AppName - Edit Test"
        Me.TabControl1.ResumeLayout(False)
        Me.TestInfo.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.SelectCriteria.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TestModules.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
