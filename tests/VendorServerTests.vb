' The vendor server stand-in (stubs/VendorServer) reached through the programs' own clients: the
' import wizard's web service proxy and updater, and the Teacher's Assistant's uploader.
Public Class VendorServerTests

    Friend Shared ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "vendor server")

    ' Starts the server in this domain on a free 127.0.0.1 port; returns its address.
    Friend Shared Function StartServer(ByRef server As VendorServer) As String
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        server = New VendorServer(port, Folder)
        server.Start()
        Return "http://127.0.0.1:" & port & "/"
    End Function

    <Fact>
    Public Sub WizardCountsMatchingUnitsAndGetsOnlyTheFreeOne()
        If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        BusinessLogicTests.Fresh(AddressOf ExportUnits)
        BusinessLogicTests.Fresh(AddressOf FindBuyAndDownload)
    End Sub

    ' "Solar system" (free, category 69) and "Moons" ($5, category 3) in the server's Units.
    Private Shared Sub ExportUnits()
        Dim units As String = IO.Path.Combine(Folder, "Units")
        IO.Directory.CreateDirectory(units)
        BusinessLogicTests.NewUnit(1).Export(units)
        Dim paid As TestVer = BusinessLogicTests.NewUnit(1)
        paid.TestName = "Moons"
        paid.Price = 5
        paid.CategoryIds.Clear()
        paid.CategoryIds.Add(3)
        paid.Export(units)
    End Sub

    ' The calls of the wizard's pages (webServiceThreadClass, fclsImport.2.vb), on a new user file.
    Private Shared Sub FindBuyAndDownload()
        Dim server As VendorServer = Nothing
        Dim address As String = StartServer(server)
        ' Mono's SOAP client, in a domain other than the first, leaves the app settings empty after its
        ' first call, so the product text that the import reads is loaded before.
        Assert.NotNull(StudyBuddyResources.Resources)
        Dim frm As New StudyBuddyForm
        Dim handle As IntPtr = frm.Handle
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
            Dim ws As New SharedLibrary.WebServiceClient.StudyBuddyWebService With {.Url = address & "WebService.asmx"}
            Dim c As New SharedLibrary.WebServiceClient.TestSearchCriteria With {.Language = 1, .CategoriesAsArray = New Integer() {3, 0}}
            Assert.Equal(2, ws.GetTestCount())
            Assert.Equal(1, ws.GetTestCountForCriteria(c))
            c = New SharedLibrary.WebServiceClient.TestSearchCriteria With {.Language = 1, .KeyWordsAsArray = New String() {"moons", "system"}}
            Assert.Equal(0, ws.GetTestCountForCriteria(c))
            c.AnyKeyword = True
            Assert.Equal(2, ws.GetTestCountForCriteria(c))

            ' Each unit bought alone; the wizard hands the updater the purchase answer as the token.
            For Each ti As SharedLibrary.WebServiceClient.TestInfo In ws.GetTestPage(c, 5, 1)
                Dim cart As New SharedLibrary.WebServiceClient.ShoppingCart
                cart.Tests = {New SharedLibrary.WebServiceClient.TestIdVerInfo With {.Id = ti.Id, .Ver = New StudyBuddy.Version(ti.Version.Text).Val}}
                Dim status As String = ws.Purchase(cart, New SharedLibrary.WebServiceClient.PurchaseData)
                Assert.Equal(If(ti.Name = "Moons", "DECLINED", "0"), status)
                Dim tcl As New TestColumnList
                tcl.Add(ti.Id.ToString, cart.Tests(0).Ver, status)
                tcl.IsNew = True
                Assert.Equal(status = "0", New StudyBuddyUpdater("StudyBuddy", address & "update/", frm).UpdateApplication(tcl, True, Nothing))
            Next
            Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
            While shown Is Nothing AndAlso DateTime.Now < deadline
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
        Finally
            closer.Stop()
            server.Stop()
            frm.Dispose()
        End Try
        Assert.EndsWith("Test Update Complete", shown)
        Assert.Equal("Solar system", CType(Assert.Single(TestVer.All), TestVer).TestName)
    End Sub

    ' Job 13: a search, Back and a new search in the import wizard list only the new search's units;
    ' its rows are priced and bought by their index.
    <Fact>
    Public Sub NewSearchListsOnlyItsOwnUnits()
        If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        BusinessLogicTests.Fresh(AddressOf ExportUnits)
        BusinessLogicTests.Fresh(AddressOf SearchTwice)
    End Sub

    ' The steps that fclsImport's keyword page and results page queue, run in turn on the form.
    Private Shared Sub SearchTwice()
        Dim server As VendorServer = Nothing
        Dim address As String = StartServer(server)
        Assert.NotNull(StudyBuddyResources.Resources) ' before the first SOAP call, as in FindBuyAndDownload
        Dim frm As New fclsImport
        frm.pWebService.Url = address & "WebService.asmx"
        Dim member As Func(Of String, Object) = Function(name) frm.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm, Nothing)
        Dim rows As ListView.ListViewItemCollection = CType(member("lvResults"), ListView).Items
        rows.Clear() ' as the wizard's Load does
        Try
            For Each word As String In {"system", "moons"}
                CType(member("KeywordsTextBox"), TextBox).Text = word
                For Each page As SubType In {SubType.btnApplyKeywords_Click, SubType.WizardSelect_Enter}
                    Call New webServiceThreadClass With {.formImport = frm, .type = page}.WebServiceThread(Nothing)
                Next
            Next
        Finally
            server.Stop()
        End Try
        Assert.Equal("Moons", Assert.Single(rows).Text)
    End Sub

    ' Job 15: two uploads from the Teacher's Assistant (each sends the unit, then makes a new version of
    ' it) leave the middle version on the server; an install holding the first and the last is offered
    ' nothing.
    <Fact>
    Public Sub InstalledUnitIsNotDowngraded()
        If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        BusinessLogicTests.Fresh(AddressOf CheckForUpdates, BusinessLogicTests.Fresh(AddressOf UploadTwice))
    End Sub

    ' The zips of the first and the last version are the result.
    Private Shared Sub UploadTwice()
        Dim t As TestVer = BusinessLogicTests.NewUnit(1)
        Dim first As String = t.Export()
        t.NewVersion()
        t.Export(IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "Units")).FullName)
        t.NewVersion()
        AppDomain.CurrentDomain.SetData("result", {first, t.Export()})
    End Sub

    Private Shared Sub CheckForUpdates()
        For Each zip As String In AppDomain.CurrentDomain.GetData("arg")
            TestVer.Import(zip)
        Next
        Dim server As VendorServer = Nothing
        Dim address As String = StartServer(server)
        Try
            Assert.False(New StudyBuddyUpdater("StudyBuddy", address & "update/", Nothing).UpdateApplication(TestVer.ExistingTests, False))
        Finally
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub UploadedUnitAppearsInTheCatalogue()
        If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        BusinessLogicTests.Fresh(AddressOf UploadUnit)
    End Sub

    ' The upload loop of fclsTestBuilder.TestUpload: chunks of GetChunkSize bytes, each call given
    ' the name the one before returned.
    Private Shared Sub UploadUnit()
        Dim zip As String = BusinessLogicTests.NewUnit(1).Export()
        Dim server As VendorServer = Nothing
        Dim address As String = StartServer(server)
        Try
            Dim up As New SharedLibrary.Uploader.clsWSUpload With {.Url = address & "Upload.asmx"}
            Dim buffer(CInt(up.GetChunkSize() - 1)) As Byte
            Dim name As String = IO.Path.GetFileName(zip)
            Dim first As Boolean = True
            Using fs As IO.FileStream = IO.File.OpenRead(zip)
                While fs.Read(buffer, 0, buffer.Length) > 0
                    name = up.UploadFile(name, buffer, first)
                    first = False
                End While
            End Using
            Dim ws As New SharedLibrary.WebServiceClient.StudyBuddyWebService With {.Url = address & "WebService.asmx"}
            Assert.Equal("Solar system", Assert.Single(ws.GetTestPage(New SharedLibrary.WebServiceClient.TestSearchCriteria, 5, 1)).Name)
        Finally
            server.Stop()
        End Try
    End Sub

End Class
