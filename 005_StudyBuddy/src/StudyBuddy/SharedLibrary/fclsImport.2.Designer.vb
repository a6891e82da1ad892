Imports StudyBuddy.UpdateLibrary
Imports System.Web.HttpUtility

Namespace StudyBuddy.SharedLibrary

Public Partial Class fclsImport
    Inherits StudyBuddyForm

    Friend WithEvents CCNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CVVTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ExpirationDateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Address12Label As System.Windows.Forms.Label
    Friend WithEvents CityStateZipLabel As System.Windows.Forms.Label
    Friend WithEvents CCNumberLabel As System.Windows.Forms.Label
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    Friend WithEvents GrandTotalLabel As System.Windows.Forms.Label
    Friend WithEvents FullNameLabel As System.Windows.Forms.Label
    Friend WithEvents ListViewPurchaseSummary As System.Windows.Forms.ListView
    Friend WithEvents WizardPageKeywords As UtilityLibrary.Wizards.WizardPageBase
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents KeywordsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AnyOfTheseKeywords As System.Windows.Forms.CheckBox
    Friend WithEvents btnApplyKeywords As System.Windows.Forms.Button
    Friend WithEvents lblKeywordResults As System.Windows.Forms.Label
    Friend WithEvents ExpirationDateLabel As System.Windows.Forms.Label
    Friend WithEvents Address1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents StateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TelephoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Address2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ZipCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents tbCouponCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class
End Namespace
