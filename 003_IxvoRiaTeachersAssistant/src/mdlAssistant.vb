' Runs the program's startup sequence: it routes unhandled exceptions to the shared error handler,
' shows the about form, then repeats the login dialog until a user is logged in or declines to
' retry. Only a logged-in user reaches the assistant form.
Imports IxvoRia.SharedLibrary
Imports System.Windows.Forms
Imports IxvoRia.BusinessLogic

Friend Module mdlAssistant

    <STAThread()>
    Sub Main(ByVal CmdArgs() As String)

        Try
            'Setup the global error handling (for unhandled app domain exceptions)
            AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf UnhandledException

            Dim LoggedIn As Boolean = False

            'Reset where the application starts from.
            Environment.CurrentDirectory = System.Windows.Forms.Application.StartupPath

            ' Application.Run blocks until the about form closes, so login starts only after it is
            ' dismissed.
            Application.Run(New fclsAbout(True))

            Do
                'Start by showing the Logon form
                Dim flogin As New fclsLogin(True)
                flogin.ShowDialog()

                LoggedIn = BusinessLogic.User.IsUserLoggedIn

                If LoggedIn Then
                    Dim fAssistant As New fclsAssistant
                    ' When the assistant form closes, LoggedIn is still True, so the loop ends and
                    ' Main returns.
                    Application.Run(fAssistant)
                Else
                    ' LoggedIn is reused as the exit flag here: answering No sets it True and ends
                    ' the loop without opening the assistant, while Yes leaves it False and shows
                    ' the login dialog again.
                    LoggedIn = (System.Windows.Forms.MessageBox.Show("You must logon to use Teacher's Assistant.  Do you want to try to login again?", "Teacher's Assistant - Login", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No)
                End If
            Loop While Not LoggedIn

        Catch ex As Exception
            ErrorHandler.HandleError(ex, Nothing, "Error")
        End Try
    End Sub

    Private Sub UnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)

        ErrorHandler.HandleError(CType(e.ExceptionObject, Exception), Nothing, "Error")

    End Sub


End Module
