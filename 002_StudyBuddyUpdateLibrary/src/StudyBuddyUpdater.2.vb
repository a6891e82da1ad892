Partial Public Class StudyBuddyUpdater
    ''' <summary>
    ''' The updater's events arrive on worker threads, so the host form's restart prompt is run on
    ''' the form's own thread.
    ''' </summary>
    Private Sub RestartMsg()
        _frm.Invoke(New Restart(AddressOf _frm.UpdateRestartMsg))
    End Sub

    ''' <summary>
    ''' Shows the host form's message box on the form's thread and returns the user's answer.
    ''' </summary>
    Private Function FormMessageBox(ByVal text As String, ByVal caption As String, ByVal btns As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
        Return CType(_frm.Invoke(New MessageBoxDelegate(AddressOf _frm.FormMessageBox), text, caption, btns, icon), DialogResult)
    End Function
End Class
