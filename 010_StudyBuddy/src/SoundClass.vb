Option Strict On

Imports System.Runtime.InteropServices
Imports System.IO

Public Class SoundClass

    ''' <summary>
    ''' winmm PlaySound. The return value is ignored by the caller below.
    ''' </summary>
    Public Declare Auto Function PlaySound Lib "winmm.dll" ( _
        ByVal name As String, ByVal hmod As Integer, ByVal flags As Integer) As Integer

    ' Flags for playing the sound
    Public Const SND_SYNC As Integer = &H0
    Public Const SND_ASYNC As Integer = &H1
    Public Const SND_FILENAME As Integer = &H20000
    Public Const SND_RESOURCE As Integer = &H40004

    Private Shared _on As Boolean = True

    Public Shared Property SoundOn() As Boolean
        Get
            Return _on
        End Get
        Set(ByVal Value As Boolean)
            _on = Value
        End Set
    End Property

    Public Shared Sub PlaySoundFile(ByVal filename As String)
        PlaySoundFile(filename, True)
    End Sub

    ''' <summary>
    ''' Plays only when play is True, SoundOn is True and the file exists. Otherwise it does nothing
    ''' and reports no error.
    ''' </summary>
    Public Shared Sub PlaySoundFile(ByVal filename As String, ByVal play As Boolean)
        Try
            If play And SoundOn Then
                If File.Exists(filename) Then
                    ' The call is asynchronous, so it returns at once and does not block the UI
                    ' thread. winmm is Windows only; elsewhere (Mono, where SoundPlayer spins with no
                    ' sound device) nothing plays.
                    If Environment.OSVersion.Platform = PlatformID.Win32NT Then PlaySound(filename, 0, SND_ASYNC Or SND_FILENAME)
                End If
            End If
        Catch e As Exception
            ' Errors go to ErrorHandler with no owner form.
            ErrorHandler.HandleError(e, Nothing, "Error")
        End Try
    End Sub
End Class
