Imports System.Text
Imports System.IO

Public Class ErrorHandler
    ''' <summary>
    ''' This should be used whenever a user is aware of an error occurring.  ex.  a user attempts
    ''' to import a game, and it fails.  In this case, we should log and report the error.  In
    ''' this case, we log the error from the exception and show them an error form asking them to
    ''' send the error to our support.
    ''' </summary>
    ''' <param name="ex"></param>
    ''' <param name="owner"></param>
    ''' <param name="info"></param>
    ''' <remarks></remarks>
    Public Shared Sub HandleError(ByVal ex As Exception, Optional ByVal owner As Control = Nothing, Optional ByVal info As String = "Error")
        LogError(ex, info)

        ' Logging runs first, so the log entry exists whether or not the user chooses to send.
        AskSendError(ex, owner, info)
    End Sub

    Public Shared Sub LogError(ByVal ex As Exception, Optional ByVal info As String = "Error")
        If ex.InnerException Is Nothing Then
            LogError(ex.ToString, info)
        Else
            ' When an inner exception exists, only the innermost one is logged, under the
            ' label "Error -- Inner Exception"; the caller's info and the outer exceptions are
            ' not written.
            LogError(ex.InnerException, "Error -- Inner Exception")
        End If
    End Sub

    Public Shared Sub LogError(ByVal fileName As String, ByVal s As String, ByVal info As String)
        Dim folder As String
        folder = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        Dim filePath As String = Path.Combine(folder, fileName)
        ' Create the file.
        Dim f As FileStream = File.Open(filePath, FileMode.Append, FileAccess.Write, FileShare.Read)
        Try
            Dim writer As New StreamWriter(f)

            ' Each entry is a timestamp and info line followed by the error text.
            writer.WriteLine(DateTime.Now.ToString + ": " + info)
            writer.WriteLine(s)
            writer.Flush()
            writer.Close()
            f.Close()
        Finally
            f.Close()
        End Try
    End Sub

    Public Shared Sub LogError(ByVal s As String, Optional ByVal info As String = "Error")
        Dim fileName As String
        Try
            ' Falls back to a fixed name if reading the resource throws, so logging still gets
            ' a file name.
            fileName = AppName + " ErrorLog.txt"
        Catch ex As Exception
            fileName = "ErrorLog.txt"
        End Try
        LogError(fileName, s, info)
    End Sub

    <Conditional("DEBUG")> _
    Public Shared Sub ErrorBox(ByVal ex As Exception, Optional ByVal owner As Form = Nothing, Optional ByVal info As String = "Error")
    End Sub

    Public Shared Sub AskSendError(ByVal ex As Exception, ByVal owner As Form, ByVal info As String)
        If (MessageBox.Show(owner, _
          "An application error has occurred.  Do you want to send the error information to " + CompanyName + "?  Press Yes to send the error information or press No to ignore the error.", _
          "Application Error", _
          System.Windows.Forms.MessageBoxButtons.YesNo, _
          System.Windows.Forms.MessageBoxIcon.Error) = Windows.Forms.DialogResult.Yes) Then
            SendError(ex, owner, info)
        End If
    End Sub

    Protected Shared Function GetErrorString(ByVal ex As Exception, ByVal info As String) As String
        Dim sb As New StringBuilder
        sb.Append(info)
        sb.Append(ControlChars.CrLf)
        ' Walks the chain from outermost to innermost, one exception per line block, after the
        ' info line.
        While ex IsNot Nothing
            sb.Append(ex.ToString)
            sb.Append(ControlChars.CrLf)
            ex = ex.InnerException
        End While

        Return sb.ToString
    End Function
    'kicks off a new process invoking the email client via the mailto: uri
    Public Shared Sub SendError(ByVal ex As Exception, ByVal owner As Form, ByVal info As String)
        Dim done As Boolean
        Try
            'this is the object that will hold the information about the new process to be started
            Dim process As New System.Diagnostics.ProcessStartInfo()
            'set useshellexecute = true to allow use of the ProcessStartInfo.FileName as a URI
            process.UseShellExecute = True

            ' The subject reads "<AppName> Error", and the body is the full text from
            ' GetErrorString.
            process.FileName = ("mailto:" + SupportEMail) & "?Subject=" & Uri.EscapeDataString(AppName & " Error") & "&Body=" & Uri.EscapeDataString(GetErrorString(ex, info))
            'Diagnostics.Process.Start() is a shared method so no need for instantiation.  Start accepts 4 types of args.  In this case we pass it a configured ProcessStartInfo object.
            Diagnostics.Process.Start(process)
            done = True
        Catch e As Exception
            done = False
        End Try
        ' Any failure to start the mail client shows the details in a dialog so the user can
        ' copy them.
        If Not done Then
            ShowError(ex, owner, info)
        End If
    End Sub

    Public Shared Sub ShowError(ByVal ex As Exception, ByVal owner As Form, ByVal info As String)
        Using ef As New ErrorForm
            ef.ErrorText = GetErrorString(ex, info)
            ef.ShowDialog(owner)
        End Using
    End Sub

    Public Shared ReadOnly Property CompanyName() As String
        Get
            Return StudyBuddyResources.Resources.CompanyName
        End Get
    End Property

    Public Shared ReadOnly Property AppName() As String
        Get
            Return StudyBuddyResources.Resources.AppName
        End Get
    End Property

    Public Shared ReadOnly Property SupportEMail() As String
        Get
            Return StudyBuddyResources.Resources.SupportEMail
        End Get
    End Property
End Class
