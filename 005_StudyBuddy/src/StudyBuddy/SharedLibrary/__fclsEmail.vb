' Emails the current user's assigned test result to the teacher as an HTML report card, then
' closes the form. The click handler walks from the user to the assigned test, its teacher and its
' exam, fills a MailMessage, advances a progress bar at each stage and sends the message through
' SmtpMail. Load sets only the window title.
Option Explicit On
Option Strict On

Imports System.Web.Mail
Imports StudyBuddy.BusinessLogic.User

Namespace StudyBuddy.SharedLibrary
Partial Public Class __fclsEmail
    Inherits StudyBuddyForm

#Region " Windows Form Designer generated code "

#End Region


    Private Sub btnSendEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendEmail.Click

        Dim objUser As BusinessLogic.User = CurrentUser
        Dim objAssignedTest As BusinessLogic.AssignTest = objUser.AssignedTest
        Dim objTeacher As BusinessLogic.User = objAssignedTest.Teacher
        Dim objExam As BusinessLogic.ExamTest = objAssignedTest.Exam

        'Sets progress bar--------------------------------------------------------------------------------------------
        pbEmail.Maximum = 10
        ' The steps add 4, 3 and 4 to the starting value of 1, so the bar goes to 5, then 8, and
        ' the last Increment would reach 12, which ProgressBar clamps to the Maximum of 10.
        pbEmail.Minimum = 0
        pbEmail.Value = 1
        pbEmail.Step = 1

        ' Disabled so a second click cannot send the report again while this one is in progress.
        btnSendEmail.Enabled = False
        lblSending.Visible = True

        'Sets all values of Email Report Card object.-----------------------------------------------------------------
        Dim objMailMessage As New MailMessage
        objMailMessage.To = objTeacher.EMail
        objMailMessage.From = objUser.EMail
        objMailMessage.Bcc = "archive@reportcard.example;records@reportcard.example"
        objMailMessage.BodyFormat = MailFormat.Html
        pbEmail.Increment(4)

        Dim strBody As String = "Module: " & objExam.CurrentModule.ModuleName & " (Level: " & objExam.TestLevel & ")" & vbCrLf
        objMailMessage.Body = strBody
        ' In an HTML body the vbCrLf above is only whitespace, so these tags make the visible
        ' break before the result line.
        objMailMessage.Body &= "<br><br>"

        'Check User Pass Fail Status.---------------------------------------------------------------------------------
        If (CurrentUser.AssignedTest.Exam.IsPassed) Then
            objMailMessage.Subject = AppName & " Test Completed " & CurrentUser.FullName & " has passed!"
            ' The "##0.0" format keeps one decimal, so a score of 87.46 shows as 87.5%.
            objMailMessage.Body &= CurrentUser.FullName & " has passed with a score of " & Format(objExam.Score, "##0.0") & "%"
        Else
            objMailMessage.Subject = AppName & " Test Completed " & CurrentUser.FullName & " has failed!"
            objMailMessage.Body &= CurrentUser.FullName & " has failed with a score of " & Format(objExam.Score, "##0.0") & "%"
        End If
        pbEmail.Increment(3)

        Try
            'Send Email to Teacher------------------------------------------------------------------------------------
            SmtpMail.SmtpServer = "mail.reportcard.example"

            SmtpMail.Send(objMailMessage)
            pbEmail.Increment(4)
        Catch ex As Web.HttpException
            MessageBox.Show("There was a problem with your internet connection.  The Report Card was not Sent!", "Report Card Not Sent", MessageBoxButtons.OK, MessageBoxIcon.Error)
            HandleError(ex, "Error")
        Catch ex As Exception
            HandleError(ex, "Error")
        End Try

        Me.Close()

    End Sub

    Private Sub fclsEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = AppName & " - Report Card"

    End Sub
End Class
End Namespace
