' Shows a report card for one exam module: the module's score beside its test's name, goal and
' overall score. The constructor keeps the module, and Load fills the captions using AppName,
' ModuleName and TestName. It then fills the value labels through the two read-only properties.
' The window only displays data, and OK simply closes it.
Namespace IxvoRia.SharedLibrary
Public Class fclsReportModule

    Public Sub New(ByVal examModule As BusinessLogic.ExamModule)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        currentExamModule = examModule

    End Sub

    'Module containing the results
    Private currentExamModule As BusinessLogic.ExamModule

    Private ReadOnly Property CurrentExamTest() As BusinessLogic.ExamTest
        Get
            ' Each read calls GetExam again with the module's test key, so Load performs three
            ' lookups.
            Return BusinessLogic.ExamTest.GetExam(currentExamModule.Key.ExamTestKey)
        End Get
    End Property

    Private ReadOnly Property CurrentModule() As BusinessLogic.ModuleVer
        Get
            Return currentExamModule.ModuleVer
        End Get
    End Property

    Private Sub fclsReportModule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = AppName & " - " & ModuleName & " Report Card"

        Label1.Text = _
            String.Concat("This is the % of questions that where answered correctly for the current ", ModuleName, ".")
        GroupBox1.Text = "" & ModuleName & " Results"
        GroupBox2.Text = "Current " & TestName & " Results"
        Label3.Text = String.Concat("This is your goal for % of questions to be answered correctly for the entire ", TestName, " level.")

        lblModuleName.Text = CurrentModule.Name
        ' "##0.0" always prints one decimal and at least one integer digit, so 5 becomes "5.0" and
        ' 87.46 becomes "87.5".
        lblModuleScore.Text = Format(currentExamModule.Score, "##0.0") & "%"

        lblTestName.Text = CurrentExamTest.Test.TestName
        lblGoal.Text = Format(CurrentExamTest.Goal, "##0.0") & "%"
        lblTestScore.Text = Format(CurrentExamTest.Score, "##0.0") & "%"

    End Sub

    ''' <summary>
    ''' Closes without setting DialogResult, since the report returns no choice.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Me.Close()

    End Sub

End Class
End Namespace
