Namespace StudyBuddy.SharedLibrary
Partial Public Class fclsImport
    Inherits StudyBuddyForm
#Region " Windows Form Designer generated code "


    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Art History", "Description of Art History Test", "$9.95"}, -1)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Eastern Capitals", "Capitals of States on the East Coast", "$9.95"}, -1)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("aaaa")
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("bbbb")
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("cccc")
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("ddd")
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("eee")
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Art History", "$9.95"}, -1)
        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        Me.WizardSearch = New UtilityLibrary.Wizards.WizardForm
        Me.WelcomePage = New UtilityLibrary.Wizards.WizardWelcomePage
        Me.WizardLanguages = New UtilityLibrary.Wizards.WizardPageBase
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.lblLanguageResults = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.lbLanguage = New System.Windows.Forms.ListBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.btnApplyLanguage = New System.Windows.Forms.Button
        Me.WizardRegions = New UtilityLibrary.Wizards.WizardPageBase
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.lblRegionResults = New System.Windows.Forms.Label
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.lbRegions = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnApplyRegion = New System.Windows.Forms.Button
        Me.WizardTypes = New UtilityLibrary.Wizards.WizardPageBase
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblTypeResults = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.btnApplyType = New System.Windows.Forms.Button
        Me.lbTypes = New System.Windows.Forms.ListBox
        Me.WizardCategory = New UtilityLibrary.Wizards.WizardPageBase
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnApplyCats = New System.Windows.Forms.Button
        Me.lbCats = New System.Windows.Forms.ListBox
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.lblCatResults = New System.Windows.Forms.Label
        Me.WizardGradeLevel = New UtilityLibrary.Wizards.WizardPageBase
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lblGradeResults = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.btnApplyGrades = New System.Windows.Forms.Button
        Me.lbGrades = New System.Windows.Forms.ListBox
        Me.WizardPageKeywords = New UtilityLibrary.Wizards.WizardPageBase
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.lblKeywordResults = New System.Windows.Forms.Label
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.AnyOfTheseKeywords = New System.Windows.Forms.CheckBox
        Me.KeywordsTextBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnApplyKeywords = New System.Windows.Forms.Button
        Me.WizardSelect = New UtilityLibrary.Wizards.WizardPageBase
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.lblSearchResults = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.tbCouponCode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar
        Me.lvResults = New System.Windows.Forms.ListView
        Me.chTestName = New System.Windows.Forms.ColumnHeader
        Me.chTestDesc = New System.Windows.Forms.ColumnHeader
        Me.chTestCost = New System.Windows.Forms.ColumnHeader
        Me.WizardAddressInfo = New UtilityLibrary.Wizards.WizardPageBase
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.EmailTextBox = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.LastNameTextBox = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.MITextBox = New System.Windows.Forms.TextBox
        Me.FirstNameTextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.WizardPurchaseInfo = New UtilityLibrary.Wizards.WizardPageBase
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ZipCodeTextBox = New System.Windows.Forms.TextBox
        Me.Address2TextBox = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TelephoneTextBox = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.StateTextBox = New System.Windows.Forms.TextBox
        Me.CityTextBox = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Address1TextBox = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.CVVTextBox = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.CCNameTextBox = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ExpirationDateTextBox = New System.Windows.Forms.TextBox
        Me.CCNumberTextBox = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.WizardConfirmPurchase = New UtilityLibrary.Wizards.WizardPageBase
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.EmailLabel = New System.Windows.Forms.Label
        Me.ExpirationDateLabel = New System.Windows.Forms.Label
        Me.FullNameLabel = New System.Windows.Forms.Label
        Me.ListViewPurchaseSummary = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.Address12Label = New System.Windows.Forms.Label
        Me.CityStateZipLabel = New System.Windows.Forms.Label
        Me.CCNumberLabel = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.GrandTotalLabel = New System.Windows.Forms.Label
        Me.WizardFinalPage = New UtilityLibrary.Wizards.WizardFinalPage
        Me.DebugFillButton = New System.Windows.Forms.Button
        Me.WizardLanguages.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.WizardRegions.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.WizardTypes.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.WizardCategory.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.WizardGradeLevel.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.WizardPageKeywords.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.WizardSelect.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.WizardAddressInfo.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.WizardPurchaseInfo.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.WizardConfirmPurchase.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.SuspendLayout()
        '
        'WizardForm
        '
        Me.WizardSearch.Location = New System.Drawing.Point(0, 0)
        Me.WizardSearch.Name = "WizardForm"
        Me.WizardSearch.PageIndex = 0
        Me.WizardSearch.Pages.AddRange(New UtilityLibrary.Wizards.WizardPageBase() {Me.WelcomePage, Me.WizardLanguages, Me.WizardRegions, Me.WizardTypes, Me.WizardCategory, Me.WizardGradeLevel, Me.WizardPageKeywords, Me.WizardSelect, Me.WizardAddressInfo, Me.WizardPurchaseInfo, Me.WizardConfirmPurchase, Me.WizardFinalPage})
        Me.WizardSearch.Size = New System.Drawing.Size(632, 444)
        Me.WizardSearch.TabIndex = 0
        '
        'WelcomePage
        '
        Me.WelcomePage.BackColor = System.Drawing.Color.White
        Me.WelcomePage.Description = "This wizard will guide you through the process of searching for " & TestName & "s" & " and downloading them."
        Me.WelcomePage.Description2 = ""
        Me.WelcomePage.Index = 0
        Me.WelcomePage.Name = "WelcomePage"
        Me.WelcomePage.Size = New System.Drawing.Size(632, 397)
        Me.WelcomePage.TabIndex = 0
        Me.WelcomePage.Title = "Welcome to the AppName " & TestName & " Search and Import " & "Wizard"
        Me.WelcomePage.WizardPageParent = Me.WizardSearch
        '
        'WizardLanguages
        '
        Me.WizardLanguages.Controls.Add(Me.GroupBox5)
        Me.WizardLanguages.Controls.Add(Me.GroupBox8)
        Me.WizardLanguages.Description = "Choose the Language of the " & TestName & "s you wish to view"
        Me.WizardLanguages.Index = 1
        Me.WizardLanguages.Name = "WizardLanguages"
        Me.WizardLanguages.Size = New System.Drawing.Size(616, 333)
        Me.WizardLanguages.TabIndex = 0
        Me.WizardLanguages.Title = Nothing
        Me.WizardLanguages.WizardPageParent = Me.WizardSearch
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PictureBox3)
        Me.GroupBox5.Controls.Add(Me.lblLanguageResults)
        Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox5.Location = New System.Drawing.Point(72, 224)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(472, 72)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Search Results"
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(16, 24)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.TabIndex = 1
        Me.PictureBox3.TabStop = False
        '
        'lblLanguageResults
        '
        Me.lblLanguageResults.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblLanguageResults.Location = New System.Drawing.Point(64, 24)
        Me.lblLanguageResults.Name = "lblLanguageResults"
        Me.lblLanguageResults.Size = New System.Drawing.Size(392, 24)
        Me.lblLanguageResults.TabIndex = 0
        Me.lblLanguageResults.Text = "0 " & TestName & "s match your selection criteria"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lbLanguage)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.btnApplyLanguage)
        Me.GroupBox8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox8.Location = New System.Drawing.Point(72, 24)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(472, 184)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "" & TestName & " Languages"
        '
        'lbLanguage
        '
        Me.lbLanguage.Items.AddRange(New Object() {"English", "Spanish", "French", "German"})
        Me.lbLanguage.Location = New System.Drawing.Point(16, 24)
        Me.lbLanguage.Name = "lbLanguage"
        Me.lbLanguage.Size = New System.Drawing.Size(184, 134)
        Me.lbLanguage.TabIndex = 3
        '
        'Label34
        '
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label34.Location = New System.Drawing.Point(224, 64)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(232, 96)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "Click Apply to see the results of your selections.  Click next to move to the nex" & _
        "t page."
        '
        'btnApplyLanguage
        '
        Me.btnApplyLanguage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnApplyLanguage.Location = New System.Drawing.Point(224, 24)
        Me.btnApplyLanguage.Name = "btnApplyLanguage"
        Me.btnApplyLanguage.TabIndex = 1
        Me.btnApplyLanguage.Text = "Apply"
        '
        'WizardRegions
        '
        Me.WizardRegions.Controls.Add(Me.GroupBox2)
        Me.WizardRegions.Controls.Add(Me.GroupBox19)
        Me.WizardRegions.Description = "Choose the regions of the " & TestName & "s you wish to view"
        Me.WizardRegions.Index = 2
        Me.WizardRegions.Name = "WizardRegions"
        Me.WizardRegions.Size = New System.Drawing.Size(616, 333)
        Me.WizardRegions.TabIndex = 2
        Me.WizardRegions.Title = Nothing
        Me.WizardRegions.WizardPageParent = Me.WizardSearch
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PictureBox5)
        Me.GroupBox2.Controls.Add(Me.lblRegionResults)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(72, 224)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(472, 72)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Search Results"
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(16, 24)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.TabIndex = 1
        Me.PictureBox5.TabStop = False
        '
        'lblRegionResults
        '
        Me.lblRegionResults.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblRegionResults.Location = New System.Drawing.Point(64, 24)
        Me.lblRegionResults.Name = "lblRegionResults"
        Me.lblRegionResults.Size = New System.Drawing.Size(392, 24)
        Me.lblRegionResults.TabIndex = 0
        Me.lblRegionResults.Text = "0 " & TestName & "s match your selection criteria"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.lbRegions)
        Me.GroupBox19.Controls.Add(Me.Label3)
        Me.GroupBox19.Controls.Add(Me.btnApplyRegion)
        Me.GroupBox19.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox19.Location = New System.Drawing.Point(72, 24)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(472, 184)
        Me.GroupBox19.TabIndex = 6
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "" & TestName & " Regions"
        '
        'lbRegions
        '
        Me.lbRegions.Items.AddRange(New Object() {"All", "United States", "Canada", "Alabama", "Alaska", "Arizona", "..."})
        Me.lbRegions.Location = New System.Drawing.Point(16, 24)
        Me.lbRegions.Name = "lbRegions"
        Me.lbRegions.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbRegions.Size = New System.Drawing.Size(184, 134)
        Me.lbRegions.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(224, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(232, 96)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Click Apply to see the results of your selections.  Click next to move to the nex" & _
        "t page."
        '
        'btnApplyRegion
        '
        Me.btnApplyRegion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnApplyRegion.Location = New System.Drawing.Point(224, 24)
        Me.btnApplyRegion.Name = "btnApplyRegion"
        Me.btnApplyRegion.TabIndex = 3
        Me.btnApplyRegion.Text = "Apply"
        '
        'WizardTypes
        '
        Me.WizardTypes.Controls.Add(Me.GroupBox3)
        Me.WizardTypes.Controls.Add(Me.GroupBox1)
        Me.WizardTypes.Description = "Choose the types of " & TestName & "s you wish to view"
        Me.WizardTypes.Index = 3
        Me.WizardTypes.Name = "WizardTypes"
        Me.WizardTypes.Size = New System.Drawing.Size(616, 333)
        Me.WizardTypes.TabIndex = 0
        Me.WizardTypes.Title = Nothing
        Me.WizardTypes.WizardPageParent = Me.WizardSearch
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PictureBox1)
        Me.GroupBox3.Controls.Add(Me.lblTypeResults)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(72, 224)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(472, 72)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Search Results"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(16, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblTypeResults
        '
        Me.lblTypeResults.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTypeResults.Location = New System.Drawing.Point(64, 24)
        Me.lblTypeResults.Name = "lblTypeResults"
        Me.lblTypeResults.Size = New System.Drawing.Size(392, 24)
        Me.lblTypeResults.TabIndex = 0
        Me.lblTypeResults.Text = "0 " & TestName & "s match your selection criteria"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.btnApplyType)
        Me.GroupBox1.Controls.Add(Me.lbTypes)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(72, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(472, 184)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "" & TestName & " Types"
        '
        'Label33
        '
        Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label33.Location = New System.Drawing.Point(224, 64)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(232, 96)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "Click Apply to see the results of your selections.  Click next to move to the nex" & _
        "t page."
        '
        'btnApplyType
        '
        Me.btnApplyType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnApplyType.Location = New System.Drawing.Point(224, 24)
        Me.btnApplyType.Name = "btnApplyType"
        Me.btnApplyType.TabIndex = 5
        Me.btnApplyType.Text = "Apply"
        '
        'lbTypes
        '
        Me.lbTypes.Items.AddRange(New Object() {"General", "Professional", "Educational"})
        Me.lbTypes.Location = New System.Drawing.Point(16, 24)
        Me.lbTypes.Name = "lbTypes"
        Me.lbTypes.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbTypes.Size = New System.Drawing.Size(184, 134)
        Me.lbTypes.TabIndex = 0
        '
        'WizardCategory
        '
        Me.WizardCategory.Controls.Add(Me.GroupBox17)
        Me.WizardCategory.Controls.Add(Me.GroupBox18)
        Me.WizardCategory.Description = "Choose the categories of the " & TestName & "s you wish to view"
        Me.WizardCategory.Index = 4
        Me.WizardCategory.Name = "WizardCategory"
        Me.WizardCategory.Size = New System.Drawing.Size(616, 333)
        Me.WizardCategory.TabIndex = 0
        Me.WizardCategory.Title = Nothing
        Me.WizardCategory.WizardPageParent = Me.WizardSearch
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label1)
        Me.GroupBox17.Controls.Add(Me.btnApplyCats)
        Me.GroupBox17.Controls.Add(Me.lbCats)
        Me.GroupBox17.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox17.Location = New System.Drawing.Point(72, 24)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(472, 184)
        Me.GroupBox17.TabIndex = 3
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "" & TestName & " Categories"
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(224, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 96)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Click Apply to see the results of your selections.  Click next to move to the nex" & _
        "t page."
        '
        'btnApplyCats
        '
        Me.btnApplyCats.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnApplyCats.Location = New System.Drawing.Point(224, 24)
        Me.btnApplyCats.Name = "btnApplyCats"
        Me.btnApplyCats.TabIndex = 7
        Me.btnApplyCats.Text = "Apply"
        '
        'lbCats
        '
        Me.lbCats.Items.AddRange(New Object() {"Art", "Aviation", "General", "Geography", "Grammar", "History", "Home Economics", "..."})
        Me.lbCats.Location = New System.Drawing.Point(16, 24)
        Me.lbCats.Name = "lbCats"
        Me.lbCats.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbCats.Size = New System.Drawing.Size(184, 134)
        Me.lbCats.TabIndex = 0
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.PictureBox4)
        Me.GroupBox18.Controls.Add(Me.lblCatResults)
        Me.GroupBox18.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox18.Location = New System.Drawing.Point(72, 224)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(472, 72)
        Me.GroupBox18.TabIndex = 4
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Search Results"
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(16, 24)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.TabIndex = 1
        Me.PictureBox4.TabStop = False
        '
        'lblCatResults
        '
        Me.lblCatResults.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCatResults.Location = New System.Drawing.Point(64, 24)
        Me.lblCatResults.Name = "lblCatResults"
        Me.lblCatResults.Size = New System.Drawing.Size(392, 24)
        Me.lblCatResults.TabIndex = 0
        Me.lblCatResults.Text = "0 " & TestName & "s match your selection criteria"
        '
        'WizardGradeLevel
        '
        Me.WizardGradeLevel.Controls.Add(Me.GroupBox4)
        Me.WizardGradeLevel.Controls.Add(Me.GroupBox6)
        Me.WizardGradeLevel.Description = "Choose the grade level of the " & TestName & "s you wish to view"
        Me.WizardGradeLevel.Index = 5
        Me.WizardGradeLevel.Name = "WizardGradeLevel"
        Me.WizardGradeLevel.Size = New System.Drawing.Size(616, 333)
        Me.WizardGradeLevel.TabIndex = 0
        Me.WizardGradeLevel.Title = Nothing
        Me.WizardGradeLevel.WizardPageParent = Me.WizardSearch
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.PictureBox2)
        Me.GroupBox4.Controls.Add(Me.lblGradeResults)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(72, 224)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(472, 72)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Search Results"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(16, 24)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'lblGradeResults
        '
        Me.lblGradeResults.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblGradeResults.Location = New System.Drawing.Point(64, 24)
        Me.lblGradeResults.Name = "lblGradeResults"
        Me.lblGradeResults.Size = New System.Drawing.Size(392, 24)
        Me.lblGradeResults.TabIndex = 0
        Me.lblGradeResults.Text = "0 " & TestName & "s match your selection criteria"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.btnApplyGrades)
        Me.GroupBox6.Controls.Add(Me.lbGrades)
        Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox6.Location = New System.Drawing.Point(72, 24)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(472, 184)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "" & TestName & " Grade Levels"
        '
        'Label32
        '
        Me.Label32.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label32.Location = New System.Drawing.Point(224, 64)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(232, 96)
        Me.Label32.TabIndex = 10
        Me.Label32.Text = "Click Apply to see the results of your selections.  Click next to move to the nex" & _
        "t page."
        '
        'btnApplyGrades
        '
        Me.btnApplyGrades.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnApplyGrades.Location = New System.Drawing.Point(224, 24)
        Me.btnApplyGrades.Name = "btnApplyGrades"
        Me.btnApplyGrades.TabIndex = 9
        Me.btnApplyGrades.Text = "Apply"
        '
        'lbGrades
        '
        Me.lbGrades.Items.AddRange(New Object() {"All", "College", "High-School", "Pre-Kindergarten", "Kindergarten", "..."})
        Me.lbGrades.Location = New System.Drawing.Point(16, 24)
        Me.lbGrades.Name = "lbGrades"
        Me.lbGrades.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lbGrades.Size = New System.Drawing.Size(184, 134)
        Me.lbGrades.TabIndex = 0
        '
        'WizardPageKeywords
        '
        Me.WizardPageKeywords.Controls.Add(Me.GroupBox7)
        Me.WizardPageKeywords.Controls.Add(Me.GroupBox20)
        Me.WizardPageKeywords.Description = "Choose any keywords you wish to search on."
        Me.WizardPageKeywords.Index = 9
        Me.WizardPageKeywords.Name = "WizardPageKeywords"
        Me.WizardPageKeywords.Size = New System.Drawing.Size(616, 333)
        Me.WizardPageKeywords.TabIndex = 0
        Me.WizardPageKeywords.Title = Nothing
        Me.WizardPageKeywords.WizardPageParent = Me.WizardSearch
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.PictureBox6)
        Me.GroupBox7.Controls.Add(Me.lblKeywordResults)
        Me.GroupBox7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox7.Location = New System.Drawing.Point(72, 224)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(472, 72)
        Me.GroupBox7.TabIndex = 7
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Search Results"
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(16, 24)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.TabIndex = 1
        Me.PictureBox6.TabStop = False
        '
        'lblKeywordResults
        '
        Me.lblKeywordResults.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblKeywordResults.Location = New System.Drawing.Point(64, 24)
        Me.lblKeywordResults.Name = "lblKeywordResults"
        Me.lblKeywordResults.Size = New System.Drawing.Size(392, 24)
        Me.lblKeywordResults.TabIndex = 0
        Me.lblKeywordResults.Text = "0 " & TestName & "s match your selection criteria"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.AnyOfTheseKeywords)
        Me.GroupBox20.Controls.Add(Me.KeywordsTextBox)
        Me.GroupBox20.Controls.Add(Me.Label4)
        Me.GroupBox20.Controls.Add(Me.btnApplyKeywords)
        Me.GroupBox20.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox20.Location = New System.Drawing.Point(72, 24)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(472, 184)
        Me.GroupBox20.TabIndex = 6
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "" & TestName & " Keywords"
        '
        'AnyOfTheseKeywords
        '
        Me.AnyOfTheseKeywords.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.AnyOfTheseKeywords.Location = New System.Drawing.Point(24, 112)
        Me.AnyOfTheseKeywords.Name = "AnyOfTheseKeywords"
        Me.AnyOfTheseKeywords.Size = New System.Drawing.Size(176, 24)
        Me.AnyOfTheseKeywords.TabIndex = 12
        Me.AnyOfTheseKeywords.Text = "Any of These Keywords"
        '
        'KeywordsTextBox
        '
        Me.KeywordsTextBox.Location = New System.Drawing.Point(16, 24)
        Me.KeywordsTextBox.Multiline = True
        Me.KeywordsTextBox.Name = "KeywordsTextBox"
        Me.KeywordsTextBox.Size = New System.Drawing.Size(184, 64)
        Me.KeywordsTextBox.TabIndex = 11
        Me.KeywordsTextBox.Text = ""
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(224, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(232, 96)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Click Apply to see the results of your selections.  Click next to move to the nex" & _
        "t page."
        '
        'btnApplyKeywords
        '
        Me.btnApplyKeywords.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnApplyKeywords.Location = New System.Drawing.Point(224, 24)
        Me.btnApplyKeywords.Name = "btnApplyKeywords"
        Me.btnApplyKeywords.TabIndex = 9
        Me.btnApplyKeywords.Text = "Apply"
        '
        'WizardSelect
        '
        Me.WizardSelect.Controls.Add(Me.GroupBox10)
        Me.WizardSelect.Controls.Add(Me.GroupBox9)
        Me.WizardSelect.Description = "Select the " & TestName & "s you wish to download.  Click next to add them to your shopping " & _
        "cart."
        Me.WizardSelect.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.WizardSelect.Index = 10
        Me.WizardSelect.Name = "WizardSelect"
        Me.WizardSelect.Size = New System.Drawing.Size(616, 333)
        Me.WizardSelect.TabIndex = 0
        Me.WizardSelect.Title = Nothing
        Me.WizardSelect.WizardPageParent = Me.WizardSearch
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lblSearchResults)
        Me.GroupBox10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox10.Location = New System.Drawing.Point(72, 224)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(472, 72)
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.TabStop = False
        '
        'lblSearchResults
        '
        Me.lblSearchResults.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSearchResults.Location = New System.Drawing.Point(64, 24)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.Size = New System.Drawing.Size(392, 40)
        Me.lblSearchResults.TabIndex = 0
        Me.lblSearchResults.Text = "0 " & TestName & "s meet your selection criteria.  You have selected 6 " & TestName & _
        "s for download.  Your total cost will be $72.34"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label18)
        Me.GroupBox9.Controls.Add(Me.tbCouponCode)
        Me.GroupBox9.Controls.Add(Me.Label2)
        Me.GroupBox9.Controls.Add(Me.VScrollBar1)
        Me.GroupBox9.Controls.Add(Me.lvResults)
        Me.GroupBox9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox9.Location = New System.Drawing.Point(72, 24)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(472, 184)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Search Results"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(136, 136)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(312, 32)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "If you have a Coupon or Offer code for your " & TestName & "s,  please enter it here."
        '
        'tbCouponCode
        '
        Me.tbCouponCode.Location = New System.Drawing.Point(16, 152)
        Me.tbCouponCode.Name = "tbCouponCode"
        Me.tbCouponCode.TabIndex = 9
        Me.tbCouponCode.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Coupon Code"
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Location = New System.Drawing.Point(438, 24)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(16, 104)
        Me.VScrollBar1.TabIndex = 1
        '
        'lvResults
        '
        Me.lvResults.CheckBoxes = True
        Me.lvResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chTestName, Me.chTestDesc, Me.chTestCost})
        Me.lvResults.FullRowSelect = True
        ListViewItem1.StateImageIndex = 0
        ListViewItem2.StateImageIndex = 0
        ListViewItem3.StateImageIndex = 0
        ListViewItem4.StateImageIndex = 0
        ListViewItem5.StateImageIndex = 0
        ListViewItem6.StateImageIndex = 0
        ListViewItem7.StateImageIndex = 0
        ListViewItem8.StateImageIndex = 0
        Me.lvResults.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8})
        Me.lvResults.Location = New System.Drawing.Point(16, 24)
        Me.lvResults.Name = "lvResults"
        Me.lvResults.Size = New System.Drawing.Size(440, 104)
        Me.lvResults.TabIndex = 0
        Me.lvResults.View = System.Windows.Forms.View.Details
        '
        'chTestName
        '
        Me.chTestName.Text = "Name"
        Me.chTestName.Width = 120
        '
        'chTestDesc
        '
        Me.chTestDesc.Text = "Description"
        Me.chTestDesc.Width = 248
        '
        'chTestCost
        '
        Me.chTestCost.Text = "Cost"
        Me.chTestCost.Width = 51
        '
        'WizardAddressInfo
        '
        Me.WizardAddressInfo.Controls.Add(Me.Label14)
        Me.WizardAddressInfo.Controls.Add(Me.GroupBox12)
        Me.WizardAddressInfo.Controls.Add(Me.GroupBox11)
        Me.WizardAddressInfo.Description = "Enter your name and email address."
        Me.WizardAddressInfo.Index = 11
        Me.WizardAddressInfo.Name = "WizardAddressInfo"
        Me.WizardAddressInfo.Size = New System.Drawing.Size(616, 333)
        Me.WizardAddressInfo.TabIndex = 0
        Me.WizardAddressInfo.Title = Nothing
        Me.WizardAddressInfo.WizardPageParent = Me.WizardSearch
        '
        'Label14
        '
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label14.Location = New System.Drawing.Point(136, 248)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(392, 40)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "A copy of your order will be sent to this email address"
        '
        'GroupBox12
        '
        Me.GroupBox12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox12.Location = New System.Drawing.Point(72, 224)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(472, 72)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.EmailTextBox)
        Me.GroupBox11.Controls.Add(Me.Label15)
        Me.GroupBox11.Controls.Add(Me.Label7)
        Me.GroupBox11.Controls.Add(Me.LastNameTextBox)
        Me.GroupBox11.Controls.Add(Me.Label6)
        Me.GroupBox11.Controls.Add(Me.MITextBox)
        Me.GroupBox11.Controls.Add(Me.FirstNameTextBox)
        Me.GroupBox11.Controls.Add(Me.Label5)
        Me.GroupBox11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox11.Location = New System.Drawing.Point(72, 24)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(472, 184)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Name and Email Address"
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Location = New System.Drawing.Point(16, 136)
        Me.EmailTextBox.Name = "EmailTextBox"
        Me.EmailTextBox.Size = New System.Drawing.Size(208, 20)
        Me.EmailTextBox.TabIndex = 9
        Me.EmailTextBox.Text = ""
        '
        'Label15
        '
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label15.Location = New System.Drawing.Point(16, 120)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 16)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Email Address"
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(160, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Last Name"
        '
        'LastNameTextBox
        '
        Me.LastNameTextBox.Location = New System.Drawing.Point(160, 40)
        Me.LastNameTextBox.Name = "LastNameTextBox"
        Me.LastNameTextBox.Size = New System.Drawing.Size(144, 20)
        Me.LastNameTextBox.TabIndex = 5
        Me.LastNameTextBox.Text = ""
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(120, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "MI"
        '
        'MITextBox
        '
        Me.MITextBox.Location = New System.Drawing.Point(120, 40)
        Me.MITextBox.Name = "MITextBox"
        Me.MITextBox.Size = New System.Drawing.Size(24, 20)
        Me.MITextBox.TabIndex = 3
        Me.MITextBox.Text = ""
        '
        'FirstNameTextBox
        '
        Me.FirstNameTextBox.Location = New System.Drawing.Point(16, 40)
        Me.FirstNameTextBox.Name = "FirstNameTextBox"
        Me.FirstNameTextBox.Size = New System.Drawing.Size(96, 20)
        Me.FirstNameTextBox.TabIndex = 1
        Me.FirstNameTextBox.Text = ""
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(16, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "First Name"
        '
        'WizardPurchaseInfo
        '
        Me.WizardPurchaseInfo.Controls.Add(Me.GroupBox14)
        Me.WizardPurchaseInfo.Controls.Add(Me.GroupBox13)
        Me.WizardPurchaseInfo.Description = "Enter your purchase information"
        Me.WizardPurchaseInfo.Index = 12
        Me.WizardPurchaseInfo.Name = "WizardPurchaseInfo"
        Me.WizardPurchaseInfo.Size = New System.Drawing.Size(616, 333)
        Me.WizardPurchaseInfo.TabIndex = 0
        Me.WizardPurchaseInfo.Title = Nothing
        Me.WizardPurchaseInfo.WizardPageParent = Me.WizardSearch
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label16)
        Me.GroupBox14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox14.Location = New System.Drawing.Point(72, 224)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(472, 72)
        Me.GroupBox14.TabIndex = 1
        Me.GroupBox14.TabStop = False
        '
        'Label16
        '
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label16.Location = New System.Drawing.Point(64, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(392, 40)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Your credit card will be charged once your order is confirmed"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label12)
        Me.GroupBox13.Controls.Add(Me.ZipCodeTextBox)
        Me.GroupBox13.Controls.Add(Me.Address2TextBox)
        Me.GroupBox13.Controls.Add(Me.Label9)
        Me.GroupBox13.Controls.Add(Me.TelephoneTextBox)
        Me.GroupBox13.Controls.Add(Me.Label13)
        Me.GroupBox13.Controls.Add(Me.Label11)
        Me.GroupBox13.Controls.Add(Me.StateTextBox)
        Me.GroupBox13.Controls.Add(Me.CityTextBox)
        Me.GroupBox13.Controls.Add(Me.Label10)
        Me.GroupBox13.Controls.Add(Me.Address1TextBox)
        Me.GroupBox13.Controls.Add(Me.Label8)
        Me.GroupBox13.Controls.Add(Me.Label22)
        Me.GroupBox13.Controls.Add(Me.CVVTextBox)
        Me.GroupBox13.Controls.Add(Me.Label21)
        Me.GroupBox13.Controls.Add(Me.CCNameTextBox)
        Me.GroupBox13.Controls.Add(Me.Label20)
        Me.GroupBox13.Controls.Add(Me.ExpirationDateTextBox)
        Me.GroupBox13.Controls.Add(Me.CCNumberTextBox)
        Me.GroupBox13.Controls.Add(Me.Label19)
        Me.GroupBox13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox13.Location = New System.Drawing.Point(72, 24)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(472, 184)
        Me.GroupBox13.TabIndex = 0
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Purchase Information"
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(120, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 16)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Zip Code"
        '
        'ZipCodeTextBox
        '
        Me.ZipCodeTextBox.Location = New System.Drawing.Point(120, 152)
        Me.ZipCodeTextBox.Name = "ZipCodeTextBox"
        Me.ZipCodeTextBox.Size = New System.Drawing.Size(96, 20)
        Me.ZipCodeTextBox.TabIndex = 17
        Me.ZipCodeTextBox.Text = ""
        '
        'Address2TextBox
        '
        Me.Address2TextBox.Location = New System.Drawing.Point(16, 112)
        Me.Address2TextBox.Name = "Address2TextBox"
        Me.Address2TextBox.Size = New System.Drawing.Size(200, 20)
        Me.Address2TextBox.TabIndex = 11
        Me.Address2TextBox.Text = ""
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(16, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Address Line 2"
        '
        'TelephoneTextBox
        '
        Me.TelephoneTextBox.Location = New System.Drawing.Point(248, 152)
        Me.TelephoneTextBox.MaxLength = 12
        Me.TelephoneTextBox.Name = "TelephoneTextBox"
        Me.TelephoneTextBox.Size = New System.Drawing.Size(88, 20)
        Me.TelephoneTextBox.TabIndex = 19
        Me.TelephoneTextBox.Text = ""
        '
        'Label13
        '
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label13.Location = New System.Drawing.Point(248, 136)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(152, 16)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Telephone ###-###-####"
        '
        'Label11
        '
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Location = New System.Drawing.Point(16, 136)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 16)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "State"
        '
        'StateTextBox
        '
        Me.StateTextBox.Location = New System.Drawing.Point(16, 152)
        Me.StateTextBox.Name = "StateTextBox"
        Me.StateTextBox.Size = New System.Drawing.Size(32, 20)
        Me.StateTextBox.TabIndex = 15
        Me.StateTextBox.Text = ""
        '
        'CityTextBox
        '
        Me.CityTextBox.Location = New System.Drawing.Point(248, 112)
        Me.CityTextBox.Name = "CityTextBox"
        Me.CityTextBox.Size = New System.Drawing.Size(208, 20)
        Me.CityTextBox.TabIndex = 13
        Me.CityTextBox.Text = ""
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.Location = New System.Drawing.Point(248, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 16)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "City"
        '
        'Address1TextBox
        '
        Me.Address1TextBox.Location = New System.Drawing.Point(248, 72)
        Me.Address1TextBox.Name = "Address1TextBox"
        Me.Address1TextBox.Size = New System.Drawing.Size(208, 20)
        Me.Address1TextBox.TabIndex = 9
        Me.Address1TextBox.Text = ""
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.Location = New System.Drawing.Point(248, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Address Line 1"
        '
        'Label22
        '
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label22.Location = New System.Drawing.Point(360, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 16)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "CVV"
        '
        'CVVTextBox
        '
        Me.CVVTextBox.Location = New System.Drawing.Point(360, 32)
        Me.CVVTextBox.Name = "CVVTextBox"
        Me.CVVTextBox.Size = New System.Drawing.Size(32, 20)
        Me.CVVTextBox.TabIndex = 5
        Me.CVVTextBox.Text = ""
        '
        'Label21
        '
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label21.Location = New System.Drawing.Point(16, 56)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 16)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "Name on Card"
        '
        'CCNameTextBox
        '
        Me.CCNameTextBox.Location = New System.Drawing.Point(16, 72)
        Me.CCNameTextBox.Name = "CCNameTextBox"
        Me.CCNameTextBox.Size = New System.Drawing.Size(200, 20)
        Me.CCNameTextBox.TabIndex = 7
        Me.CCNameTextBox.Text = ""
        '
        'Label20
        '
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label20.Location = New System.Drawing.Point(248, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(96, 16)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Exp Date (MM/YY)"
        '
        'ExpirationDateTextBox
        '
        Me.ExpirationDateTextBox.Location = New System.Drawing.Point(248, 32)
        Me.ExpirationDateTextBox.Name = "ExpirationDateTextBox"
        Me.ExpirationDateTextBox.Size = New System.Drawing.Size(40, 20)
        Me.ExpirationDateTextBox.TabIndex = 3
        Me.ExpirationDateTextBox.Text = ""
        '
        'CCNumberTextBox
        '
        Me.CCNumberTextBox.Location = New System.Drawing.Point(16, 32)
        Me.CCNumberTextBox.MaxLength = 19
        Me.CCNumberTextBox.Name = "CCNumberTextBox"
        Me.CCNumberTextBox.Size = New System.Drawing.Size(128, 20)
        Me.CCNumberTextBox.TabIndex = 1
        Me.CCNumberTextBox.Text = ""
        '
        'Label19
        '
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label19.Location = New System.Drawing.Point(16, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(232, 16)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Credit Card Number ####-####-####-####"
        '
        'WizardConfirmPurchase
        '
        Me.WizardConfirmPurchase.Controls.Add(Me.GroupBox15)
        Me.WizardConfirmPurchase.Controls.Add(Me.GroupBox16)
        Me.WizardConfirmPurchase.Description = "Confirm your purchase"
        Me.WizardConfirmPurchase.Index = 15
        Me.WizardConfirmPurchase.Name = "WizardConfirmPurchase"
        Me.WizardConfirmPurchase.Size = New System.Drawing.Size(616, 333)
        Me.WizardConfirmPurchase.TabIndex = 9
        Me.WizardConfirmPurchase.Title = Nothing
        Me.WizardConfirmPurchase.WizardPageParent = Me.WizardSearch
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label17)
        Me.GroupBox15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox15.Location = New System.Drawing.Point(72, 224)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(472, 72)
        Me.GroupBox15.TabIndex = 3
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Confirm Purchase"
        '
        'Label17
        '
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label17.Location = New System.Drawing.Point(64, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(392, 40)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Your order is not complete until you press the next button.  Your credit card will" & _
        " be charged when you press the next button."
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.EmailLabel)
        Me.GroupBox16.Controls.Add(Me.ExpirationDateLabel)
        Me.GroupBox16.Controls.Add(Me.FullNameLabel)
        Me.GroupBox16.Controls.Add(Me.ListViewPurchaseSummary)
        Me.GroupBox16.Controls.Add(Me.Address12Label)
        Me.GroupBox16.Controls.Add(Me.CityStateZipLabel)
        Me.GroupBox16.Controls.Add(Me.CCNumberLabel)
        Me.GroupBox16.Controls.Add(Me.Label30)
        Me.GroupBox16.Controls.Add(Me.GrandTotalLabel)
        Me.GroupBox16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox16.Location = New System.Drawing.Point(72, 24)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(472, 184)
        Me.GroupBox16.TabIndex = 2
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Purchase Summary"
        '
        'EmailLabel
        '
        Me.EmailLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.EmailLabel.Location = New System.Drawing.Point(240, 112)
        Me.EmailLabel.Name = "EmailLabel"
        Me.EmailLabel.Size = New System.Drawing.Size(208, 16)
        Me.EmailLabel.TabIndex = 3
        Me.EmailLabel.Text = "jdoe@domain.com"
        '
        'ExpirationDateLabel
        '
        Me.ExpirationDateLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ExpirationDateLabel.Location = New System.Drawing.Point(336, 88)
        Me.ExpirationDateLabel.Name = "ExpirationDateLabel"
        Me.ExpirationDateLabel.Size = New System.Drawing.Size(56, 16)
        Me.ExpirationDateLabel.TabIndex = 2
        Me.ExpirationDateLabel.Text = "01/04"
        '
        'FullNameLabel
        '
        Me.FullNameLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.FullNameLabel.Location = New System.Drawing.Point(240, 24)
        Me.FullNameLabel.Name = "FullNameLabel"
        Me.FullNameLabel.Size = New System.Drawing.Size(208, 16)
        Me.FullNameLabel.TabIndex = 1
        Me.FullNameLabel.Text = "John Doe"
        '
        'ListViewPurchaseSummary
        '
        Me.ListViewPurchaseSummary.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListViewPurchaseSummary.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem9})
        Me.ListViewPurchaseSummary.Location = New System.Drawing.Point(16, 24)
        Me.ListViewPurchaseSummary.Name = "ListViewPurchaseSummary"
        Me.ListViewPurchaseSummary.Size = New System.Drawing.Size(208, 136)
        Me.ListViewPurchaseSummary.TabIndex = 0
        Me.ListViewPurchaseSummary.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 144
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Cost"
        '
        'Address12Label
        '
        Me.Address12Label.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Address12Label.Location = New System.Drawing.Point(240, 40)
        Me.Address12Label.Name = "Address12Label"
        Me.Address12Label.Size = New System.Drawing.Size(208, 16)
        Me.Address12Label.TabIndex = 1
        Me.Address12Label.Text = "123 Main St."
        '
        'CityStateZipLabel
        '
        Me.CityStateZipLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CityStateZipLabel.Location = New System.Drawing.Point(240, 56)
        Me.CityStateZipLabel.Name = "CityStateZipLabel"
        Me.CityStateZipLabel.Size = New System.Drawing.Size(224, 16)
        Me.CityStateZipLabel.TabIndex = 1
        Me.CityStateZipLabel.Text = "Anytown, NY 12345-6789"
        '
        'CCNumberLabel
        '
        Me.CCNumberLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CCNumberLabel.Location = New System.Drawing.Point(240, 88)
        Me.CCNumberLabel.Name = "CCNumberLabel"
        Me.CCNumberLabel.Size = New System.Drawing.Size(88, 16)
        Me.CCNumberLabel.TabIndex = 1
        Me.CCNumberLabel.Text = "************1234"
        '
        'Label30
        '
        Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label30.Location = New System.Drawing.Point(240, 144)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(72, 16)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "Grand Total"
        '
        'GrandTotalLabel
        '
        Me.GrandTotalLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GrandTotalLabel.Location = New System.Drawing.Point(352, 144)
        Me.GrandTotalLabel.Name = "GrandTotalLabel"
        Me.GrandTotalLabel.Size = New System.Drawing.Size(96, 16)
        Me.GrandTotalLabel.TabIndex = 3
        Me.GrandTotalLabel.Text = "$134.54"
        Me.GrandTotalLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WizardFinalPage
        '
        Me.WizardFinalPage.BackColor = System.Drawing.Color.White
        Me.WizardFinalPage.Description = "Your purchase has been confirmed and your credit card has been charged.  Your tes" & _
        "t are being downloaded and installed into AppName."
        Me.WizardFinalPage.Description2 = "You will be notified when the installation is complete."
        Me.WizardFinalPage.FinishPage = True
        Me.WizardFinalPage.Index = 16
        Me.WizardFinalPage.Name = "WizardFinalPage"
        Me.WizardFinalPage.Size = New System.Drawing.Size(632, 397)
        Me.WizardFinalPage.TabIndex = 0
        Me.WizardFinalPage.Title = "Congratulations!"
        Me.WizardFinalPage.WelcomePage = True
        Me.WizardFinalPage.WizardPageParent = Me.WizardSearch
        '
        'DebugFillButton
        '
        Me.DebugFillButton.Location = New System.Drawing.Point(328, 24)
        Me.DebugFillButton.Name = "DebugFillButton"
        Me.DebugFillButton.Size = New System.Drawing.Size(96, 24)
        Me.DebugFillButton.TabIndex = 6
        Me.DebugFillButton.Text = "Debug Fill"
        Me.DebugFillButton.Visible = False
        '
        'fclsImport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(151, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(634, 448)
        Me.ControlBox = False
        Me.Controls.Add(Me.WizardSearch)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "fclsImport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AppName - Search and Import "
        Me.TopMost = True
        Me.WizardLanguages.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.WizardRegions.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.WizardTypes.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.WizardCategory.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.WizardGradeLevel.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.WizardPageKeywords.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.WizardSelect.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.WizardAddressInfo.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.WizardPurchaseInfo.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.WizardConfirmPurchase.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
