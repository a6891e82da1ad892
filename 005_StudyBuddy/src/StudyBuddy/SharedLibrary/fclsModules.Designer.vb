Namespace StudyBuddy.SharedLibrary
Partial Class fclsModules
    Inherits StudyBuddyForm

    Friend WithEvents txtCreator As System.Windows.Forms.TextBox
    Friend WithEvents txtModuleDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtModuleName As System.Windows.Forms.TextBox
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnLoadDefaultPicture As System.Windows.Forms.Button
    Friend WithEvents picDefault As System.Windows.Forms.PictureBox
    Friend WithEvents chkAllowRandom As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowDownload As System.Windows.Forms.CheckBox
    Friend WithEvents cboOrganization As System.Windows.Forms.ComboBox
    Friend WithEvents chkFree As System.Windows.Forms.CheckBox
    Friend WithEvents chkGeneralPublic As System.Windows.Forms.CheckBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents flash As AxShockwaveFlashObjects.AxShockwaveFlash
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents lboLanguage As System.Windows.Forms.ListBox
    Friend WithEvents lboRegion As System.Windows.Forms.ListBox
    Friend WithEvents lblRegion As System.Windows.Forms.Label
    Friend WithEvents lboCategory As System.Windows.Forms.ListBox
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents lboLevel As System.Windows.Forms.ListBox
    Friend WithEvents lblLevel As System.Windows.Forms.Label
    Friend WithEvents lboType As System.Windows.Forms.ListBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ModuleInfo As System.Windows.Forms.TabPage
    Friend WithEvents SelectionCriteria As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(fclsModules))
        Me.txtCreator = New System.Windows.Forms.TextBox
        Me.txtModuleDesc = New System.Windows.Forms.TextBox
        Me.txtModuleName = New System.Windows.Forms.TextBox
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog
        Me.btnLoadDefaultPicture = New System.Windows.Forms.Button
        Me.picDefault = New System.Windows.Forms.PictureBox
        Me.chkAllowRandom = New System.Windows.Forms.CheckBox
        Me.chkAllowDownload = New System.Windows.Forms.CheckBox
        Me.cboOrganization = New System.Windows.Forms.ComboBox
        Me.chkFree = New System.Windows.Forms.CheckBox
        Me.chkGeneralPublic = New System.Windows.Forms.CheckBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.flash = New AxShockwaveFlashObjects.AxShockwaveFlash
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.lboLanguage = New System.Windows.Forms.ListBox
        Me.lboRegion = New System.Windows.Forms.ListBox
        Me.lblRegion = New System.Windows.Forms.Label
        Me.lboCategory = New System.Windows.Forms.ListBox
        Me.lblCategory = New System.Windows.Forms.Label
        Me.lboLevel = New System.Windows.Forms.ListBox
        Me.lblLevel = New System.Windows.Forms.Label
        Me.lboType = New System.Windows.Forms.ListBox
        Me.lblType = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnDone = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.ModuleInfo = New System.Windows.Forms.TabPage
        Me.SelectionCriteria = New System.Windows.Forms.TabPage
        CType(Me.flash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.ModuleInfo.SuspendLayout()
        Me.SelectionCriteria.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCreator
        '
        Me.txtCreator.Location = New System.Drawing.Point(16, 128)
        Me.txtCreator.Name = "txtCreator"
        Me.txtCreator.Size = New System.Drawing.Size(160, 20)
        Me.txtCreator.TabIndex = 4
        Me.txtCreator.Text = ""
        '
        'txtModuleDesc
        '
        Me.txtModuleDesc.Location = New System.Drawing.Point(16, 80)
        Me.txtModuleDesc.Multiline = True
        Me.txtModuleDesc.Name = "txtModuleDesc"
        Me.txtModuleDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtModuleDesc.Size = New System.Drawing.Size(160, 32)
        Me.txtModuleDesc.TabIndex = 2
        Me.txtModuleDesc.Text = "This is a description of the Module.  The Module description is multiline to acco" & _
        "modate a longer description."
        '
        'txtModuleName
        '
        Me.txtModuleName.Location = New System.Drawing.Point(16, 32)
        Me.txtModuleName.Name = "txtModuleName"
        Me.txtModuleName.Size = New System.Drawing.Size(160, 20)
        Me.txtModuleName.TabIndex = 0
        Me.txtModuleName.Text = ""
        '
        'dlgOpenFile
        '
        Me.dlgOpenFile.Filter = ".jpg (*.jpg)|*.jpg|bitmaps (*.bmp)|*.bmp|.gif (*.gif)|*.gif|All files (*.*)|*.*"
        Me.dlgOpenFile.InitialDirectory = "%MY DOCUMENTS%"
        Me.dlgOpenFile.RestoreDirectory = True
        Me.dlgOpenFile.Title = "Select Default Picture"
        '
        'btnLoadDefaultPicture
        '
        Me.btnLoadDefaultPicture.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLoadDefaultPicture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadDefaultPicture.Location = New System.Drawing.Point(384, 120)
        Me.btnLoadDefaultPicture.Name = "btnLoadDefaultPicture"
        Me.btnLoadDefaultPicture.Size = New System.Drawing.Size(80, 23)
        Me.btnLoadDefaultPicture.TabIndex = 18
        Me.btnLoadDefaultPicture.Text = "Picture"
        '
        'picDefault
        '
        Me.picDefault.Location = New System.Drawing.Point(392, 168)
        Me.picDefault.Name = "picDefault"
        Me.picDefault.Size = New System.Drawing.Size(136, 136)
        Me.picDefault.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDefault.TabIndex = 31
        Me.picDefault.TabStop = False
        '
        'chkAllowRandom
        '
        Me.chkAllowRandom.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAllowRandom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowRandom.Location = New System.Drawing.Point(16, 272)
        Me.chkAllowRandom.Name = "chkAllowRandom"
        Me.chkAllowRandom.Size = New System.Drawing.Size(160, 24)
        Me.chkAllowRandom.TabIndex = 10
        Me.chkAllowRandom.Text = "Allow Random Questions"
        '
        'chkAllowDownload
        '
        Me.chkAllowDownload.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAllowDownload.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowDownload.Location = New System.Drawing.Point(384, 80)
        Me.chkAllowDownload.Name = "chkAllowDownload"
        Me.chkAllowDownload.Size = New System.Drawing.Size(152, 24)
        Me.chkAllowDownload.TabIndex = 16
        Me.chkAllowDownload.Text = "Allow Download"
        '
        'cboOrganization
        '
        Me.cboOrganization.Location = New System.Drawing.Point(16, 224)
        Me.cboOrganization.Name = "cboOrganization"
        Me.cboOrganization.Size = New System.Drawing.Size(160, 21)
        Me.cboOrganization.Sorted = True
        Me.cboOrganization.TabIndex = 8
        '
        'chkFree
        '
        Me.chkFree.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkFree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFree.Location = New System.Drawing.Point(384, 24)
        Me.chkFree.Name = "chkFree"
        Me.chkFree.Size = New System.Drawing.Size(150, 24)
        Me.chkFree.TabIndex = 14
        Me.chkFree.Text = "Free"
        '
        'chkGeneralPublic
        '
        Me.chkGeneralPublic.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkGeneralPublic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGeneralPublic.Location = New System.Drawing.Point(16, 328)
        Me.chkGeneralPublic.Name = "chkGeneralPublic"
        Me.chkGeneralPublic.Size = New System.Drawing.Size(160, 24)
        Me.chkGeneralPublic.TabIndex = 12
        Me.chkGeneralPublic.Text = "General Public"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(16, 176)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(160, 20)
        Me.txtEmail.TabIndex = 6
        Me.txtEmail.Text = ""
        '
        'flash
        '
        Me.flash.ContainingControl = Me
        Me.flash.Enabled = True
        Me.flash.Location = New System.Drawing.Point(392, 168)
        Me.flash.Name = "flash"
        Me.flash.OcxState = CType(resources.GetObject("flash.OcxState"), System.Windows.Forms.AxHost.State)
        Me.flash.Size = New System.Drawing.Size(136, 136)
        Me.flash.TabIndex = 21
        Me.flash.Visible = False
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(718, 21)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Specify the selection criteria to be used when searching for the Module."
        '
        'lblLanguage
        '
        Me.lblLanguage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblLanguage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLanguage.Location = New System.Drawing.Point(16, 48)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(128, 16)
        Me.lblLanguage.TabIndex = 1
        Me.lblLanguage.Text = "Language"
        '
        'lboLanguage
        '
        Me.lboLanguage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lboLanguage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lboLanguage.Location = New System.Drawing.Point(16, 64)
        Me.lboLanguage.Name = "lboLanguage"
        Me.lboLanguage.Size = New System.Drawing.Size(128, 303)
        Me.lboLanguage.TabIndex = 2
        Me.lboLanguage.TabStop = False
        '
        'lboRegion
        '
        Me.lboRegion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lboRegion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lboRegion.Location = New System.Drawing.Point(160, 64)
        Me.lboRegion.Name = "lboRegion"
        Me.lboRegion.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lboRegion.Size = New System.Drawing.Size(128, 303)
        Me.lboRegion.TabIndex = 4
        Me.lboRegion.TabStop = False
        '
        'lblRegion
        '
        Me.lblRegion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblRegion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegion.Location = New System.Drawing.Point(160, 48)
        Me.lblRegion.Name = "lblRegion"
        Me.lblRegion.Size = New System.Drawing.Size(128, 16)
        Me.lblRegion.TabIndex = 3
        Me.lblRegion.Text = "Region"
        '
        'lboCategory
        '
        Me.lboCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lboCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lboCategory.Location = New System.Drawing.Point(304, 64)
        Me.lboCategory.Name = "lboCategory"
        Me.lboCategory.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lboCategory.Size = New System.Drawing.Size(128, 303)
        Me.lboCategory.TabIndex = 6
        Me.lboCategory.TabStop = False
        '
        'lblCategory
        '
        Me.lblCategory.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategory.Location = New System.Drawing.Point(304, 48)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(128, 16)
        Me.lblCategory.TabIndex = 5
        Me.lblCategory.Text = "Category"
        '
        'lboLevel
        '
        Me.lboLevel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lboLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lboLevel.Location = New System.Drawing.Point(448, 64)
        Me.lboLevel.Name = "lboLevel"
        Me.lboLevel.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lboLevel.Size = New System.Drawing.Size(128, 303)
        Me.lboLevel.TabIndex = 8
        Me.lboLevel.TabStop = False
        '
        'lblLevel
        '
        Me.lblLevel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevel.Location = New System.Drawing.Point(448, 48)
        Me.lblLevel.Name = "lblLevel"
        Me.lblLevel.Size = New System.Drawing.Size(128, 16)
        Me.lblLevel.TabIndex = 7
        Me.lblLevel.Text = "Level"
        '
        'lboType
        '
        Me.lboType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lboType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lboType.Location = New System.Drawing.Point(600, 64)
        Me.lboType.Name = "lboType"
        Me.lboType.Size = New System.Drawing.Size(128, 303)
        Me.lboType.TabIndex = 10
        Me.lboType.TabStop = False
        '
        'lblType
        '
        Me.lblType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.Location = New System.Drawing.Point(600, 48)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(128, 16)
        Me.lblType.TabIndex = 9
        Me.lblType.Text = "Type"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblLanguage)
        Me.GroupBox1.Controls.Add(Me.lboLanguage)
        Me.GroupBox1.Controls.Add(Me.lboRegion)
        Me.GroupBox1.Controls.Add(Me.lblRegion)
        Me.GroupBox1.Controls.Add(Me.lboCategory)
        Me.GroupBox1.Controls.Add(Me.lblCategory)
        Me.GroupBox1.Controls.Add(Me.lboLevel)
        Me.GroupBox1.Controls.Add(Me.lblLevel)
        Me.GroupBox1.Controls.Add(Me.lboType)
        Me.GroupBox1.Controls.Add(Me.lblType)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(744, 384)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'btnDone
        '
        Me.btnDone.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDone.Location = New System.Drawing.Point(704, 464)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.TabIndex = 1
        Me.btnDone.Text = "Done"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtModuleName)
        Me.GroupBox2.Controls.Add(Me.txtModuleDesc)
        Me.GroupBox2.Controls.Add(Me.txtCreator)
        Me.GroupBox2.Controls.Add(Me.txtEmail)
        Me.GroupBox2.Controls.Add(Me.cboOrganization)
        Me.GroupBox2.Controls.Add(Me.chkAllowRandom)
        Me.GroupBox2.Controls.Add(Me.chkGeneralPublic)
        Me.GroupBox2.Controls.Add(Me.chkFree)
        Me.GroupBox2.Controls.Add(Me.chkAllowDownload)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.btnLoadDefaultPicture)
        Me.GroupBox2.Controls.Add(Me.picDefault)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.flash)
        Me.GroupBox2.Controls.Add(Me.btnDelete)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(752, 384)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(552, 168)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(184, 40)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "This is a preview of the default picture for the Module."
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(552, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(184, 32)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Check this box to allow the Module to be given away for free."
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(192, 272)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 40)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Select this checkbox to allow the Module to be assigned with questions in random" & _
        " order."
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(192, 224)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(176, 32)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Select an organization for this Module."
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(192, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 32)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Enter the Module author's email address."
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(192, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 32)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Enter the Module author's name."
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(192, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 32)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Enter a description for the Module."
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(192, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 24)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Enter a name for this Module."
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(192, 328)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(176, 32)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Check this box to make the Module available to the general public."
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Location = New System.Drawing.Point(552, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(184, 32)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Check this box to allow the Module to be downloaded."
        '
        'Label11
        '
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Location = New System.Drawing.Point(552, 120)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(184, 32)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Click the Picture button to select a default picture for the Module."
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Location = New System.Drawing.Point(384, 320)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(80, 23)
        Me.btnDelete.TabIndex = 23
        Me.btnDelete.Text = "Delete"
        '
        'Label13
        '
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label13.Location = New System.Drawing.Point(552, 312)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(184, 32)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Click the Delete button to delete this Module."
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.ModuleInfo)
        Me.TabControl1.Controls.Add(Me.SelectionCriteria)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(792, 448)
        Me.TabControl1.TabIndex = 0
        '
        'ModuleInfo
        '
        Me.ModuleInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.ModuleInfo.Controls.Add(Me.GroupBox2)
        Me.ModuleInfo.Location = New System.Drawing.Point(4, 22)
        Me.ModuleInfo.Name = "ModuleInfo"
        Me.ModuleInfo.Size = New System.Drawing.Size(784, 422)
        Me.ModuleInfo.TabIndex = 0
        Me.ModuleInfo.Text = "Module Information"
        '
        'SelectionCriteria
        '
        Me.SelectionCriteria.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.SelectionCriteria.Controls.Add(Me.GroupBox1)
        Me.SelectionCriteria.Location = New System.Drawing.Point(4, 22)
        Me.SelectionCriteria.Name = "SelectionCriteria"
        Me.SelectionCriteria.Size = New System.Drawing.Size(784, 422)
        Me.SelectionCriteria.TabIndex = 1
        Me.SelectionCriteria.Text = "Selection Criteria"
        '
        'fclsModules
        '
        Me.AcceptButton = Me.btnDone
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(794, 504)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnDone)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fclsModules"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AppName - Edit Module"
        CType(Me.flash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ModuleInfo.ResumeLayout(False)
        Me.SelectionCriteria.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
