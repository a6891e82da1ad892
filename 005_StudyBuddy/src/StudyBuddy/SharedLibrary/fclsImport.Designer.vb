Imports StudyBuddy.Common
Imports StudyBuddy.BusinessLogic
Imports System.Data.OleDb

Namespace StudyBuddy.SharedLibrary
Partial Public Class fclsImport
	Inherits StudyBuddyForm

#Region "Windows Form Designer generated code "

	Friend WithEvents WizardLanguages As UtilityLibrary.Wizards.WizardPageBase
	Friend WithEvents WizardRegions As UtilityLibrary.Wizards.WizardPageBase
	Friend WithEvents WizardFinalPage As UtilityLibrary.Wizards.WizardFinalPage
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
	Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
	Friend WithEvents chTestName As System.Windows.Forms.ColumnHeader
	Friend WithEvents chTestDesc As System.Windows.Forms.ColumnHeader
	Friend WithEvents chTestCost As System.Windows.Forms.ColumnHeader
	Friend WithEvents lvResults As System.Windows.Forms.ListView
	Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents Label30 As System.Windows.Forms.Label
	Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
	Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
	Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
	Friend WithEvents btnApplyLanguage As System.Windows.Forms.Button
	Friend WithEvents Label34 As System.Windows.Forms.Label
	Friend WithEvents lblLanguageResults As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents lblRegionResults As System.Windows.Forms.Label
	Friend WithEvents btnApplyRegion As System.Windows.Forms.Button
	Friend WithEvents lbLanguage As System.Windows.Forms.ListBox
	Friend WithEvents lbRegions As System.Windows.Forms.ListBox
	Friend WithEvents lbTypes As System.Windows.Forms.ListBox
	Friend WithEvents lblTypeResults As System.Windows.Forms.Label
	Friend WithEvents Label33 As System.Windows.Forms.Label
	Friend WithEvents btnApplyType As System.Windows.Forms.Button
	Friend WithEvents lbCats As System.Windows.Forms.ListBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents btnApplyCats As System.Windows.Forms.Button
	Friend WithEvents lblCatResults As System.Windows.Forms.Label
	Friend WithEvents lblGradeResults As System.Windows.Forms.Label
	Friend WithEvents lbGrades As System.Windows.Forms.ListBox
	Friend WithEvents Label32 As System.Windows.Forms.Label
	Friend WithEvents btnApplyGrades As System.Windows.Forms.Button
	Friend WithEvents lblSearchResults As System.Windows.Forms.Label
	Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
	Friend WithEvents LastNameTextBox As System.Windows.Forms.TextBox
	Friend WithEvents FirstNameTextBox As System.Windows.Forms.TextBox
	Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
	Friend WithEvents DebugFillButton As System.Windows.Forms.Button
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents MITextBox As System.Windows.Forms.TextBox
	Friend WithEvents CCNameTextBox As System.Windows.Forms.TextBox
#End Region
End Class
End Namespace
