' Dialog announcing a new test: on load it fills its captions from the shared test and module
' names and from the AssignTest given to the constructor, lists that test's module names, and
' focuses the OK button.
Option Strict On
Option Explicit On 

Imports StudyBuddy.BusinessLogic
Imports StudyBuddy.Common.Util

Namespace StudyBuddy.SharedLibrary
Public Class fclsNewTest
    Inherits StudyBuddyForm

    Public Sub New(ByVal _at As AssignTest)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        at = _at
    End Sub

    ''' <summary>
    ''' Set in the constructor, before Load reads the test name, level and modules from it.
    ''' </summary>
    Private at As AssignTest

    Private Sub fclsNewTest_Load(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sLevel As String

        Me.Text = AppName & " - New " & TestName
        GroupBox1.Text = TestName
        lblMessage.Text = "You are now beginning a new " & _
            TestName & "."
        GroupBox2.Text = ModuleName

        lblTestName.Text = at.AssignedTest.TestName
        ' Turns the exam level into display text, e.g. MidTerm becomes "Level - Mid-Term".
        Select Case at.Level
            Case ExamLevel.OpenBook
                sLevel = "Level - Open Book"
            Case ExamLevel.MidTerm
                sLevel = "Level - Mid-Term"
            Case ExamLevel.Finals
                sLevel = "Level - Finals"
        End Select
        lblTestLevel.Text = sLevel

        Dim mv As ModuleVer
        ' One list entry per module version, in the collection's order.
        For Each mv In at.AssignedTest.Modules
            lbModules.Items.Add(mv.ModuleName)
        Next

        btnOk.Select()
    End Sub

End Class
End Namespace
