' Stands in for the manifest and event-argument types of the Microsoft Updater Application Block
' (Microsoft.ApplicationBlocks.Updater), with only the members StudyBuddy reads.

Namespace Microsoft.ApplicationBlocks.Updater

    ' One offered update: a named set of files, from the server's <manifest> element.
    Public Class Manifest
        Public ManifestId As String
        Public Apply As Boolean
        Public Application As New ApplicationManifest
        Public Files() As FileManifest
        ' restart="true": a program update, whose activation waits for the program's exit.
        Friend RestartRequired As Boolean
    End Class

    Public Class ApplicationManifest
        ' The folder the files are downloaded to; Nothing means the Downloads folder.
        Public Location As String
    End Class

    Public Class FileManifest
        ' The file's name, both on the server (relative to the check address) and on disk.
        Public Source As String
        Friend Url As Uri
    End Class

    Public Class ManifestEventArgs
        Inherits EventArgs
        Public ReadOnly Manifest As Manifest
        Public Sub New(ByVal manifest As Manifest)
            Me.Manifest = manifest
        End Sub
    End Class

    Public Class DownloadStartedEventArgs
        Inherits ManifestEventArgs
        Public Sub New(ByVal manifest As Manifest)
            MyBase.New(manifest)
        End Sub
    End Class

    Public Class ActivationCompleteEventArgs
        Inherits ManifestEventArgs
        Public Sub New(ByVal manifest As Manifest)
            MyBase.New(manifest)
        End Sub
    End Class

    Public Class ManifestErrorEventArgs
        Inherits ManifestEventArgs
        Public ReadOnly Exception As Exception
        Public Sub New(ByVal manifest As Manifest, ByVal ex As Exception)
            MyBase.New(manifest)
            Exception = ex
        End Sub
    End Class

    Public Class BaseDownloadProgressEventArgs
        Inherits ManifestEventArgs
        Public ReadOnly BytesTransferred As Long
        Public ReadOnly BytesTotal As Long
        Public Sub New(ByVal manifest As Manifest, ByVal transferred As Long, ByVal total As Long)
            MyBase.New(manifest)
            BytesTransferred = transferred
            BytesTotal = total
        End Sub
    End Class

    Public Class DownloadProgressEventArgs
        Inherits BaseDownloadProgressEventArgs
        Public Sub New(ByVal manifest As Manifest, ByVal transferred As Long, ByVal total As Long)
            MyBase.New(manifest, transferred, total)
        End Sub
    End Class

End Namespace
