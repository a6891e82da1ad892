' Background updates (002) through StudyBuddyUpdater and the updater stand-in, against a tiny update
' server on 127.0.0.1 that answers the check with a given list and any other address with a file, or
' against the vendor server stand-in.
Public Class UpdaterTests

    Private Shared Function Serve(ByVal list As String, ByVal file As String, ByVal asked As ArrayList, ByRef address As String) As Net.HttpListener
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        address = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/update/"
        probe.Stop()
        Dim http As New Net.HttpListener
        http.Prefixes.Add(address)
        http.Start()
        Dim t As New Threading.Thread(
            Sub()
                Try
                    Do
                        Dim ctx As Net.HttpListenerContext = http.GetContext()
                        asked.Add(ctx.Request.Url.PathAndQuery)
                        Dim body() As Byte = If(ctx.Request.Url.AbsolutePath = "/update/", Text.Encoding.UTF8.GetBytes(list), IO.File.ReadAllBytes(file))
                        ctx.Response.OutputStream.Write(body, 0, body.Length)
                        ctx.Response.Close()
                    Loop
                Catch ex As Exception
                    ' The listener was closed.
                End Try
            End Sub)
        t.IsBackground = True
        t.Start()
        Return http
    End Function

    <Fact>
    Public Sub BoughtUnitIsDownloadedActivatedAndImported()
        Dim zip As String = BusinessLogicTests.Fresh(AddressOf BusinessLogicTests.ExportUnit)
        BusinessLogicTests.Fresh(AddressOf BuyUnit, zip)
    End Sub

    ' What the import wizard does after a purchase: UpdateApplication(list, True) on its form.
    Private Shared Sub BuyUnit()
        Dim zip As String = AppDomain.CurrentDomain.GetData("arg")
        Dim asked As New ArrayList
        Dim address As String = Nothing
        Dim http As Net.HttpListener = Serve("<updates><manifest id='bought'><file source='" & IO.Path.GetFileName(zip) & "'/></manifest></updates>", zip, asked, address)
        Dim frm As New StudyBuddyForm
        Dim handle As IntPtr = frm.Handle ' the updater calls the form through Invoke, which needs its window
        ' The updater reports the import in a message box on the form's thread: close it, keep its caption.
        Dim shown As String = Nothing
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In New ArrayList(Application.OpenForms)
                                        If f IsNot frm Then shown = f.Text : f.Close()
                                    Next
                                End Sub
        closer.Start()
        Try
            Dim tcl As New TestColumnList
            tcl.Add(Guid.NewGuid().ToString, "1.0.0.0", "paid")
            tcl.IsNew = True
            Assert.True(New StudyBuddyUpdater("StudyBuddy", address, frm).UpdateApplication(tcl, True))
            Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
            While shown Is Nothing AndAlso DateTime.Now < deadline
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
        Finally
            closer.Stop()
            http.Close()
        End Try
        Assert.EndsWith("Test Update Complete", shown)
        Assert.Equal("Solar system", CType(Assert.Single(TestVer.All), TestVer).TestName)
        Assert.Equal(2, asked.Count)
        Assert.Contains("&Token=paid&New=True", asked(0))
        Assert.Equal("/update/" & Uri.EscapeDataString(IO.Path.GetFileName(zip)), asked(1))
    End Sub

    ' Job 15 as fclsMain starts it with DoUpdates on, against the vendor server stand-in: a new ad and
    ' its list go to Ads\, a promo to AdsPromo\, the installed unit's next version is imported while
    ' the window takes questions, then the program file brings the restart question (answered No).
    ' The activation after exit, which the restart helper runs on Yes, puts that file in place and
    ' leaves the unit in Downloads\; the next check offers nothing.
    <Fact>
    Public Sub MainWindowUpdatesAdsUnitAndProgram()
        Dim server As VendorServer = Nothing
        If IO.Directory.Exists(VendorServerTests.Folder) Then IO.Directory.Delete(VendorServerTests.Folder, True)
        Dim address As String = VendorServerTests.StartServer(server)
        Dim ads As String = IO.Path.Combine(Application.StartupPath, "Ads")
        Dim shipped() As Byte = IO.File.ReadAllBytes(IO.Path.Combine(ads, "Readme.txt"))
        Dim config As String = IO.Path.Combine(IO.Path.GetTempPath(), "updates.config")
        IO.File.WriteAllText(config, IO.File.ReadAllText(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile).Replace(
            """DoUpdates"" value=""False"" />", """DoUpdates"" value=""True"" /><add key=""UpdateURI"" value=""" & address & "update/"" />"))
        Try
            IO.File.WriteAllText(IO.Path.Combine(VendorServerTests.Folder, "Ads", "ad3.swf"), "ad3")
            IO.File.WriteAllText(IO.Path.Combine(VendorServerTests.Folder, "Ads", "Readme.txt"), "ad1.swf,15" & vbCrLf & "ad3.swf,15" & vbCrLf & "DONE" & vbCrLf)
            IO.File.WriteAllText(IO.Path.Combine(VendorServerTests.Folder, "AdsPromo", "promo2.swf"), "promo2")
            IO.File.WriteAllText(IO.Path.Combine(VendorServerTests.Folder, "Program", "Program.txt"), "new")
            Dim zip As String = BusinessLogicTests.Fresh(AddressOf TwoVersions)
            BusinessLogicTests.Fresh(AddressOf TakeUnitWhileUpdating, zip, config)
            Assert.Contains("ad3.swf,15", IO.File.ReadAllText(IO.Path.Combine(ads, "Readme.txt")))
            Assert.True(IO.File.Exists(IO.Path.Combine(ads, "ad3.swf")))
            Assert.True(IO.File.Exists(IO.Path.Combine(Application.StartupPath, "AdsPromo", "promo2.swf")))
            Process.Start(IO.Path.Combine(Application.StartupPath, "PostApplicationExitActivationProcess.exe")).WaitForExit()
            Assert.Equal("new", IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "Program.txt")))
            Assert.Contains(IO.Directory.GetFiles(IO.Path.Combine(Application.StartupPath, "Downloads")), Function(f) IO.File.Exists(IO.Path.Combine(VendorServerTests.Folder, "Units", IO.Path.GetFileName(f))))
            Assert.False(New StudyBuddyUpdater("StudyBuddy", address & "update/", Nothing).UpdateApplication())
        Finally
            server.Stop()
            IO.File.Delete(IO.Path.Combine(Application.StartupPath, "Program.txt"))
            IO.File.Delete(IO.Path.Combine(Application.StartupPath, "AppliedManifests.txt"))
            IO.File.WriteAllBytes(IO.Path.Combine(ads, "Readme.txt"), shipped)
            IO.File.Delete(IO.Path.Combine(ads, "ad3.swf"))
            IO.File.Delete(IO.Path.Combine(Application.StartupPath, "AdsPromo", "promo2.swf"))
        End Try
    End Sub

    ' The installed unit's zip (result) and, in the server's Units, its next version.
    Private Shared Sub TwoVersions()
        Dim t As TestVer = BusinessLogicTests.NewUnit(60)
        AppDomain.CurrentDomain.SetData("result", t.Export(IO.Path.GetTempPath()))
        t.NewVersion()
        t.Export(IO.Path.Combine(VendorServerTests.Folder, "Units"))
    End Sub

    ' A student answers the installed unit's questions, one a turn, until the restart question and its
    ' note have come; the timer closes each dialog (again while it still shows) and keeps its caption.
    Private Shared Sub TakeUnitWhileUpdating()
        Dim teacher As User = User.NewUser("teacher")
        teacher.SecurityCode = User.Security.Teacher
        Dim student As User = User.NewUser("student")
        student.Assign(TestVer.Import(AppDomain.CurrentDomain.GetData("arg")), teacher)
        student.AssignedTest.Delay = 0
        Assert.True(User.Login(student, student.Password))
        Dim main As New fclsMain
        Dim shown As New List(Of String), closed As New List(Of Form) From {main}
        Dim closer As New Timer With {.Interval = 20}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In New ArrayList(Application.OpenForms)
                                        If f IsNot main AndAlso f.Visible Then
                                            If Not closed.Contains(f) Then closed.Add(f) : shown.Add(f.Text)
                                            f.Close()
                                        End If
                                    Next
                                End Sub
        closer.Start()
        main.Show()
        Dim deadline As DateTime = DateTime.Now.AddSeconds(60)
        Dim answered As Integer = 0
        While shown.FindAll(Function(c) c = "Restart Required").Count < 2 AndAlso DateTime.Now < deadline
            Application.DoEvents()
            If answered < 59 Then answered += 1 : MainProgramTests.Answer(main, "right " & answered)
        End While
        closer.Stop()
        main.Close()
        Assert.DoesNotContain("Application Error", shown)
        Assert.Equal(2, shown.FindAll(Function(c) c = "Restart Required").Count)
        Dim current As New TestVer(CType(Test.All(0), Test).TestVerKey)
        Assert.Equal(2, TestVer.All.Count)
        Assert.Equal(60, Assert.Single(current.Modules).Questions.Count)
    End Sub

    ' Yes to "Restart Required" ends the process with 0, also while a box of the main window's Load is
    ' open (fclsMain's new-unit box), where Application.Exit left it running: the body runs in a child
    ' runner, with a copy of PostApplicationExitActivationProcess.exe (nothing to do) as the helper.
    <Fact>
    Public Sub YesToRestartEndsTheProcess()
        If Environment.GetEnvironmentVariable("RESTART_TEST_CHILD") IsNot Nothing Then
            Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "restart helper")
            IO.Directory.CreateDirectory(folder)
            IO.File.Copy(IO.Path.Combine(Application.StartupPath, "PostApplicationExitActivationProcess.exe"), IO.Path.Combine(folder, "StudyBuddyRestart.exe"), True)
            Environment.CurrentDirectory = folder
            Dim frm As New StudyBuddyForm
            AddHandler frm.Load, Sub()
                                     Dim worker As New Threading.Thread(Sub() frm.Invoke(New MethodInvoker(AddressOf frm.Restart)))
                                     worker.IsBackground = True
                                     worker.Start()
                                     MessageBox.Show(frm, "You are now beginning a new Unit.")
                                 End Sub
            Application.Run(frm)
            Return
        End If
        Dim psi As New ProcessStartInfo("mono", "xunit.console.exe StudyBuddy.Tests.dll -method StudyBuddy.Tests.UpdaterTests.YesToRestartEndsTheProcess")
        psi.UseShellExecute = False
        psi.WorkingDirectory = Application.StartupPath
        psi.EnvironmentVariables("RESTART_TEST_CHILD") = "1"
        Dim child As Process = Process.Start(psi)
        Dim ended As Boolean = child.WaitForExit(60000)
        If Not ended Then child.Kill()
        Assert.True(ended)
        Assert.Equal(0, child.ExitCode)
    End Sub

    <Fact>
    Public Sub NothingOfferedStartsNoDownload()
        Dim asked As New ArrayList
        Dim address As String = Nothing
        Dim http As Net.HttpListener = Serve("<updates/>", Nothing, asked, address)
        Try
            Dim tcl As New TestColumnList
            tcl.Add(Guid.NewGuid().ToString, "1.0.0.0", "")
            Assert.False(New StudyBuddyUpdater("StudyBuddy", address, Nothing).UpdateApplication(tcl))
            Threading.Thread.Sleep(500)
            Assert.Equal(1, asked.Count)
        Finally
            http.Close()
        End Try
    End Sub

End Class
