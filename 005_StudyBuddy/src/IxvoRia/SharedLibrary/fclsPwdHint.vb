' Shows a hint question in a dialog and accepts it only when the typed answer matches the expected
' one. The constructor stores the question and answer, Load puts the question in the label and
' clears the answer box, and the OK handler compares the two. A match closes the dialog with OK. A
' wrong or empty answer shows a warning and keeps the dialog open for another try, while Cancel
' closes it with Cancel.
Namespace IxvoRia.SharedLibrary
Public Class fclsPwdHint

    Public Sub New(ByVal question As String, ByVal answer As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        q = question
        a = answer

    End Sub

    ''' <summary>
    ''' The question shown by Load and the expected answer that btnOk_Click checks against.
    ''' </summary>
    Dim q As String
    Dim a As String

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Dim answer As String = tbAnswer.Text.Trim()

        If answer.Length > 0 Then
            ' Both sides are trimmed and lower-cased, so " Blue " matches "blue".
            If answer.ToLower = Me.a.Trim.ToLower Then
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                MessageBox.Show(Me, "Your answer to the hint question was not correct", "Incorrect Answer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Resetting DialogResult to None keeps a modal dialog open after the warning.
                Me.DialogResult = DialogResult.None
                tbAnswer.Focus()
                tbAnswer.SelectAll()
            End If
        Else
            MessageBox.Show(Me, "Enter an answer to the hint question", "No Answer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.DialogResult = DialogResult.None
            tbAnswer.Focus()
        End If

    End Sub

    Private Sub fclsPwdHint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = AppName & " - Password Hint"

        lblHint.Text = q
        tbAnswer.Text = ""

    End Sub

End Class
End Namespace
