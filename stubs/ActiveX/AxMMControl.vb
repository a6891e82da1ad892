' Stands in for AxMCI.AxMMControl, the ActiveX MCI multimedia player, which can't be had here, with
' only the members StudyBuddy calls. The "play" command hands FileName to the desktop's player and
' shows which file it was given.
Namespace AxMCI

    Public Class AxMMControl
        Inherits Label

        Private mCommand As String

        Public Property FileName As String

        Public Property Command As String
            Get
                Return mCommand
            End Get
            Set(ByVal value As String)
                mCommand = value
                If String.Equals(value, "play", StringComparison.OrdinalIgnoreCase) Then
                    Text = "Playing " & FileName
                    Try
                        Process.Start(FileName)
                    Catch ex As Exception
                        Text = "Can't play " & FileName & ": " & ex.Message
                    End Try
                End If
            End Set
        End Property
    End Class
End Namespace
