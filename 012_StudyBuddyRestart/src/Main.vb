' StudyBuddyRestart.exe, the main program's restart helper, installed beside StudyBuddyMain.exe. It
' has no window. On Yes to "Restart Required", StudyBuddyForm.Restart starts it as
' "StudyBuddyRestart.exe PostApplicationExitActivationProcess.exe msvr32.exe" and ends the program.
' It waits until the main program has ended, by taking the single-instance mutex that its second
' argument names (msvr32, see 004's Main.vb); runs the program that its first argument names (the
' Updater Application Block's activation after exit, which puts the program update in place) and
' waits for it; then starts StudyBuddyMain.exe again. Both programs are looked for in its own folder.
' Under Mono a named mutex is seen only by the process that made it, so there it does not wait.
Module Main
    Public Sub Main(ByVal args() As String)
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim running As New Mutex(False, Path.GetFileNameWithoutExtension(args(1)))
        Try
            running.WaitOne()
        Catch ex As AbandonedMutexException
            ' Restart ends the program with Environment.Exit, before Main releases the mutex.
        End Try
        running.ReleaseMutex()
        running.Close()
        Process.Start(Path.Combine(folder, args(0))).WaitForExit()
        Process.Start(Path.Combine(folder, "StudyBuddyMain.exe"))
    End Sub
End Module
