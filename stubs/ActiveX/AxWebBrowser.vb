' Stands in for AxSHDocVw.AxWebBrowser, the ActiveX Internet Explorer control, which can't be had
' here (Mono's WebBrowser needs Gecko), with only the members StudyBuddy calls. Navigate shows the
' address as a link and hands it to the desktop's browser.
Namespace AxSHDocVw

    Public Class AxWebBrowser
        Inherits LinkLabel
        Implements System.ComponentModel.ISupportInitialize

        Private mUrl As String

        ''' <summary>
        ''' The saved ActiveX state; no state is shipped, so Nothing is usual and nothing reads it.
        ''' </summary>
        Public Property OcxState As AxHost.State

        Public Sub Navigate(ByVal url As String)
            mUrl = url
            Text = url
            OpenInDesktopBrowser()
        End Sub

        Protected Overrides Sub OnLinkClicked(ByVal e As LinkLabelLinkClickedEventArgs)
            MyBase.OnLinkClicked(e)
            OpenInDesktopBrowser()
        End Sub

        Private Sub OpenInDesktopBrowser()
            Try
                Process.Start(mUrl)
            Catch ex As Exception
                Text = mUrl & vbCrLf & "(no desktop browser could open it: " & ex.Message & ")"
            End Try
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
