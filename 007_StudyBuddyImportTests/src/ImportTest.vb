' Reads the ini file beside the executable, whose PATH= lines list directories. It then exports
' every TestVer into a Downloads folder and imports each .zip file found in the listed
' directories. Every step, success or failure, is logged through ImportTestLog. The ini reader
' stays open until the export and import are done.
Imports System.IO

Imports StudyBuddy.DataAccess
Imports StudyBuddy.BusinessLogic

Public Class ImportTest
    <STAThread()> _
    Public Shared Function Main() As Integer

        ' The log is opened first so that every later step, including a global failure, can be
        ' recorded. FileMode.Create replaces the log from the previous run.
        Dim log As ImportTestLog = New ImportTestLog(Application.StartupPath & "\StudyBuddy.ImportTests.log")

        Try
            log.Write("StudyBuddy.ImportTests begin")

            Dim ini As String = Application.StartupPath & "\StudyBuddy.ImportTests.ini"

            If File.Exists(ini) Then

                Dim sr As StreamReader = New StreamReader(ini)

                Dim line As String = String.Empty
                Dim ll As Integer = 0

                line = sr.ReadLine()

                Dim paths() As String

                While line IsNot Nothing

                    ' Blank lines, and lines whose first non-space character is "/", are skipped
                    ' as comments.
                    If line.Trim.Length > 0 AndAlso line.Trim.Substring(0, 1) <> "/" Then

                        If line.Trim.Length >= 5 AndAlso line.Trim.Substring(0, 5).ToUpper = "PATH=" Then

                            Dim lastIndex As Integer
                            Dim i As Integer

                            lastIndex = line.Length - 1

                            ' Looks for the first "PATH=" in the untrimmed line, so leading spaces
                            ' are allowed. Setting i to lastIndex ends the scan after that first
                            ' match.
                            For i = 0 To lastIndex

                                If line.Substring(i, 5).ToUpper = "PATH=" Then

                                    line = line.Substring(i + 5)

                                    ll += 1

                                    ' The paths array grows by one for each PATH= line, so it
                                    ' stays Nothing when the ini has none.
                                    ReDim Preserve paths(ll - 1)

                                    ' A value whose second and third characters are ":\" is taken
                                    ' as absolute. For example, "D:\Tests" is kept as is, while
                                    ' "Tests" becomes the startup folder plus "\Tests".
                                    If line.Length >= 3 AndAlso line.Substring(1, 2) = ":\" Then
                                        paths(ll - 1) = line
                                    Else
                                        paths(ll - 1) = Application.StartupPath & "\" & line
                                    End If

                                    i = lastIndex

                                End If

                            Next
                        End If
                    End If

                    line = sr.ReadLine()

                End While


                Dim def_export_path As String = Application.StartupPath & "\Downloads"

                If Not Directory.Exists(def_export_path) Then
                    Directory.CreateDirectory(def_export_path)
                    log.Write("Export message: create directory " & def_export_path)
                End If

                ' Every TestVer is exported before any import starts. A failed export is logged
                ' and the loop goes on.
                For Each ver As TestVer In TestVer.All

                    Try
                        ver.Export(def_export_path, True)
                        log.Write("Export message: export '" & ver.NameCount & "' successfuly")
                    Catch ex As Exception
                        log.Write("Export exception: can not export '" & ver.NameCount & "' (" & ex.Message & ")")
                    End Try
                Next

                If paths IsNot Nothing AndAlso paths.Length > 0 Then

                    Dim i As Integer

                    For i = 0 To paths.Length - 1

                        If Directory.Exists(paths(i)) Then

                            Dim fileName As String

                            For Each fileName In Directory.GetFiles(paths(i))

                                Dim fi As FileInfo = New FileInfo(fileName)

                                ' Only files whose extension is exactly ".zip" are imported. The
                                ' comparison is case-sensitive, so ".ZIP" files are skipped.
                                If fi.Extension = ".zip" Then

                                    Try
                                        TestVer.Import(fi.FullName)
                                        log.Write("Import message: import '" & fi.Name & "' successfuly")
                                    Catch ex As Exception
                                        log.Write("Import exception: can not import '" & fi.Name & "' (" & ex.Message & ")")
                                    End Try

                                End If

                            Next

                        Else
                            log.Write("Import message: '" & paths(i) & "' directory not found")
                        End If

                    Next

                Else
                    log.Write("Import message: not found any directory in StudyBuddy.ImportTests.ini file")
                End If

                sr.Close()

            Else
                log.Write("Global message: can not find StudyBuddy.ImportTests.ini file.")
                MessageBox.Show("Can not find StudyBuddy.ImportTests.ini file. No one test will be imported", String.Empty, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ' Any exception not caught per item ends the run here, but the end message is still
            ' written and the log is closed.
            log.Write("Global exception: " & ex.Message)
        End Try

        log.Write("StudyBuddy.ImportTests end")

        log.Close()

    End Function
End Class

Public Class ImportTestLog

    Private logFile As FileStream = Nothing

    ''' <summary>
    ''' Leaves logFile as Nothing, so Write and Close need the constructor that takes a file name.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal fileName As String)
        logFile = New FileStream(fileName, FileMode.Create)
    End Sub

    Public Sub Write(ByVal strBuf As String)
        Dim i As Integer
        For i = 0 To strBuf.Length - 1
            ' Each character is written as one byte; a character above 255 is written
            ' as "?".
            Dim code As Integer = AscW(strBuf.Chars(i))
            If code > 255 Then code = AscW("?"c)
            logFile.WriteByte(Convert.ToByte(code))
        Next
        ' Each entry ends with CR LF.
        logFile.WriteByte(13)
        logFile.WriteByte(10)
    End Sub

    Public Sub Close()
        logFile.Close()
    End Sub


End Class
