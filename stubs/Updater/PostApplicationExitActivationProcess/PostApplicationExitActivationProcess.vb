' Stands in for PostApplicationExitActivationProcess.exe of the Microsoft Updater Application Block
' (Microsoft.ApplicationBlocks.Updater), which no registry serves: the activation of a program update
' once the program has exited; StudyBuddyRestart.exe runs it. The block's stand-in records the update
' whose activation it aborted (restart="true") in PostApplicationExitActivation.txt: its id, then its
' files, one a line. This moves those files from Downloads\ into the program folder (its own) and
' adds the id to AppliedManifests.txt, which CheckForUpdates passes over. Units in Downloads\ stay.
Module PostApplicationExitActivationProcess
    Sub Main()
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim pending As String = Path.Combine(folder, "PostApplicationExitActivation.txt")
        If Not File.Exists(pending) Then Return
        Dim lines() As String = File.ReadAllLines(pending)
        For i As Integer = 1 To lines.Length - 1
            File.Delete(Path.Combine(folder, lines(i)))
            File.Move(Path.Combine(folder, "Downloads", lines(i)), Path.Combine(folder, lines(i)))
        Next
        File.AppendAllText(Path.Combine(folder, "AppliedManifests.txt"), lines(0) & vbCrLf)
        File.Delete(pending)
    End Sub
End Module
