Namespace StudyBuddy.SharedLibrary.WebServiceClient
	''' <summary>
	''' Client of the vendor's catalogue and billing web service (SOAP 1.1, document/literal), in the
	''' XML namespace of the types in Classes.vb. The address is the PurchaseURI application setting.
	''' </summary>
	<System.Web.Services.WebServiceBindingAttribute(Name:="StudyBuddyWebServiceSoap", [Namespace]:="http://tempuri.org/WebService/WebService")>  _
	Public Class StudyBuddyWebService
		Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

		Public Sub New()
			MyBase.New()
			Dim urlSetting As String = System.Configuration.ConfigurationSettings.AppSettings("PurchaseURI")
			If Not urlSetting Is Nothing Then
				Me.Url = urlSetting
			End If
		End Sub

		''' <summary>
		''' The number of tests the service offers.
		''' </summary>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/WebService/GetTestCount", RequestNamespace:="http://tempuri.org/WebService/WebService", ResponseNamespace:="http://tempuri.org/WebService/WebService")>  _
		Public Function GetTestCount() As Integer
			Dim results() As Object = Me.Invoke("GetTestCount", New Object(-1) {})
			Return CType(results(0), Integer)
		End Function

		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/WebService/GetTestCountForCriteria", RequestNamespace:="http://tempuri.org/WebService/WebService", ResponseNamespace:="http://tempuri.org/WebService/WebService")>  _
		Public Function GetTestCountForCriteria(ByVal criteria As TestSearchCriteria) As Integer
			Dim results() As Object = Me.Invoke("GetTestCountForCriteria", New Object() {criteria})
			Return CType(results(0), Integer)
		End Function

		''' <summary>
		''' One page of the tests that match; page counts from 1.
		''' </summary>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/WebService/GetTestPage", RequestNamespace:="http://tempuri.org/WebService/WebService", ResponseNamespace:="http://tempuri.org/WebService/WebService")>  _
		Public Function GetTestPage(ByVal criteria As TestSearchCriteria, ByVal pageSize As Integer, ByVal page As Integer) As TestInfo()
			Dim results() As Object = Me.Invoke("GetTestPage", New Object() {criteria, pageSize, page})
			Return CType(results(0), TestInfo())
		End Function

		''' <summary>
		''' Buys the tests in the cart; the answer is the status that fclsImport shows.
		''' </summary>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/WebService/Purchase", RequestNamespace:="http://tempuri.org/WebService/WebService", ResponseNamespace:="http://tempuri.org/WebService/WebService")>  _
		Public Function Purchase(ByVal cart As ShoppingCart, ByVal purchaseData As PurchaseData) As String
			Dim results() As Object = Me.Invoke("Purchase", New Object() {cart, purchaseData})
			Return CType(results(0), String)
		End Function
	End Class
End Namespace
