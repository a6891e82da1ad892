' Stands in for the vendor's servers, which can't be had here: the catalogue and billing web service
' (StudyBuddyWebService), the upload service (clsWSUpload), the update server that
' StudyBuddyUpdater asks at UpdateURI, and the address of the online check. It works from its own
' folder: Units (unit zips as TestVer.Export writes them), Ads, AdsPromo and Program.

Module VendorServerMain
    ''' <summary>
    ''' VendorServer.exe [port] [folder]; what the command line leaves out comes from the .config.
    ''' </summary>
    Sub Main(ByVal args() As String)
        Dim port As String = If(args.Length > 0, args(0), ConfigurationSettings.AppSettings("Port"))
        Dim folder As String = If(args.Length > 1, args(1), ConfigurationSettings.AppSettings("Folder"))
        Dim server As New VendorServer(CInt(port), folder)
        server.Start()
        Console.WriteLine("Vendor server stand-in on http://127.0.0.1:" & port & "/ serving " & server.Folder)
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module

Public Class VendorServer
    Private Const Ns As String = "http://tempuri.org/WebService/WebService"
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"

    ''' <summary>
    ''' Billing answers unpaid. Only a test sets this, to make a paid cart go through.
    ''' </summary>
    Public Shared AcceptPayments As Boolean

    Public ReadOnly Folder As String
    Private ReadOnly listener As New HttpListener
    ' "testid|token" for each unit paid for, so that only a paid order brings a paid unit down.
    Private ReadOnly paid As New ArrayList

    Private Class Unit
        Public Info As DummyTestVer
        Public File As String
        Public Ver As StudyBuddy.Version

        Public ReadOnly Property IsFree() As Boolean
            Get
                Return Info.Free OrElse Info.Price = 0
            End Get
        End Property
    End Class

    Public Sub New(ByVal port As Integer, ByVal folder As String)
        Me.Folder = Path.GetFullPath(folder)
        For Each d As String In New String() {"Units", "Ads", "AdsPromo", "Program"}
            Directory.CreateDirectory(Path.Combine(Me.Folder, d))
        Next
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
    End Sub

    Public Sub Start()
        listener.Start()
        Dim t As New Thread(AddressOf Serve)
        t.IsBackground = True
        t.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Serve()
        Dim ctx As HttpListenerContext
        While listener.IsListening
            Try
                ctx = listener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Try
                Answer(ctx)
            Catch ex As Exception
                ctx.Response.StatusCode = 500
                Reply(ctx, "text/plain", ex.Message)
            End Try
        End While
    End Sub

    Private Sub Answer(ByVal ctx As HttpListenerContext)
        Dim req As HttpListenerRequest = ctx.Request
        Dim p As String = req.Url.AbsolutePath.ToLower
        If req.HttpMethod = "POST" Then
            Soap(ctx)
        ElseIf p.EndsWith(".asmx") Then
            ' The online check asks for the service address and wants a 2xx.
            Reply(ctx, "text/plain", "StudyBuddy web service")
        ElseIf p = "/update/" Then
            Reply(ctx, "text/xml", Updates(req.QueryString))
        ElseIf p.StartsWith("/update/") AndAlso FindFile(Path.GetFileName(Uri.UnescapeDataString(req.Url.AbsolutePath))) IsNot Nothing Then
            Dim bytes() As Byte = File.ReadAllBytes(FindFile(Path.GetFileName(Uri.UnescapeDataString(req.Url.AbsolutePath))))
            ctx.Response.ContentType = "application/octet-stream"
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Else
            ctx.Response.StatusCode = 404
            Reply(ctx, "text/plain", "not found")
        End If
    End Sub

    Private Shared Sub Reply(ByVal ctx As HttpListenerContext, ByVal type As String, ByVal text As String)
        Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(text)
        ctx.Response.ContentType = type & "; charset=utf-8"
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub

#Region " Units "
    ''' <summary>
    ''' The newest version of each unit in Units, from the test.xml inside its zip. A zip that can't
    ''' be read (an upload still coming in) is passed over.
    ''' </summary>
    Private Function Units() As ArrayList
        Dim newest As New Hashtable
        Dim ser As New XmlSerializer(GetType(DummyTestVer))
        For Each f As String In Directory.GetFiles(Path.Combine(Folder, "Units"), "*.zip")
            Try
                Dim u As New Unit
                Using z As ZipArchive = ZipFile.OpenRead(f), s As Stream = z.GetEntry("test.xml").Open()
                    u.Info = CType(ser.Deserialize(s), DummyTestVer)
                End Using
                u.File = f
                u.Ver = New StudyBuddy.Version(u.Info.TestVer)
                Dim old As Unit = CType(newest(u.Info.TestId), Unit)
                If old Is Nothing OrElse old.Ver.Val < u.Ver.Val Then newest(u.Info.TestId) = u
            Catch ex As Exception
            End Try
        Next
        Dim list As New ArrayList(newest.Values)
        list.Sort(New UnitOrder)
        Return list
    End Function

    Private Class UnitOrder
        Implements IComparer
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Return String.Compare(CType(x, Unit).Info.TestName, CType(y, Unit).Info.TestName, True)
        End Function
    End Class

    Private Function FindUnit(ByVal id As String) As Unit
        For Each u As Unit In Units()
            If u.Info.TestId.ToString.Equals(id.Trim, StringComparison.OrdinalIgnoreCase) Then Return u
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The units that fit every criterion the client sent. A list criterion fits a unit holding any
    ''' of its ids; 0 stands for no choice (ReadCriteria's last slot, a Language not set).
    ''' </summary>
    Private Function Matching(ByVal criteria As XmlElement) As ArrayList
        Dim list As New ArrayList
        For Each u As Unit In Units()
            If Fits(criteria, "Language", u.Info.LanguageIds) AndAlso Fits(criteria, "RegionsAsArray", u.Info.RegionIds) _
                AndAlso Fits(criteria, "TypeIdsAsArray", u.Info.TypeIds) AndAlso Fits(criteria, "CategoriesAsArray", u.Info.CategoryIds) _
                AndAlso Fits(criteria, "LevelsAsArray", u.Info.LevelIds) AndAlso HasKeywords(criteria, u) Then list.Add(u)
        Next
        Return list
    End Function

    Private Shared Function Values(ByVal parent As XmlElement, ByVal name As String) As ArrayList
        Dim list As New ArrayList
        For Each n As XmlNode In parent.ChildNodes
            If n.LocalName = name AndAlso n.InnerText.Trim <> "" AndAlso n.InnerText.Trim <> "0" Then list.Add(n.InnerText.Trim)
        Next
        Return list
    End Function

    Private Shared Function Fits(ByVal criteria As XmlElement, ByVal name As String, ByVal ids As ArrayList) As Boolean
        Dim wanted As ArrayList = Values(criteria, name)
        If wanted.Count = 0 Then Return True
        If ids IsNot Nothing Then
            For Each id As Object In ids
                If wanted.Contains(CStr(id)) Then Return True
            Next
        End If
        Return False
    End Function

    ''' <summary>
    ''' Keywords are looked for in the unit's name and description: any of them or all of them, as
    ''' AnyKeyword says.
    ''' </summary>
    Private Shared Function HasKeywords(ByVal criteria As XmlElement, ByVal u As Unit) As Boolean
        Dim words As ArrayList = Values(criteria, "KeyWordsAsArray")
        If words.Count = 0 Then Return True
        Dim any As Boolean = Values(criteria, "AnyKeyword").Contains("true")
        Dim text As String = (u.Info.TestName & " " & u.Info.Description).ToLower
        For Each w As String In words
            If text.Contains(w.ToLower) = any Then Return any
        Next
        Return Not any
    End Function
#End Region

#Region " Web service "
    Private Sub Soap(ByVal ctx As HttpListenerContext)
        Dim doc As New XmlDocument
        doc.Load(ctx.Request.InputStream)
        Dim nsm As New XmlNamespaceManager(doc.NameTable)
        nsm.AddNamespace("soap", SoapNs)
        Dim op As XmlElement = CType(doc.SelectSingleNode("/soap:Envelope/soap:Body/*", nsm), XmlElement)
        Dim args As New ArrayList
        For Each n As XmlNode In op.ChildNodes
            If TypeOf n Is XmlElement Then args.Add(n)
        Next

        Dim sb As New System.Text.StringBuilder
        Dim w As XmlWriter = XmlWriter.Create(sb, New XmlWriterSettings With {.OmitXmlDeclaration = True})
        w.WriteStartElement("soap", "Envelope", SoapNs)
        w.WriteStartElement("soap", "Body", SoapNs)
        w.WriteStartElement(op.LocalName & "Response", Ns)
        w.WriteStartElement(op.LocalName & "Result", Ns)
        Select Case op.LocalName
            Case "GetTestCount"
                w.WriteString(Units.Count.ToString)
            Case "GetTestCountForCriteria"
                w.WriteString(Matching(CType(args(0), XmlElement)).Count.ToString)
            Case "GetTestPage"
                Dim found As ArrayList = Matching(CType(args(0), XmlElement))
                Dim size As Integer = CInt(CType(args(1), XmlElement).InnerText)
                Dim first As Integer = (CInt(CType(args(2), XmlElement).InnerText) - 1) * size
                For i As Integer = first To Math.Min(first + size, found.Count) - 1
                    WriteTestInfo(w, CType(found(i), Unit))
                Next
            Case "Purchase"
                w.WriteString(Purchase(CType(args(0), XmlElement)))
            Case "GetChunkSize"
                w.WriteString("65536")
            Case "UploadFile"
                w.WriteString(UploadFile(CType(args(0), XmlElement).InnerText, Convert.FromBase64String(CType(args(1), XmlElement).InnerText), _
                    CType(args(2), XmlElement).InnerText.Trim = "true"))
            Case Else
                Throw New ArgumentException("Unknown operation " & op.LocalName)
        End Select
        w.WriteEndDocument()
        w.Close()
        Reply(ctx, "text/xml", sb.ToString)
    End Sub

    Private Shared Sub WriteTestInfo(ByVal w As XmlWriter, ByVal u As Unit)
        w.WriteStartElement("TestInfo", Ns)
        w.WriteElementString("Id", Ns, u.Info.TestId.ToString)
        w.WriteStartElement("Version", Ns)
        w.WriteElementString("Text", Ns, u.Ver.Text)
        w.WriteEndElement()
        w.WriteElementString("Name", Ns, u.Info.TestName)
        w.WriteElementString("Description", Ns, u.Info.Description)
        w.WriteElementString("Price", Ns, XmlConvert.ToString(CDec(u.Info.Price)))
        w.WriteElementString("DateOfCreation", Ns, XmlConvert.ToString(u.Info.CreationDate, XmlDateTimeSerializationMode.RoundtripKind))
        w.WriteElementString("OfferCode", Ns, "")
        w.WriteElementString("IsFree", Ns, u.IsFree.ToString)
        w.WriteElementString("IsGeneralPublic", Ns, u.Info.GeneralPublic.ToString)
        w.WriteEndElement()
    End Sub

    ''' <summary>
    ''' "0" where every unit in the cart is free. Anything else is declined, unless a test has set
    ''' AcceptPayments; then the answer is an order token that lets the paid units come down.
    ''' </summary>
    Private Function Purchase(ByVal cart As XmlElement) As String
        Dim ids As New ArrayList
        Dim free As Boolean = True
        For Each id As XmlNode In cart.SelectNodes(".//*[local-name()='Id']")
            Dim u As Unit = FindUnit(id.InnerText)
            If u Is Nothing OrElse Not u.IsFree Then free = False
            ids.Add(id.InnerText.Trim.ToLower)
        Next
        If free Then Return "0"
        If Not AcceptPayments Then Return "DECLINED"
        Dim token As String = Guid.NewGuid.ToString("N")
        For Each id As String In ids
            paid.Add(id & "|" & token)
        Next
        Return token
    End Function

    ''' <summary>
    ''' The first chunk starts the file in Units under the name given, later ones add to it; the
    ''' name goes back for the next call. The catalogue finds the unit once its zip reads whole.
    ''' </summary>
    Private Function UploadFile(ByVal fileName As String, ByVal bytes() As Byte, ByVal isFirst As Boolean) As String
        Dim name As String = Path.GetFileName(fileName.Replace("\", "/"))
        Using fs As New FileStream(Path.Combine(Folder, "Units", name), If(isFirst, FileMode.Create, FileMode.Append))
            fs.Write(bytes, 0, bytes.Length)
        End Using
        Return name
    End Function
#End Region

#Region " Updates "
    ''' <summary>
    ''' The answer to an update check (see the README): one manifest with the ads or the promo ads
    ''' (located in the client's folder of that name), the units asked for where one here is newer
    ''' than the newest version of it that the client names (or, for a purchase, the one bought, if
    ''' free or paid for), or the program files, under an id that changes with their names and
    ''' contents, so that a client tells an update it has applied from a newer one.
    ''' </summary>
    Private Function Updates(ByVal query As Specialized.NameValueCollection) As String
        Dim files As New ArrayList
        Dim id As String = "program"
        Dim location As String = Nothing
        If query("Ads") IsNot Nothing Then
            id = "ads"
            location = "Ads"
            files.AddRange(Directory.GetFiles(Path.Combine(Folder, "Ads")))
        ElseIf query("AdsPromo") IsNot Nothing Then
            id = "adspromo"
            location = "AdsPromo"
            files.AddRange(Directory.GetFiles(Path.Combine(Folder, "AdsPromo")))
        ElseIf query("TestGUID") IsNot Nothing Then
            id = "units"
            Dim tcl As New TestColumnList
            tcl.AddFromQueryString(query)
            For i As Integer = 0 To tcl.Count - 1
                Dim u As Unit = FindUnit(tcl(i).TestGUID)
                If u Is Nothing Then Continue For
                Dim asked As Integer = CInt(tcl(i).Version)
                If tcl.IsNew Then
                    If u.Ver.Val >= asked AndAlso (u.IsFree OrElse paid.Contains(tcl(i).TestGUID.ToLower & "|" & tcl(i).Token)) Then files.Add(u.File)
                ElseIf u.Ver.Val > Newest(tcl, u.Info.TestId.ToString) AndAlso Not files.Contains(u.File) Then
                    files.Add(u.File)
                End If
            Next
        Else
            files.AddRange(Directory.GetFiles(Path.Combine(Folder, "Program")))
            files.Sort()
            Dim md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create
            Dim sum As String = ""
            For Each f As String In files
                sum &= Path.GetFileName(f) & "/" & Convert.ToBase64String(md5.ComputeHash(File.ReadAllBytes(f))) & "/"
            Next
            id = "program-" & BitConverter.ToString(md5.ComputeHash(Text.Encoding.UTF8.GetBytes(sum))).Replace("-", "")
        End If

        Dim doc As New XmlDocument
        Dim root As XmlElement = doc.AppendChild(doc.CreateElement("updates"))
        If files.Count > 0 Then
            Dim m As XmlElement = root.AppendChild(doc.CreateElement("manifest"))
            m.SetAttribute("id", id)
            m.SetAttribute("restart", id.StartsWith("program").ToString.ToLower)
            If location IsNot Nothing Then m.SetAttribute("location", location)
            For Each f As String In files
                CType(m.AppendChild(doc.CreateElement("file")), XmlElement).SetAttribute("source", Path.GetFileName(f))
            Next
        End If
        Return doc.OuterXml
    End Function

    ''' <summary>
    ''' The newest version of the unit that the client names, as an installed unit may be listed in
    ''' several versions.
    ''' </summary>
    Private Shared Function Newest(ByVal tcl As TestColumnList, ByVal id As String) As Integer
        For i As Integer = 0 To tcl.Count - 1
            If tcl(i).TestGUID.Equals(id, StringComparison.OrdinalIgnoreCase) Then Newest = Math.Max(Newest, CInt(tcl(i).Version))
        Next
    End Function

    ''' <summary>
    ''' A file offered in an update answer, looked for by name in each of the folders.
    ''' </summary>
    Private Function FindFile(ByVal name As String) As String
        For Each d As String In New String() {"Units", "Ads", "AdsPromo", "Program"}
            Dim f As String = Path.Combine(Folder, d, name)
            If File.Exists(f) Then Return f
        Next
        Return Nothing
    End Function
#End Region
End Class
