' Background updates (002) through StudyBuddyUpdater and the updater stand-in, against a tiny update
' server on 127.0.0.1 that answers the check with a given list and any other address with a file.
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
