' Runs one instance of the application by holding a named mutex, shows an about form, then loops
' between a login dialog and either the main form or an exit form. The mutex is released in the
' Finally block once the loop ends or an error is handled.
Option Strict On
Option Explicit On 
Imports System.Threading
Imports StudyBuddy.SharedLibrary
Imports StudyBuddy.BusinessLogic
Imports StudyBuddy.Common

Module Main
    <STAThread()> _
    Public Sub Main(ByVal CmdArgs() As String)
        Dim appCreated As Boolean = False
        Dim mutex As Mutex
        Dim tryCount As Integer = 3
        AddHandler AppDomain.CurrentDomain.UnhandledException, _
            AddressOf UnhandledException

        ' Three attempts, five seconds apart; if the mutex is still held after that, Main returns
        ' without showing any form.
        While Not appCreated And tryCount > 0
            mutex = New Mutex(True, "msvr32", appCreated)
            If Not appCreated Then
                tryCount -= 1
                Thread.Sleep(5000)
            End If
        End While

        If appCreated Then
            Try
                Dim ok As Boolean = True
                Environment.CurrentDirectory = _
                    Application.StartupPath

                Application.Run(New fclsAbout(True))

                Do
                    Dim login As New fclsLogin
                    login.ShowDialog()
                    If User.IsUserLoggedIn Then
                        Dim MainForm As New fclsMain
                        Application.Run(MainForm)
                        ' Another login round follows only when the main form is not restarting
                        ' and the user had the Developer security code; And here evaluates both
                        ' sides.
                        ok = Not MainForm.IsRestarting And _
                            User.CurrentUser.SecurityCode = _
                            User.Security.Developer
                        Call User.Logout()
                    Else
                        Dim ExitStudentForm As New fclsExitStudent(Nothing, _
                            User.DefaultTeacher.Password)
                        Application.Run(ExitStudentForm)
                        ' An OK result from the exit form ends the loop; any other result shows
                        ' the login again.
                        ok = ExitStudentForm.DialogResult <> _
                            DialogResult.OK
                    End If
                Loop While ok

            Catch ex As ObjectDisposedException
                ErrorHandler.LogError(ex, "Error")
            Catch ex As Exception
                ErrorHandler.HandleError(ex, Nothing, "Error")
            Finally
                mutex.ReleaseMutex()

            End Try
        End If
    End Sub

    Private Sub UnhandledException(ByVal sender As Object, _
        ByVal e As UnhandledExceptionEventArgs)
        ErrorHandler.HandleError(CType(e.ExceptionObject, Exception), Nothing, "Error")
    End Sub
End Module
