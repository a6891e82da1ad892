' Recursive directory helpers. One clears the read-only attribute on every file beneath a folder;
' the other copies a folder tree, creating target folders as needed and overwriting files already
' there.
Option Strict On

Imports System.IO

Public Class FileSys
    Public Shared Sub SetWritable(ByVal dirName As String)
        Dim dir As String
        Dim fileName As String

        ' Subfolders are handled before this folder's own files, and only files have their
        ' attributes changed.
        For Each dir In Directory.GetDirectories(dirName)
            SetWritable(dir)
        Next dir

        For Each fileName In Directory.GetFiles(dirName)
            Dim fi As FileInfo = New FileInfo(fileName)
            Dim attr As FileAttributes = File.GetAttributes(fi.FullName)
            ' Clears only the ReadOnly bit and keeps Hidden, System and the other bits as they
            ' were.
            attr = attr And Not FileAttributes.ReadOnly
            File.SetAttributes(fi.FullName, attr)
        Next fileName
    End Sub

    Public Shared Sub CopyDir(ByVal srcDir As String, ByVal destDir As String)

        If srcDir = destDir Then Throw _
            New InvalidOperationException( _
            "Source and destination directory are the same.")

        ' Copy all files to a new directory.
        If Not Directory.Exists(destDir) Then _
            Directory.CreateDirectory(destDir)
        Dim dir As New DirectoryInfo(srcDir)
        For Each srcFile As FileInfo In dir.GetFiles()
            File.Copy(srcFile.FullName, Path.Combine(destDir, srcFile.Name), True)
        Next srcFile

        ' Recursive call to process nested directories.
        For Each subDir As DirectoryInfo In dir.GetDirectories()
            CopyDir(subDir.FullName, Path.Combine(destDir, subDir.Name))
        Next

    End Sub
End Class
