' Stands in for ApplicationUpdaterManager of the Microsoft Updater Application Block
' (Microsoft.ApplicationBlocks.Updater), which no registry serves, with only the members StudyBuddy
' calls. The update server answers a check with a plain XML list of offered files (described in
' the README); the files are fetched with WebClient.
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Xml

Namespace Microsoft.ApplicationBlocks.Updater

    Public Class ApplicationUpdaterManager
        Public Event DownloadStarted(ByVal sender As Object, ByVal e As DownloadStartedEventArgs)
        Public Event DownloadProgress(ByVal sender As Object, ByVal e As DownloadProgressEventArgs)
        Public Event DownloadCompleted(ByVal sender As Object, ByVal e As ManifestEventArgs)
        Public Event DownloadError(ByVal sender As Object, ByVal e As ManifestErrorEventArgs)
        Public Event ActivationInitializing(ByVal sender As Object, ByVal e As ManifestEventArgs)
        Public Event ActivationStarted(ByVal sender As Object, ByVal e As ManifestEventArgs)
        Public Event ActivationInitializationAborted(ByVal sender As Object, ByVal e As ManifestEventArgs)
        Public Event ActivationError(ByVal sender As Object, ByVal e As ManifestErrorEventArgs)
        Public Event ActivationCompleted(ByVal sender As Object, ByVal e As ActivationCompleteEventArgs)

        ' Both in the current folder, the program's: the program update whose activation waits for
        ' the program's exit (its id, then its files, one a line), which
        ' PostApplicationExitActivationProcess.exe puts in place; the ids of the updates that it has
        ' applied, which a check no longer offers.
        Private Const PendingFile As String = "PostApplicationExitActivation.txt"
        Private Const AppliedFile As String = "AppliedManifests.txt"

        ' Each call gives a new manager, so its events reach only the caller that asked for it.
        Public Shared Function GetUpdater(ByVal applicationId As String) As ApplicationUpdaterManager
            Return New ApplicationUpdaterManager
        End Function

        ' Reads <updates><manifest id=".." restart=".." location=".."><file source=".."/></manifest></updates>
        ' from the address; each file is fetched later from its source resolved against it, into the
        ' folder that location names (Application.Location), or Downloads where it names none.
        Public Function CheckForUpdates(ByVal location As Uri) As Manifest()
            Dim doc As New XmlDocument
            Using wc As New WebClient
                doc.LoadXml(wc.DownloadString(location))
            End Using
            Dim list As New ArrayList
            Dim applied() As String = If(File.Exists(AppliedFile), File.ReadAllLines(AppliedFile), New String() {})
            For Each node As XmlElement In doc.DocumentElement.SelectNodes("manifest")
                If Array.IndexOf(applied, node.GetAttribute("id")) >= 0 Then Continue For
                Dim m As New Manifest
                m.ManifestId = node.GetAttribute("id")
                m.RestartRequired = node.GetAttribute("restart") = "true"
                If node.HasAttribute("location") Then m.Application.Location = node.GetAttribute("location")
                Dim files As XmlNodeList = node.SelectNodes("file")
                ReDim m.Files(files.Count - 1)
                For i As Integer = 0 To files.Count - 1
                    m.Files(i) = New FileManifest
                    m.Files(i).Source = CType(files(i), XmlElement).GetAttribute("source")
                    m.Files(i).Url = New Uri(location, m.Files(i).Source)
                Next
                list.Add(m)
            Next
            Return CType(list.ToArray(GetType(Manifest)), Manifest())
        End Function

        Public Sub BeginDownload(ByVal manifests() As Manifest)
            Dim t As New Thread(Sub() Download(manifests))
            t.IsBackground = True
            t.Start()
        End Sub

        Private Sub Download(ByVal manifests() As Manifest)
            For Each m As Manifest In manifests
                If Not m.Apply Then Continue For
                RaiseEvent DownloadStarted(Me, New DownloadStartedEventArgs(m))
                Try
                    Directory.CreateDirectory(Folder(m))
                    For Each f As FileManifest In m.Files
                        DownloadFile(m, f.Url, Path.Combine(Folder(m), f.Source))
                    Next
                Catch ex As Exception
                    RaiseEvent DownloadError(Me, New ManifestErrorEventArgs(m, ex))
                    Continue For
                End Try
                RaiseEvent DownloadCompleted(Me, New ManifestEventArgs(m))
            Next
        End Sub

        Private Shared Function Folder(ByVal m As Manifest) As String
            Return If(m.Application.Location, "Downloads")
        End Function

        ' Progress is reported per file: bytes read so far against the server's Content-Length.
        Private Sub DownloadFile(ByVal m As Manifest, ByVal url As Uri, ByVal target As String)
            Using wc As New WebClient, src As Stream = wc.OpenRead(url), dst As FileStream = File.Create(target)
                Dim total As Long = 0
                Long.TryParse(wc.ResponseHeaders("Content-Length"), total)
                Dim buf(8191) As Byte
                Dim done As Long = 0
                Dim n As Integer = src.Read(buf, 0, buf.Length)
                While n > 0
                    dst.Write(buf, 0, n)
                    done += n
                    RaiseEvent DownloadProgress(Me, New DownloadProgressEventArgs(m, done, total))
                    n = src.Read(buf, 0, buf.Length)
                End While
            End Using
        End Sub

        ' The downloaded files are used where they lie, so activation checks they are there. A
        ' program update (restart="true") can't replace the running program: its activation is
        ' aborted and recorded for PostApplicationExitActivationProcess.exe, run after the exit.
        Public Sub Activate(ByVal manifests() As Manifest)
            For Each m As Manifest In manifests
                RaiseEvent ActivationInitializing(Me, New ManifestEventArgs(m))
                If m.RestartRequired Then
                    File.WriteAllText(PendingFile, m.ManifestId & vbCrLf)
                    For Each f As FileManifest In m.Files
                        File.AppendAllText(PendingFile, f.Source & vbCrLf)
                    Next
                    RaiseEvent ActivationInitializationAborted(Me, New ManifestEventArgs(m))
                    Continue For
                End If
                RaiseEvent ActivationStarted(Me, New ManifestEventArgs(m))
                Dim missing As String = Nothing
                For Each f As FileManifest In m.Files
                    If Not File.Exists(Path.Combine(Folder(m), f.Source)) Then missing = f.Source
                Next
                If missing Is Nothing Then
                    RaiseEvent ActivationCompleted(Me, New ActivationCompleteEventArgs(m))
                Else
                    RaiseEvent ActivationError(Me, New ManifestErrorEventArgs(m, New FileNotFoundException("Not downloaded: " & missing, missing)))
                End If
            Next
        End Sub

    End Class

End Namespace
