' The shared constructor loads the assembly and type named by the ResAsm and ResType appSettings
' and publishes the instance as Resources; a failure is logged to ErrorLog.txt and leaves
' Resources Nothing.
Imports System.Configuration
Imports System.Reflection

Public Class StudyBuddyResources
    Public Shared Resources As IResources

    Shared Sub New()

        Try
            Dim resAsm As String = ConfigurationSettings.AppSettings("ResAsm")
            Dim resType As String = ConfigurationSettings.AppSettings("ResType")
            Dim asm As System.Reflection.Assembly = Assembly.Load(resAsm)
            Resources = CType(asm.CreateInstance(resType), IResources)
        Catch ex As Exception
            ErrorHandler.LogError("ErrorLog.txt", ex.ToString(), "Error loading resource file")
        End Try

    End Sub

End Class
