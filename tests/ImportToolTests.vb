' The unit import tool (007): ImportTest.Main reads StudyBuddy.ImportTests.ini beside the exe (here
' the runner's folder), imports the unit zips of the folders it names and logs to
' StudyBuddy.ImportTests.log there.
Public Class ImportToolTests

    Private Shared ReadOnly Ini As String = IO.Path.Combine(Application.StartupPath, "StudyBuddy.ImportTests.ini")
    Private Shared ReadOnly Log As String = IO.Path.Combine(Application.StartupPath, "StudyBuddy.ImportTests.log")
    Private Shared ReadOnly Units As String = IO.Path.Combine(Application.StartupPath, "Units")
    Private Shared ReadOnly Downloads As String = IO.Path.Combine(Application.StartupPath, "Downloads")

    <Fact>
    Public Sub ToolImportsTheUnitZipsOfTheIniFolder()
        ' The zip is made in a separate fresh domain, so the tool's domain starts from an empty
        ' user file and holds no unit until Main runs.
        Dim zip As String = BusinessLogicTests.Fresh(AddressOf BusinessLogicTests.ExportUnit)
        ' Downloads is removed in the Finally only if it did not exist before the test.
        Dim hadDownloads As Boolean = IO.Directory.Exists(Downloads)
        IO.Directory.CreateDirectory(Units)
        IO.File.Copy(zip, IO.Path.Combine(Units, IO.Path.GetFileName(zip)))
        ' The .ini gets a line starting with "/", a blank line, and PATH=Units, the folder the zip
        ' was just copied into.
        IO.File.WriteAllText(Ini, "/ units to import" & vbCrLf & vbCrLf & "PATH=Units" & vbCrLf)
        Try
            BusinessLogicTests.Fresh(AddressOf RunTool)
            Dim text As String = IO.File.ReadAllText(Log)
            ' The log text, including its spelling, has to match exactly for Contains to pass.
            Assert.Contains("Import message: import '" & IO.Path.GetFileName(zip) & "' successfuly", text)
            Assert.Contains("StudyBuddy.ImportTests end", text)
        Finally
            IO.File.Delete(Ini)
            IO.File.Delete(Log)
            IO.Directory.Delete(Units, True)
            If Not hadDownloads Then IO.Directory.Delete(Downloads)
        End Try
    End Sub

    Private Shared Sub RunTool()
        ImportTests.ImportTest.Main()
        ' Assert.Single also shows that the import added exactly one unit to the empty database.
        Assert.Equal("Solar system", CType(Assert.Single(TestVer.All), TestVer).TestName)
    End Sub

    <Fact>
    Public Sub MissingIniLeavesTheDatabaseAsItWas()
        ' With the .ini deleted, the tool takes its missing-file path, which RunWithoutIni checks.
        IO.File.Delete(Ini)
        Try
            BusinessLogicTests.Fresh(AddressOf RunWithoutIni)
        Finally
            IO.File.Delete(Log)
        End Try
    End Sub

    ' The tool tells of the missing .ini in a message box: close it.
    Private Shared Sub RunWithoutIni()
        Dim units As Integer = TestVer.All.Count
        ' The file's bytes are read before Main, so any write by the tool fails the comparison,
        ' even one that leaves the unit count as it was.
        Dim before() As Byte = IO.File.ReadAllBytes(UserDatabase.Db.FileInfo.FullName)
        Dim shown As Boolean = False
        Dim closer As New Timer With {.Interval = 100}
        ' Each tick closes every open form, so the tool's message box can't hold up Main; shown
        ' records that a form appeared at all.
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In New ArrayList(Application.OpenForms)
                                        shown = True : f.Close()
                                    Next
                                End Sub
        closer.Start()
        ImportTests.ImportTest.Main()
        closer.Stop()
        Assert.True(shown)
        Assert.Equal(units, TestVer.All.Count)
        Assert.Equal(before, IO.File.ReadAllBytes(UserDatabase.Db.FileInfo.FullName))
        Assert.Contains("can not find StudyBuddy.ImportTests.ini", IO.File.ReadAllText(Log))
    End Sub

End Class
