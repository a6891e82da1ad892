' Stands in for AxShockwaveFlashObjects.AxShockwaveFlash, the ActiveX Flash player, which can't be
' had here, with only the members StudyBuddy calls. It plays nothing: it shows which movie it was
' given and whether it is playing. With no player, no movie sends an FSCommand.
Namespace AxShockwaveFlashObjects

    Public Class _IShockwaveFlashEvents_FSCommandEvent
        Public command As String

        Public Sub New(ByVal command As String)
            Me.command = command
        End Sub
    End Class

    Public Class AxShockwaveFlash
        Inherits Label
        Implements System.ComponentModel.ISupportInitialize

        Public Event FSCommand(ByVal sender As Object, ByVal e As _IShockwaveFlashEvents_FSCommandEvent)

        Private mMovie As String
        Private mPlaying As Boolean

        Public Sub New()
            BorderStyle = BorderStyle.FixedSingle
            TextAlign = ContentAlignment.MiddleCenter
        End Sub

        ''' <summary>
        ''' The saved ActiveX state; no state is shipped, so Nothing is usual and nothing reads it.
        ''' </summary>
        Public Property OcxState As AxHost.State
        Public Property ContainingControl As ContainerControl

        Public Sub LoadMovie(ByVal layer As Integer, ByVal url As String)
            mMovie = url
            ShowState()
        End Sub

        Public Sub Play()
            mPlaying = True
            ShowState()
        End Sub

        Public Sub StopPlay()
            mPlaying = False
            ShowState()
        End Sub

        Private Sub ShowState()
            Text = "Flash: " & mMovie & If(mPlaying, " (playing)", "")
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
