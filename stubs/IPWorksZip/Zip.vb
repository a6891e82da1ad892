' Stands in for nsoftware.IPWorksZip.Zip, the commercial zip component (IP*Works! Zip), with only the
' members StudyBuddy calls. The work is handed to System.IO.Compression.
Imports System.Collections.Generic
Imports System.IO
Imports System.IO.Compression

Namespace nsoftware.IPWorksZip

    Public Class Zip
        Implements IDisposable

        Private ReadOnly _compressed As New List(Of String)
        Private ReadOnly _decompressed As New List(Of String)

        Public Property ArchiveFile As String
        Public Property ExtractToPath As String
        Public Property RecurseSubdirectories As Boolean

        ' Setting the count grows or shrinks the list of files to compress.
        Public Property FileCount As Integer
            Get
                Return _compressed.Count
            End Get
            Set(ByVal value As Integer)
                While _compressed.Count < value
                    _compressed.Add("")
                    _decompressed.Add("")
                End While
                While _compressed.Count > value
                    _compressed.RemoveAt(_compressed.Count - 1)
                    _decompressed.RemoveAt(_decompressed.Count - 1)
                End While
            End Set
        End Property

        ' The entry name inside the archive.
        Public Property FileCompressedName(ByVal index As Integer) As String
            Get
                Return _compressed(index)
            End Get
            Set(ByVal value As String)
                _compressed(index) = value
            End Set
        End Property

        ' The file on disk.
        Public Property FileDecompressedName(ByVal index As Integer) As String
            Get
                Return _decompressed(index)
            End Get
            Set(ByVal value As String)
                _decompressed(index) = value
            End Set
        End Property

        ' Adds the files that the path (which may hold wildcards) names, each at the archive root.
        Public Sub IncludeFiles(ByVal files As String)
            Dim dir As String = Path.GetDirectoryName(Path.GetFullPath(files))
            Dim opt As SearchOption = If(RecurseSubdirectories, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly)
            For Each f As String In Directory.GetFiles(dir, Path.GetFileName(files), opt)
                _compressed.Add(f.Substring(dir.Length).TrimStart(Path.DirectorySeparatorChar))
                _decompressed.Add(f)
            Next
        End Sub

        ' Writes the archive, replacing an existing one. Entry names are stored with "/".
        Public Sub Compress()
            If File.Exists(ArchiveFile) Then File.Delete(ArchiveFile)
            Using archive As ZipArchive = ZipFile.Open(ArchiveFile, ZipArchiveMode.Create)
                For i As Integer = 0 To _compressed.Count - 1
                    archive.CreateEntryFromFile(_decompressed(i), _compressed(i).Replace("\", "/"))
                Next
            End Using
        End Sub

        ' Extracts every entry under ExtractToPath; "\" or "/" in a name makes folders.
        Public Sub ExtractAll()
            Using archive As ZipArchive = ZipFile.OpenRead(ArchiveFile)
                For Each entry As ZipArchiveEntry In archive.Entries
                    Dim name As String = entry.FullName.Replace("\", "/")
                    Dim target As String = Path.Combine(ExtractToPath, name.Replace("/"c, Path.DirectorySeparatorChar))
                    If name.EndsWith("/") Then
                        Directory.CreateDirectory(target)
                    Else
                        Directory.CreateDirectory(Path.GetDirectoryName(target))
                        entry.ExtractToFile(target, True)
                    End If
                Next
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace
