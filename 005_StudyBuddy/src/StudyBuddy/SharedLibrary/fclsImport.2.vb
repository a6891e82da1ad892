' Drives the wizard that searches for tests, lets the user pick from the results, takes buyer
' details and then buys or downloads the chosen tests. Each criteria page (languages, regions,
' test types, categories, grade levels, keywords) shows the shared status text mstrStatus. Each
' Apply action is handed to a webServiceThreadClass worker on the thread pool. The result list
' fills lazily, five tests at a time, as the scrollbar moves: mDownloadedTests holds the fetched
' TestInfo records and marlDownloadedPageStatus records which pages are loaded. One Next handler
' routes to the address, selection and confirmation checks, which fill mPurchaseData, submit the
' cart, remember the bought tests and start the application updater.
Imports System.Web
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Configuration

Namespace StudyBuddy.SharedLibrary
    Partial Public Class fclsImport
        Inherits StudyBuddyForm

#Region " Welcome Page "
        ''' <summary>
        ''' Runs when the wizard loads. It sets the captions from AppName and TestName, points the
        ''' web service proxy at the PurchaseURI app setting before any page can call it, and
        ''' empties the result list.
        ''' </summary>
        Private Sub WizardSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardSearch.Load
            Me.Text = AppName & " - Search and Import "
            Me.WelcomePage.Title = "Welcome to the " & AppName & " " & TestName & " Search and Import Wizard"
            mWebService.Url = ConfigurationSettings.AppSettings("PurchaseURI")
            lvResults.Items.Clear()
            SetFlatStyle(Me)
        End Sub

        ''' <summary>
        ''' Moves past the welcome page as soon as it loads. Any exception goes to ErrorHandler
        ''' instead of escaping the event.
        ''' </summary>
        Private Sub WelcomePage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles WelcomePage.Load
            Try
                Me.WizardSearch.MoveNextStep()
            Catch ex As Exception
                ErrorHandler.HandleError(ex, Me, "Error")
            End Try
        End Sub

        ''' <summary>
        ''' Stores the "don't show" checkbox with VB SaveSetting under AppName, section "Welcome
        ''' Page", key "Show", as the string "True" or "False". When the box is ticked it then
        ''' advances one more step.
        ''' </summary>
        Private Sub WelcomePage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WelcomePage.Leave
            Try
                If Me.WelcomePage.DontShow Then
                    SaveSetting(AppName, "Welcome Page", "Show", "False")
                Else
                    SaveSetting(AppName, "Welcome Page", "Show", "True")
                End If
                If Me.WelcomePage.DontShow Then Me.WizardSearch.MoveNextStep()
            Catch ex As Exception
                ErrorHandler.HandleError(ex, Me, "Error")
            End Try
        End Sub
#End Region

#Region " Languages "
        ''' <summary>
        ''' Entering the languages page does no service work on the UI thread. A new worker gets a
        ''' reference to this form and the SubType named after this handler, and is queued on the
        ''' thread pool, so the handler returns at once.
        ''' </summary>
        Private Sub WizardLanguages_Show(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardLanguages.Enter
            Dim clsThread As New webServiceThreadClass
            clsThread.formImport = Me
            clsThread.type = SubType.WizardLanguages_Show
            ThreadPool.QueueUserWorkItem(AddressOf clsThread.WebServiceThread)
        End Sub

        ''' <summary>
        ''' Same hand-off as on page entry, tagged btnApplyLanguage_Click. Every Apply button in
        ''' this file follows this pattern with its own SubType value.
        ''' </summary>
        Public Sub btnApplyLanguage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApplyLanguage.Click
            Dim clsThread As New webServiceThreadClass
            clsThread.formImport = Me
            clsThread.type = SubType.btnApplyLanguage_Click
            ThreadPool.QueueUserWorkItem(AddressOf clsThread.WebServiceThread)
        End Sub
#End Region

#Region " Regions "
        ''' <summary>
        ''' Shows the latest status text. Only on the first visit it calls ResetAll on lbRegions and
        ''' clears RegionsFirstTime, so coming back to the page keeps whatever the user has selected
        ''' since.
        ''' </summary>
        Private Sub WizardRegions_Show(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardRegions.Enter
            Try
                Me.lblRegionResults.Text = mstrStatus
                If RegionsFirstTime Then
                    ResetAll(lbRegions)
                    RegionsFirstTime = False
                End If
            Catch ex As Exception
                ErrorHandler.HandleError(ex, Me, "Error")
            End Try
        End Sub

        Private Sub btnApplyRegion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApplyRegion.Click
            Dim clsThread As New webServiceThreadClass
            clsThread.formImport = Me
            clsThread.type = SubType.btnApplyRegion_Click
            ThreadPool.QueueUserWorkItem(AddressOf clsThread.WebServiceThread)
        End Sub
#End Region

#Region " Test Types "
        ''' <summary>
        ''' Works like the regions page, but the first visit calls SelectAll on lbTypes instead of
        ''' ResetAll.
        ''' </summary>
        Private Sub WizardTypes_Show(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardTypes.Enter
            Try
                Me.lblTypeResults.Text = mstrStatus
                If TypesFirstTime Then
                    SelectAll(lbTypes)
                    TypesFirstTime = False
                End If
            Catch ex As Exception
                ErrorHandler.HandleError(ex, Me, "Error")
            End Try
        End Sub

        Private Sub btnApplyType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApplyType.Click
            Dim clsThread As New webServiceThreadClass
            clsThread.formImport = Me
            clsThread.type = SubType.btnApplyType_Click
            ThreadPool.QueueUserWorkItem(AddressOf clsThread.WebServiceThread)
        End Sub
#End Region

#Region " Categories "
        ''' <summary>
        ''' The first visit calls SelectAll on lbCats. After that CatsFirstTime stays False, so
        ''' later visits only refresh the label.
        ''' </summary>
        Private Sub WizardCategorys_Show(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardCategory.Enter
            Try
                Me.lblCatResults.Text = mstrStatus
                If CatsFirstTime Then
                    SelectAll(lbCats)
                    CatsFirstTime = False
                End If
            Catch ex As Exception
                ErrorHandler.HandleError(ex, Me, "Error")
            End Try
        End Sub

        Private Sub btnApplyCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApplyCats.Click
            Dim clsThread As New webServiceThreadClass
            clsThread.formImport = Me
            clsThread.type = SubType.btnApplyCategory_Click
            ThreadPool.QueueUserWorkItem(AddressOf clsThread.WebServiceThread)
        End Sub
#End Region

#Region " Grade Levels "
        ''' <summary>
        ''' The first visit calls ResetAll on lbGrades. Later visits only copy mstrStatus into the
        ''' label.
        ''' </summary>
        Private Sub WizardGradeLevels_Show(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardGradeLevel.Enter
            Try
                Me.lblGradeResults.Text = mstrStatus
                If GradesFirstTime Then
                    ResetAll(lbGrades)
                    GradesFirstTime = False
                End If
            Catch ex As Exception
                ErrorHandler.HandleError(ex, Me, "Error")
            End Try
        End Sub

        Private Sub btnApplyGradeLevel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApplyGrades.Click
            Dim clsThread As New webServiceThreadClass
            clsThread.formImport = Me
            clsThread.type = SubType.btnApplyGradeLevel_Click
            ThreadPool.QueueUserWorkItem(AddressOf clsThread.WebServiceThread)
        End Sub
#End Region

#Region " Keywords "
        ''' <summary>
        ''' The keywords page has no first-visit setup; it only mirrors mstrStatus.
        ''' </summary>
        Private Sub WizardKeywords_Show(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPageKeywords.Enter
            Try
                Me.lblKeywordResults.Text = mstrStatus
            Catch ex As Exception
                ErrorHandler.HandleError(ex, Me, "Error")
            End Try
        End Sub
#End Region

#Region " SELECT RESULTS "
        ''' <summary>
        ''' Limits the wizard buttons to wbNext, then queues the worker tagged WizardSelect_Enter.
        ''' </summary>
        Private Sub WizardSelect_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardSelect.Enter
            WizardSearch.WizardButtons = UtilityLibrary.Wizards.WizardForm.TWizardsButtons.wbNext
            Dim clsThread As New webServiceThreadClass
            clsThread.formImport = Me
            clsThread.type = SubType.WizardSelect_Enter
            ThreadPool.QueueUserWorkItem(AddressOf clsThread.WebServiceThread)
        End Sub

        ''' <summary>
        ''' Checks first name, last name and e-mail through ValidateTextBox, which receives
        ''' fieldList and errorCount to record failing fields. With no errors the entries are copied
        ''' into mPurchaseData. When mdectotalPrice is 0, every card and address field is also
        ''' blanked, so a free order carries no payment data. e.Step ends as 0 on any error, 2 for a
        ''' zero total and 1 for a paid total.
        ''' </summary>
        Private Sub WizardAddressInfo_Next(ByVal sender As Object, ByVal e As UtilityLibrary.Wizards.WizardForm.EventNextArgs)
            Try
                Dim errorCount As Int32 = 0
                ' fieldList starts with a line break, so the field names appear below the heading
                ' of the error message.
                Dim fieldList As String = vbCrLf
                ValidateTextBox(Me.FirstNameTextBox, "First Name", "\D+", fieldList, errorCount)
                ValidateTextBox(Me.LastNameTextBox, "Last Name", "\D+", fieldList, errorCount)
                ' The pattern needs a word character at both ends of the part before the @ and of
                ' the domain name. It also needs a dot after the domain name followed by letters,
                ' so text with no dot after the @ does not match.
                ValidateTextBox(Me.EmailTextBox, "EMail Address", "^[\w][\w\.-]*[\w]@[\w][\w\.-]*[\w]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$", fieldList, errorCount)
                If errorCount > 0 Then
                    Dim fieldText As String = "field"
                    ' With errorCount 1 the message says "field"; with 2 or more it says "fields".
                    If errorCount > 1 Then fieldText = "fields"
                    Dim errorMessage As String = String.Format("Please correct the following input {0}:{1}", fieldText, fieldList)
                    MessageBox.Show(errorMessage, "Input Errors", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    With mPurchaseData
                        .FirstName = Me.FirstNameTextBox.Text
                        .LastName = Me.LastNameTextBox.Text
                        .MI = Me.MITextBox.Text
                        .EMail = Me.EmailTextBox.Text
                    End With
                    If mdectotalPrice = 0 Then
                        Me.Address12Label.Text = ""
                        Me.CityStateZipLabel.Text = ""
                        Me.ExpirationDateLabel.Text = ""
                        With mPurchaseData
                            .CreditCardNum = ""
                            .CreditCardName = ""
                            .ExpirationDate = ""
                            .CVV = ""
                            .AddressLine1 = ""
                            .AddressLine2 = ""
                            .City = ""
                            .State = ""
                            .ZipCode = ""
                            .Phone = ""
                        End With
                    End If
                End If
                If errorCount > 0 Then
                    e.Step = 0
                Else
                    If mdectotalPrice = 0 Then
                        e.Step = 2
                    Else
                        e.Step = 1
                    End If
                End If
            Catch ex As Exception
                ErrorHandler.HandleError(ex, Me, "Error")
            End Try
        End Sub

        ''' <summary>
        ''' Sets e.Step to 0 after the message when no row is checked. With at least one row
        ''' checked, e is left unchanged.
        ''' </summary>
        Private Sub WizardSelect_Next(ByVal sender As Object, ByVal e As UtilityLibrary.Wizards.WizardForm.EventNextArgs)
            Try

                If lvResults.CheckedItems.Count = 0 Then
                    MessageBox.Show("You have not selected any " & TestName & "s for download.  Please select the " & TestName & "s you would like to purchase or download, and click Next to continue.", "No " & TestName & "s Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    e.Step = 0
                End If
            Catch ex As Exception
                ErrorHandler.HandleError(ex, Me, "Error")
            End Try

        End Sub

        ''' <summary>
        ''' One Next handler serves the whole wizard. It compares the sending page by identity and
        ''' delegates, so pages not listed here leave e unchanged. The sender is cast to
        ''' WizardPageBase; any other sender type ends in ErrorHandler.
        ''' </summary>
        Private Sub WizBase_Next(ByVal sender As Object, ByVal e As UtilityLibrary.Wizards.WizardForm.EventNextArgs) Handles WizardSearch.Next
            Try
                Dim wizPage As UtilityLibrary.Wizards.WizardPageBase = CType(sender, UtilityLibrary.Wizards.WizardPageBase)
                If wizPage.Equals(Me.WizardAddressInfo) Then
                    WizardAddressInfo_Next(sender, e)
                ElseIf wizPage.Equals(Me.WizardSelect) Then
                    WizardSelect_Next(sender, e)
                ElseIf wizPage.Equals(Me.WizardConfirmPurchase) Then
                    WizardConfirmPurchase_Next(sender, e)
                End If
            Catch ex As Exception
                ErrorHandler.HandleError(ex, Me, "Error")
            End Try
        End Sub

#End Region

#Region " CONFIRM DOWNLOAD "
        ''' <summary>
        ''' Builds the cart, warns about repeat purchases, submits the order and maps the result to
        ''' the final page. e.Step becomes 0 when nothing is checked, when VerifyFieldContents
        ''' fails, or when the user answers No. It becomes 1 once Purchase has returned, whatever
        ''' the status.
        ''' </summary>
        Private Sub WizardConfirmPurchase_Next(ByVal sender As Object, ByVal e As UtilityLibrary.Wizards.WizardForm.EventNextArgs)
            Try
                Dim cart As New WebServiceClient.ShoppingCart
                Dim Tests As New ArrayList
                Dim purchasedBefore As Boolean
                If lvResults.CheckedIndices.Count = 0 Then
                    MessageBox.Show("You have not selected any " & TestName & "s")
                    e.Step = 0
                Else
                    If VerifyFieldContents() Then
                        Dim tiv As WebServiceClient.TestIdVerInfo
                        ' Each checked index is used directly as an index into mDownloadedTests,
                        ' so lvResults rows must stay in the same order as that array. The version
                        ' text goes through a Version object to get the numeric Val stored in the
                        ' cart.
                        For x As Int32 = 0 To lvResults.CheckedIndices.Count - 1
                            tiv = New WebServiceClient.TestIdVerInfo
                            Tests.Add(tiv)
                            Dim ind As Int32 = lvResults.CheckedIndices.Item(x)
                            tiv.Id = mDownloadedTests(ind).Id
                            Dim v As New Version
                            v.Text = mDownloadedTests(ind).Version.Text
                            tiv.Ver = v.Val
                        Next
                        ' ToArray with the element type produces the typed TestIdVerInfo() array
                        ' that cart.Tests holds.
                        cart.Tests = DirectCast(Tests.ToArray(GetType(WebServiceClient.TestIdVerInfo)), WebServiceClient.TestIdVerInfo())
                        Dim currentPurchaseList As String
                        If mpurchasedTestsArrayList.Count > 0 Then
                            ' ArrayList.Contains matches a remembered purchase against the new
                            ' cart through TestIdVerInfo.Equals. Each match adds its test name to
                            ' the warning text.
                            For Each tiv In mpurchasedTestsArrayList
                                If Tests.Contains(tiv) Then
                                    currentPurchaseList &= LookupTestName(tiv) & vbCrLf
                                    purchasedBefore = True
                                End If
                            Next
                        End If
                        ' A No answer leaves before any service call, with e.Step set to 0.
                        If purchasedBefore Then
                            Dim response As DialogResult
                            response = MessageBox.Show("You have already purchased the following " & TestName & "s. Are you sure you want to purchase additional copies?" & vbCrLf & currentPurchaseList, "Confirm Purchase", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If response = Windows.Forms.DialogResult.No Then
                                e.Step = 0
                                Exit Sub
                            End If
                        End If
                        Dim responseStatus As String
                        ' The service returns a status string that picks the final page text. "0",
                        ' the e-mail failure and any unlisted value replace
                        ' mpurchasedTestsArrayList with this cart's tests. The other listed
                        ' statuses only set error text.
                        responseStatus = Me.mWebService.Purchase(cart, mPurchaseData)
                        Select Case responseStatus
                            Case "ERROR:FAILED TO EMAIL PURCHASE SUMMARY"
                                Me.WizardFinalPage.Title = "Warning"
                                Me.WizardFinalPage.Description = "Your " & TestName & " was purchased successfully but there was an error emailing your order summary.  Your purchase has been confirmed and your credit card has been charged.  Your " & TestName & "s are being downloaded and installed into " & AppName & "."
                                Me.WizardFinalPage.Description2 = "You will be notified when the installation is complete."
                                mpurchasedTestsArrayList.Clear()
                                mpurchasedTestsArrayList.AddRange(cart.Tests)
                            Case "ERROR:FAILED TO RECORD PURCHASE"
                                Me.WizardFinalPage.Title = "Error"
                                Me.WizardFinalPage.Description = "We're sorry, there was an error fulfilling your order."
                                Me.WizardFinalPage.Description2 = "We're sorry, but there was an unexpected problem on our server and your purchase was not processed. No charges have been made to your credit card."
                            Case "ERROR:FILE IO ERROR"
                                Me.WizardFinalPage.Title = "Error"
                                Me.WizardFinalPage.Description = "We're sorry, there was an error fulfilling your order."
                                Me.WizardFinalPage.Description2 = "We're sorry, but there was an unexpected problem on our server and your purchase was not processed. No charges have been made to your credit card."
                            Case "ERROR:FAILED TO AUTHORIZE"
                                Me.WizardFinalPage.Title = "Error"
                                Me.WizardFinalPage.Description = "We're sorry, there was an error fulfilling your order."
                                Me.WizardFinalPage.Description2 = "We're sorry, but your credit card was not authorized. Please check your credit card information and try again."
                            Case "DECLINED"
                                Me.WizardFinalPage.Title = "Error"
                                Me.WizardFinalPage.Description = "We're sorry, there was an error fulfilling your order."
                                Me.WizardFinalPage.Description2 = "We're sorry, but your credit card was declined. Please check your credit card information and try again."
                            Case "ERROR:FAILED TO RECORD PURCHASE OF SPECIFIC TEST"
                                Me.WizardFinalPage.Title = "Error"
                                Me.WizardFinalPage.Description = "We're sorry, there was an error fulfilling your order."
                                Me.WizardFinalPage.Description2 = "Were sorry, but one or more of the " & TestName & "s you purchased failed to be recorded on our server. Please contact Northwind Learning to help resolve this issue."
                            ' "0" uses the download wording with no mention of a charge. Case Else
                            ' uses the charged-card wording.
                            Case "0"
                                Me.WizardFinalPage.Title = "Congratulations!"
                                Me.WizardFinalPage.Description = "Your download has been confirmed.  Your " & TestName & "s are being downloaded and installed into " & AppName & "."
                                Me.WizardFinalPage.Description2 = "You will be notified when the installation is complete."
                                mpurchasedTestsArrayList.Clear()
                                mpurchasedTestsArrayList.AddRange(cart.Tests)
                            Case Else
                                Me.WizardFinalPage.Title = "Congratulations!"
                                Me.WizardFinalPage.Description = "Your purchase has been confirmed and your credit card has been charged.  Your " & TestName & "s are being downloaded and installed into " & AppName & "."
                                Me.WizardFinalPage.Description2 = "You will be notified when the installation is complete."
                                mpurchasedTestsArrayList.Clear()
                                mpurchasedTestsArrayList.AddRange(cart.Tests)
                        End Select

                        'Update the application
                        If mpurchasedTestsArrayList.Count > 0 Then
                            ' Each remembered test becomes a TestColumnList entry made of the id
                            ' text, the numeric version and the service status. IsNew is set
                            ' before the list goes to StudyBuddyUpdater along with appId and
                            ' updURI.
                            Dim TCList As New TestColumnList
                            For Each test As WebServiceClient.TestIdVerInfo In mpurchasedTestsArrayList
                                TCList.Add(test.Id.ToString, test.Ver, responseStatus)
                            Next
                            TCList.IsNew = True
                            Dim updater As New UpdateLibrary.StudyBuddyUpdater(appId, updURI, Me)
                            updater.UpdateApplication(TCList, True, Nothing)
                        End If


                        ' Reached for every status from Purchase, including the error statuses.
                        e.Step = 1
                    Else
                        e.Step = 0
                    End If
                End If
            Catch ex As Exception
                ErrorHandler.HandleError(ex, Me, "Error")
            End Try
        End Sub

        ''' <summary>
        ''' Walks mDownloadedTests for an entry with the same Id and the same numeric version, and
        ''' returns its Name. It supplies the test names in the repeat-purchase warning.
        ''' </summary>
        Private Function LookupTestName(ByVal test As WebServiceClient.TestIdVerInfo) As String
            For x As Int32 = 0 To mDownloadedTests.Length - 1
                Dim v As New Version
                v.Text = mDownloadedTests(x).Version.Text
                If test.Id.Equals(mDownloadedTests(x).Id) And test.Ver = v.Val Then
                    Return mDownloadedTests(x).Name
                End If
            Next
        End Function

        ''' <summary>
        ''' Rebuilds the summary from the checked rows each time the page is entered. It copies each
        ''' row's name and third column, which UpDate_lvResults fills with "FREE" or a dollar price.
        ''' </summary>
        Private Sub WizardConfirmPurchase_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardConfirmPurchase.Enter
            Me.ListViewPurchaseSummary.Items.Clear()
            Dim CheckedItems As ListView.CheckedListViewItemCollection = lvResults.CheckedItems
            For Each item As ListViewItem In CheckedItems
                Dim newItem As New ListViewItem
                newItem.Text = item.Text
                newItem.SubItems.Add(item.SubItems(2).Text)
                Me.ListViewPurchaseSummary.Items.Add(newItem)
            Next
            With mPurchaseData
                Me.FullNameLabel.Text = .FirstName & " " & .MI & " " & .LastName
                Me.EmailLabel.Text = .EMail
                If mdectotalPrice = 0 Then
                    Me.CCNumberLabel.Text = ""
                    ' Format "N" adds group separators and two decimals for the current culture;
                    ' for example 1234.5 shows as $1,234.50 under en-US.
                    Me.GrandTotalLabel.Text = "$" & mdectotalPrice.ToString("N")
                Else
                    Me.GrandTotalLabel.Text = "$" & mdectotalPrice.ToString("N")
                    ' Shows only the last four digits: a 16-digit number ending in 4321 appears as
                    ' twelve asterisks then 4321. A number shorter than four characters shows
                    ' nothing.
                    If .CreditCardNum.Length >= 4 Then
                        Me.CCNumberLabel.Text = "************" & .CreditCardNum.Substring(.CreditCardNum.Length - 4)
                    Else
                        Me.CCNumberLabel.Text = ""
                    End If
                    Me.ExpirationDateLabel.Text = .ExpirationDate
                    Me.CityStateZipLabel.Text = .City & ", " & .State & "     " & .ZipCode
                    Me.Address12Label.Text = .AddressLine1 & "   " & .AddressLine2
                End If
            End With
            ' A zero total switches the captions to download wording and drops the note about the
            ' card being charged.
            If mdectotalPrice = 0 Then
                WizardConfirmPurchase.Description = "Confirm your download"
                GroupBox16.Text = "Download Summary"
                GroupBox15.Text = "Confirm Download"
                Label17.Text = "Your download will not begin until you press the next button."
            Else
                WizardConfirmPurchase.Description = "Confirm your purchase"
                GroupBox16.Text = "Purchase Summary"
                GroupBox15.Text = "Confirm Purchase"
                Label17.Text = "Your order is not complete until you press the next button.  Your credit card will be charged when you press the next button."
            End If
        End Sub
#End Region

#Region " Select Results Scrollbar "
        ''' <summary>
        ''' Fetches page pagenum (counted from 1) of five results. ReDim Preserve first grows the
        ''' array to upper bound mintTestCount and keeps pages already fetched. The page is copied
        ''' at offset (pagenum - 1) * 5, so page 3 lands at indices 10 to 14. It is then marked
        ''' loaded at index pagenum - 1 and added to the list view between BeginUpdate and
        ''' EndUpdate, so the list repaints once.
        ''' </summary>
        Sub GetPageX(ByVal pagenum As Integer)
            ReDim Preserve mDownloadedTests(mintTestCount)
            lvResults.BeginUpdate()
            Dim ti As WebServiceClient.TestInfo()
            ti = mWebService.GetTestPage(mCriteria, 5, pagenum)
            ti.CopyTo(mDownloadedTests, (pagenum - 1) * 5)
            marlDownloadedPageStatus(pagenum - 1) = True
            UpDate_lvResults(pagenum, ti.Length)
            lvResults.EndUpdate()
        End Sub

        ''' <summary>
        ''' Appends numrows rows from the page's slots, for example indices 10 to 14 for page 3.
        ''' Rows always go to the end of lvResults, so list positions match array indices only while
        ''' pages load in ascending order. GetCost and the purchase step rely on that match.
        ''' </summary>
        Private Sub UpDate_lvResults(ByVal pagenum As Integer, ByVal numrows As Integer)
            For x As Int32 = 0 To numrows - 1
                Dim realx As Integer = x + (pagenum - 1) * 5
                Dim newItem As New ListViewItem
                newItem.Text = mDownloadedTests(realx).Name
                newItem.SubItems.Add(mDownloadedTests(realx).Description)
                ' A price of 0 shows "FREE"; otherwise 19.5 shows as $19.50. IIf evaluates both
                ' branches before choosing one.
                newItem.SubItems.Add(IIf(Convert.ToDouble(mDownloadedTests(realx).Price) = 0, "FREE", "$" & mDownloadedTests(realx).Price.ToString("N")))
                lvResults.Items.Add(newItem)
            Next
        End Sub

        ''' <summary>
        ''' Brings row indRow (counted from 1) to the top. It first scrolls the row pagesize below
        ''' into view, or the last row when there are fewer rows, then scrolls indRow itself into
        ''' view. For example, indRow 7 with pagesize 5 touches index 11 and then index 6.
        ''' </summary>
        Private Function SetTopRow(ByVal indRow As Integer, ByVal lv As ListView, ByVal pagesize As Integer)
            If indRow - 1 + pagesize < lv.Items.Count Then
                lv.Items(indRow - 1 + pagesize).EnsureVisible()
            Else
                lv.Items(lv.Items.Count - 1).EnsureVisible()
            End If
            lv.Items(indRow - 1).EnsureVisible()
        End Function

        ''' <summary>
        ''' Returns Price unless IsFree is set or a non-empty couponCode equals the test's
        ''' OfferCode. For example, a test priced 19.95 costs 0 with a matching coupon.
        ''' </summary>
        Private Function GetCost(ByVal ti As WebServiceClient.TestInfo) As Decimal
            Dim cost As Decimal = ti.Price
            If CBool(ti.IsFree) Then
                cost = 0
            Else
                If Not couponCode Is Nothing AndAlso couponCode.Length > 0 Then
                    If couponCode = ti.OfferCode Then
                        cost = 0
                    End If
                End If
            End If
            Return cost
        End Function

        Private Function GetCost(ByVal tia As WebServiceClient.TestInfo(), ByVal i As Int32) As Decimal
            Return GetCost(tia(i))
        End Function

        ''' <summary>
        ''' Adds GetCost for each checked row, using the row's Index as the position in
        ''' mDownloadedTests.
        ''' </summary>
        Private Function GetCost() As Decimal
            Dim cost As Decimal = 0
            Dim item As ListViewItem
            For Each item In lvResults.CheckedItems
                cost += GetCost(mDownloadedTests, item.Index)
            Next
            Return cost
        End Function

        ''' <summary>
        ''' Maps the scroll value to pages of five. Value 9 gives highest_vis_ind 10 and page 10 \ 5
        ''' + 1 = 3; since 10 Mod 5 is 0, only page 3 is fetched if missing. Value 6 gives 7 and
        ''' page 2 with remainder 2, so page 2 and then page 3 are fetched if missing, page 3 only
        ''' if it is within mintTotalPages. SetTopRow then positions the list.
        ''' </summary>
        Private Sub VScrollBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VScrollBar1.ValueChanged
            Dim highest_vis_ind As Integer
            highest_vis_ind = (Me.VScrollBar1.Value + 1)
            Dim pagenum As Integer = highest_vis_ind \ 5 + 1
            Dim nextpage As Integer = pagenum + 1

            ' With a single page there is no following page to prefetch.
            If (highest_vis_ind Mod 5 = 0) Or mintTotalPages = 1 Then
                If marlDownloadedPageStatus.Item(pagenum - 1) = False Then
                    GetPageX(pagenum)
                End If
            Else
                If marlDownloadedPageStatus.Item(pagenum - 1) = False Then
                    GetPageX(pagenum)
                End If
                If nextpage <= mintTotalPages Then
                    If marlDownloadedPageStatus.Item(nextpage - 1) = False Then
                        GetPageX(nextpage)
                    End If
                End If
            End If
            SetTopRow(highest_vis_ind, lvResults, 5)
        End Sub


#End Region

#Region "Utility Functions"
        ''' <summary>
        ''' Turns a listbox selection into Ids. Each selected index reads the item at the same
        ''' position in lstCriteriaType, so that list must match the listbox order. Id is read
        ''' late-bound. The array is declared with upper bound SelectedCount, so it holds one
        ''' element more than the selection and the last one stays 0.
        ''' </summary>
        Public Function ReadCriteria(ByVal lstCriteriaType As System.Collections.IList, ByVal lbCriteria As ListBox) As Int32()
            Dim SelectedCount As Int32 = lbCriteria.SelectedIndices.Count
            Dim array(SelectedCount) As Int32
            For x As Int32 = 0 To SelectedCount - 1
                array(x) = CType(lstCriteriaType.Item(lbCriteria.SelectedIndices.Item(x)).Id, Int32)
            Next
            Return array
        End Function
#End Region

    End Class


End Namespace
