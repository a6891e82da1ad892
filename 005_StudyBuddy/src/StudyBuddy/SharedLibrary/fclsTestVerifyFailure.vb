' Shows a dialog listing one test version's verification failures, each with its reason and
' suggested fix, under the test's name and version. The constructor only stores the test and list.
' The Load handler reads them to fill the labels and list view, and OK closes the form.
Imports StudyBuddy.Common
Imports StudyBuddy.BusinessLogic


Namespace StudyBuddy.SharedLibrary
Public Class fclsTestVerifyFailure
    Inherits StudyBuddyForm

    Dim _test As TestVer
    Dim _list As VerifyFailureList

    ''' <summary>
    ''' Nothing is checked here, so a Nothing test or list fails only later, in Load.
    ''' </summary>
    Public Sub New(ByVal test As TestVer, ByVal list As VerifyFailureList)
        MyBase.New()

        InitializeComponent()

        _test = test
        _list = list
    End Sub

    Private Sub fclsTestVerifyFailure_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTestName.Text = _test.TestName
        lblTestVersion.Text = _test.TestVerString

        Dim fail As VerifyFailure
        Dim item As System.Windows.Forms.ListViewItem
        Dim sub1 As System.Windows.Forms.ListViewItem.ListViewSubItem
        For Each fail In _list
            ' Reason fills the first column and SuggestedFix the second. An empty list still opens
            ' the form, with no rows.
            item = New System.Windows.Forms.ListViewItem(fail.Reason)
            sub1 = New System.Windows.Forms.ListViewItem.ListViewSubItem(item, fail.SuggestedFix)
            item.SubItems.Add(sub1)
            lvVerifyFailures.Items.Add(item)
        Next fail

        ' These captions are built from TestName at load time, so their wording follows that
        ' value.
        Label1.Text = "Some problems were found with the " & TestName & "."
        Label2.Text = TestName & " Name:"
        Label4.Text = "Please correct any errors prior to uploading a " & TestName & "."
        GroupBox1.Text = TestName & " Problems"
        Me.Text = AppName & " - " & TestName & " Verification Failed"
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub
End Class
End Namespace
