Imports System.Threading

Imports StudyBuddy.BusinessLogic
Imports StudyBuddy.SharedLibrary.WebServiceClient
Imports UtilityLibrary
Imports UtilityLibrary.Wizards

Namespace StudyBuddy.SharedLibrary

	Partial Public Class fclsImport
		Inherits StudyBuddyForm

#Region "Variable Declarations"
		' in how many tests meet the search criteria

		' house data used in relation to purchases
		' and search tests

		' variabe denoting total search price


#End Region

#Region " Update Price When Selecting Items "
		''' <summary>
		''' This method updates the label which displays the price of the
		''' total purchase and the number of items selected.  The price
		''' is computed by calling the GetCost method which is designed to
		''' access the web service to retrieve prices based on the quantity
		''' of items purchased
		''' </summary>
		''' <remarks>
		''' This method is called during the following method calls: 
		''' 
		''' lvResults_ItemCheck
		''' 
		''' </remarks>
		Private Sub UpdateCost()
			Dim price As Decimal
			Dim checkedCount As Integer

			checkedCount = lvResults.CheckedItems.Count
			price = GetCost()

			' The label is rewritten only when the price or the checked count differs from the
			' cached values. mdectotalPrice is also what VerifyFieldContents and WizardSearch_Back
			' test against zero to decide whether payment is needed.
			If (price <> mdectotalPrice) Or (numChecked <> checkedCount) Then
				mdectotalPrice = price
				numChecked = checkedCount

				lblSearchResults.Text = mintTestCount & " " & TestName & "s meet your selection criteria.  You have selected " & _
				numChecked & " " & TestName & "s for download.  Your total cost will be $" & mdectotalPrice.ToString("N")
			End If

		End Sub
#End Region

#Region " Import Control Events "

		''' <summary>
		''' Handles the check and unchecking of test items
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks></remarks>
		Private Sub lvResults_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvResults.ItemCheck
			Try
				If Not bInCheckChanged Then
					' Prevent recursive call of code below.
					' When the .Checked property is changed below,
					' this routine gets an ItemChecked event, and tries
					' to change the .Checked property again, causing
					' infinite recursion and stack overflow.
					Try
						bInCheckChanged = True

						' ItemCheck fires before the new state is applied, so CheckedItems.Count
						' would still be the old count. Setting Checked here raises ItemCheck
						' again, and the flag makes that nested call do nothing.
						lvResults.Items(e.Index).Checked = (e.NewValue = CheckState.Checked)

						UpdateCost()
					Finally
						' This is cleared in Finally so that an exception from UpdateCost does not
						' leave every later check ignored.
						bInCheckChanged = False
					End Try
				End If
			Catch ex As Exception

				ErrorHandler.HandleError(ex, Me, "Error")

			End Try
		End Sub


#Region "Wizard Control Events"

		''' <summary>
		''' Stores the contact info entered by the user into the purchase data
		''' when the user leaves the page
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks></remarks>
		Private Sub WizardSelect_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles WizardSelect.Leave
			Try
				mPurchaseData.FirstName = FirstNameTextBox.Text
				mPurchaseData.LastName = LastNameTextBox.Text
				mPurchaseData.MI = MITextBox.Text
				mPurchaseData.AddressLine1 = Address1TextBox.Text
				mPurchaseData.AddressLine2 = Address2TextBox.Text
				mPurchaseData.City = CityTextBox.Text
				mPurchaseData.State = StateTextBox.Text
				mPurchaseData.ZipCode = ZipCodeTextBox.Text
				mPurchaseData.Phone = TelephoneTextBox.Text
				mPurchaseData.EMail = EmailTextBox.Text

			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try

		End Sub

		''' <summary>
		''' This method fills the final wizard page with contact info.  All text entered in the
		''' previous Wizard page is also displayed here
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks></remarks>
		Private Sub WizardPurchaseInfo_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles WizardPurchaseInfo.Leave
			Try
				With mPurchaseData
					' if the user leaves the second page that contain the credit card info
					Address12Label.Text = mPurchaseData.AddressLine1 & IIf(mPurchaseData.AddressLine2.Length > 0, ", " & mPurchaseData.AddressLine2, "")
					CityStateZipLabel.Text = mPurchaseData.City & ", " & mPurchaseData.State & "   " & mPurchaseData.ZipCode
					ExpirationDateLabel.Text = mPurchaseData.ExpirationDate
					.CreditCardName = CCNameTextBox.Text
					' The dashes inserted while typing are removed here, so the stored number is
					' digits only.
					.CreditCardNum = CCNumberTextBox.Text.Replace("-", "")
					' "10/06" is stored as "1006".
					.ExpirationDate = ExpirationDateTextBox.Text.Replace("/", "")
					.CVV = CVVTextBox.Text
					.AddressLine1 = Address1TextBox.Text
					.AddressLine2 = Address2TextBox.Text
					.City = CityTextBox.Text
					.State = StateTextBox.Text
					.ZipCode = ZipCodeTextBox.Text
					.Phone = TelephoneTextBox.Text

				End With

			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try
		End Sub

		''' <summary>
		''' This method fills the labels with the info already entered by user
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks></remarks>
		Private Sub WizardPurchaseInfo_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles WizardPurchaseInfo.Enter
			Try
				' prepopulate with base form data
				FullNameLabel.Text = mPurchaseData.FirstName & " " & IIf(mPurchaseData.MI.Length > 0, mPurchaseData.MI & " ", "") & mPurchaseData.LastName
				ExpirationDateLabel.Text = mPurchaseData.ExpirationDate
				EmailLabel.Text = mPurchaseData.EMail

			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try

		End Sub

#End Region

		''' <summary>
		''' Verfies the contents of the purchase form
		''' Test for actual values entered and not empty i.e. compare with regex) 
		''' required fields are:
		''' zip code, telephone, credit card number, expiration date, CVV
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Function VerifyFieldContents() As Boolean
			Dim errorMessage As String = ""
			Dim errorCount As Integer = 0

			Dim strError As String
			' With a zero total no field is checked and the function returns True, so a free
			' selection needs no payment data.
			If mdectotalPrice <> 0 Then

				ValidateTextBox(ZipCodeTextBox, "Zip Code", "^\d{5}(-\d{4})?$", errorMessage, errorCount)
				ValidateTextBox(TelephoneTextBox, "Telephone", "^\d{3}-\d{3}-\d{4}$", errorMessage, errorCount)
				' This reads the stored number, not the text box. WizardPurchaseInfo_Leave strips
				' the dashes, so it must run first or the \d{10,16} pattern fails on
				' "4444-1111-...".
				ValidateString(mPurchaseData.CreditCardNum, "Credit Card", "^\d{10,16}$", errorMessage, errorCount)
				' expiration dates
				' valid at the moment plus 5 years
				Dim years As Integer = 5
				Dim tempDate As Date = New Date
				tempDate = Now
				' Only the tens digit of YY is bounded. If the current year plus 5 ends in 29, the
				' class is "[012]" and any YY from 00 through 29 passes. The cases cover 0 to 99,
				' so strError is always assigned.
				Select Case ((Year(tempDate) + years) Mod 100)
					Case 0 To 9
						' 0-9
						strError = "[0]"
					Case 10 To 19
						' 10-19
						strError = "[01]"
					Case 20 To 29
						' 20-29
						strError = "[012]"
					Case 30 To 39
						' 30-39
						strError = "[0123]"
					Case 40 To 49
						' 40-49
						strError = "[01234]"
					Case 50 To 59
						' 50-59
						strError = "[012345]"
					Case 60 To 69
						' 60-69
						strError = "[0123456]"
					Case 70 To 79
						' 70-79
						strError = "[01234567]"
					Case 80 To 89
						' 80-89
						strError = "[012345678]"
					Case 90 To 99
						' 90-99
						strError = "[0123456789]"
				End Select


				ValidateTextBox(ExpirationDateTextBox, "Expiration Date (Exp Date)", "^[01]\d/" & strError & "\d$", errorMessage, errorCount)
				'MM/YY where MM is 01 - 12, YY is 00 - MAXIMUM YEAR+USER PREFERENCES

				ValidateTextBox(CVVTextBox, "Credit Card Verification Value Code (CVV)", "^\d{3,4}$", errorMessage, errorCount)
			End If

			If errorCount > 0 Then
				' Chr(13) & Chr(10) puts the list of failed fields on a new line.
				MessageBox.Show("Please correct the following input fields, and press next to continue:" & Chr(13) & Chr(10) & errorMessage, "Input Errors", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If

			Return errorCount = 0
		End Function


#Region " Various Button Click Handlers "
		''' <summary>
		''' Fills the text boxes with fake data based on the name
		''' of the text box that represents the data.  This is for
		''' debugging purposes only
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks></remarks>
		Private Sub DebugFillButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DebugFillButton.Click
			FirstNameTextBox.Text = "John"
			LastNameTextBox.Text = "Doe"
			MITextBox.Text = "M."
			TelephoneTextBox.Text = "555-555-0100"
			ZipCodeTextBox.Text = "98000-0000"
			EmailTextBox.Text = "john.doe@mail.example"
			CCNumberTextBox.Text = "4444111122223333"
			ExpirationDateTextBox.Text = "10/06"
			CityTextBox.Text = "Seattle"
			StateTextBox.Text = "WA"
			CCNameTextBox.Text = "John M. Doe"
			CVVTextBox.Text = "123"
			Address1TextBox.Text = "100 Main Street"
			Address2TextBox.Text = "Suite 100"
		End Sub

		''' <summary>
		''' makes a service thread to the online web server
		''' for the purpose of searching and selecting tests
		''' </summary>
		''' <remarks></remarks>
		Private Sub btnApplyKeywords_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnApplyKeywords.Click
			' The work runs on a thread pool thread, and this handler returns before it finishes.
			' The worker gets this form through formImport.
			Dim wsThreadsClass As webServiceThreadClass
			' create a thread object
			wsThreadsClass = New webServiceThreadClass

			'now specify the properties of the thread class
			wsThreadsClass.formImport = Me
			wsThreadsClass.type = SubType.btnApplyKeywords_Click

			'Enqueing work item to fetch posts from Web Hosted Service
			ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf wsThreadsClass.WebServiceThread))

		End Sub

		''' <summary>
		''' closes this form when the wizard is finished
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks></remarks>
		Private Sub WizardFinalPage_Finish(ByVal sender As Object, ByVal e As WizardForm.EventNextArgs) Handles WizardSearch.Finish
			Try
				' close the form after the purchase
				Me.Close()
			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try
		End Sub

		''' <summary>
		''' closes this form
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks></remarks>
		Private Sub Wizard_WizardCancel(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardSearch.WizardClosed
			Try
				Me.Close()
			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try
		End Sub

#End Region

		Private Function ListView_GetVisibleCount(ByVal hwndlv As IntPtr) As Long
			Try
				' returns items that are visible.
				Return SendMessage(hwndlv, LVM_GETCOUNTPERPAGE, 0&, 0&)
			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try
		End Function

		Private Sub fclsImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
			Try
				Me.Text = AppName & " - Search and Import "

				WelcomePage.Title = "Welcome to the " & AppName & " " & TestName & " Search and Import Wizard"
				Me.WizardFinalPage.Description = "Your purchase has been confirmed and your credit card has been charged.  Your test are being downloaded and installed into " & AppName & "."

			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try

		End Sub

		''' <summary>
		''' skips sequential page depending on which page the user is at
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks></remarks>
		Private Sub WizardSearch_Back(ByVal sender As Object, ByVal e As WizardForm.EventNextArgs) Handles WizardSearch.Back
			Try
				Dim tempPage As WizardPageBase = sender

				' checks if the user went back to the page before license agreement and the user
				' does not want to purchase additional tests
				If tempPage.Name = "WizardConfirmPurchase" And mdectotalPrice = 0 Then
					e.Step = 2
				End If
				' From the languages page the step is set to 0.
				If tempPage.Name = "WizardLanguages" Then
					' this is made to make the first page a welcome page
					e.Step = 0
				End If

			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try
		End Sub
#End Region

#Region " Telephone/SSN/ZipCode "

		''' <summary>
		''' reformats the telephone number while the user types
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks>this formats the phone number to be displayed correctly </remarks>
		Private Sub TelephoneTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TelephoneTextBox.KeyUp
			Try
				Dim intLastPos As Integer
				Dim tempString As String
				Dim valueString As String
				Dim counter As Integer

				' The caret is saved before Text is reassigned, because assigning Text moves it to
				' the start.
				intLastPos = TelephoneTextBox.SelectionStart
				tempString = ""

				' the following are the numerical keys
				' keycodes 48 through 57
				' numerical pad keycodes 96 through 105 for num 1 through num0

				' if is not one of arrow keys
				If Not (e.KeyCode = Windows.Forms.Keys.Left Or e.KeyCode = Windows.Forms.Keys.Right Or e.KeyCode = Windows.Forms.Keys.Down Or _
						e.KeyCode = Windows.Forms.Keys.Up Or e.KeyCode = Windows.Forms.Keys.Home Or e.KeyCode = Windows.Forms.Keys.End) Then

					' start reformatting the string
					' Check if any dashes are present from the left

					For counter = 1 To TelephoneTextBox.Text.Length

						' Only digits are kept; any dashes or other characters already present are
						' dropped and rebuilt.
						If IsNumeric(TelephoneTextBox.Text.Substring(counter - 1, 1)) Then

							tempString += TelephoneTextBox.Text.Substring(counter - 1, 1)
							valueString += TelephoneTextBox.Text.Substring(counter - 1, 1)

							' possible problem here with if something is typed before selection start then  
							' adds a - etc.
							' 3 for area code
							' 3 for rest of the number
							' 4 for extension number
							If valueString.Length = 3 Or valueString.Length = 6 Then
								' when it the next series of three numbers or latter four
								' add a dash
								tempString += "-"
								' when we add a dash we increase the 
								' distance of the curser to the left
								intLastPos += 1
							End If
						End If
					Next

					' if a delete or backspace button is pressed
					If e.KeyCode = Windows.Forms.Keys.Back Or e.KeyCode = Windows.Forms.Keys.Delete Then
						' update last character position since the curser assumedly has also moved back,
						' this way when the last key was delete this will not move the curser forward though
						intLastPos = TelephoneTextBox.SelectionStart
					End If

					' When the caret is not at the end, it stays where it was and is not shifted
					' by the added dashes.
					If TelephoneTextBox.Text.Length > TelephoneTextBox.SelectionStart Then
						intLastPos = TelephoneTextBox.SelectionStart
					End If
					' update the string
					' position the curser at the last known place
					' or continue typing on the left until you get to
					' the place in which you want to insert text
					TelephoneTextBox.Text = Mid(tempString, 1, 12)
					TelephoneTextBox.SelectionStart = intLastPos

				End If

			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try
		End Sub

		''' <summary>
		''' a credi card can accept any of the keys from zero to nine
		''' </summary>
		''' <param name="sender"></param>
		''' <param name="e"></param>
		''' <remarks></remarks>
		Private Sub CCNumberTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CCNumberTextBox.KeyUp
			Try
				Dim lastPosition As Integer
				Dim formattedString As String
				Dim valueString As String
				Dim counter As Integer

				lastPosition = CCNumberTextBox.SelectionStart
				formattedString = ""

				' the following are the numerical keys
				' keycodes 48 through 57
				' numerical pad keycodes 96 through 105 for num 1 through num0

				' if is not one of arrow keys
				If Not (e.KeyCode = Windows.Forms.Keys.Left Or e.KeyCode = Windows.Forms.Keys.Right Or e.KeyCode = Windows.Forms.Keys.Down Or _
						e.KeyCode = Windows.Forms.Keys.Up Or e.KeyCode = Windows.Forms.Keys.Home Or e.KeyCode = Windows.Forms.Keys.End) Then

					' start reformatting the string
					' Check if any dashes are present from the left

					For counter = 1 To CCNumberTextBox.Text.Length

						If IsNumeric(CCNumberTextBox.Text.Substring(counter - 1, 1)) Then

							formattedString += CCNumberTextBox.Text.Substring(counter - 1, 1)
							valueString += CCNumberTextBox.Text.Substring(counter - 1, 1)

							' possible problem here with if something is typed before selection start then  
							' adds a - etc.
							If valueString.Length Mod 4 = 0 Then
								' if four, eigth or tweleve length then add a dash
								formattedString += "-"
								' when we add a dash we increase the 
								' distance of the curser to the left
								lastPosition += 1
							End If
						End If
					Next

					' if a delete or backspace button is pressed
					If e.KeyCode = Windows.Forms.Keys.Back Or e.KeyCode = Windows.Forms.Keys.Delete Then
						' update last character position since the curser assumedly has also moved back,
						' this way when the last key was delete this will not move the curser forward though
						lastPosition = CCNumberTextBox.SelectionStart
					End If

					If CCNumberTextBox.Text.Length > CCNumberTextBox.SelectionStart Then
						lastPosition = CCNumberTextBox.SelectionStart
					End If
					' update the string
					' position the curser at the last known place
					' or continue typing on the left until you get to
					' the place in which you want to insert text
					CCNumberTextBox.Text = Mid(formattedString, 1, 19)
					CCNumberTextBox.SelectionStart = lastPosition

				End If

			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try
		End Sub

#End Region

#Region "Min/Max Monitor Control Changing"
		Private Sub WizardLanguages_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardLanguages.Load
			Try
				' set the resource object
				lbLanguage.DataSource = Language.All
				lbLanguage.DisplayMember = "Language"
				lbLanguage.ValueMember = "Id"
			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try
		End Sub

		Private Sub WizardRegions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardRegions.Load
			Try
				' set the resource object
				lbRegions.DataSource = NewRegion.All
				lbRegions.DisplayMember = "Region"
				lbRegions.ValueMember = "Id"
			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try
		End Sub

		Private Sub WizardTypes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardTypes.Load
			Try
				' set the resource object
				lbTypes.DataSource = Types.All
				lbTypes.DisplayMember = "Type"
				lbTypes.ValueMember = "Id"
			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try
		End Sub

		Private Sub WizardCategory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardCategory.Load
			Try
				' set the resource object
				lbCats.DataSource = Category.All
				lbCats.DisplayMember = "Category"
				lbCats.ValueMember = "Id"
			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try
		End Sub

		Private Sub WizardGradeLevel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardGradeLevel.Load
			Try
				' set the resource object
				lbGrades.DataSource = Level.All
				lbGrades.DisplayMember = "Grade"
				lbGrades.ValueMember = "Id"
			Catch ex As Exception
				ErrorHandler.HandleError(ex, Me, "Error")
			End Try
		End Sub
#End Region

#Region " Coupon Code "
		Private Sub tbCouponCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCouponCode.Leave
			' couponCode is refreshed on every key and again on leaving the box. The label changes
			' only when the resulting price or count changes.
			couponCode = tbCouponCode.Text
			UpdateCost()
		End Sub

		Private Sub tbCouponCode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbCouponCode.KeyUp
			couponCode = tbCouponCode.Text
			UpdateCost()
		End Sub
#End Region

	End Class
End Namespace
