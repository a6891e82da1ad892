Namespace StudyBuddy.SharedLibrary.Uploader
	''' <summary>
	''' Client of the vendor's upload web service (SOAP 1.1, document/literal), which takes a unit file
	''' in chunks. The address is the UploadURI application setting.
	''' </summary>
	<System.Web.Services.WebServiceBindingAttribute(Name:="UploadSoap", [Namespace]:="http://tempuri.org/WebService/WebService")>  _
	Public Class clsWSUpload
		Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

		Public Sub New()
			MyBase.New()
			Dim urlSetting As String = System.Configuration.ConfigurationSettings.AppSettings("UploadURI")
			If Not urlSetting Is Nothing Then
				Me.Url = urlSetting
			End If
		End Sub

		''' <summary>
		''' How many bytes the service takes in one UploadFile call.
		''' </summary>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/WebService/GetChunkSize", RequestNamespace:="http://tempuri.org/WebService/WebService", ResponseNamespace:="http://tempuri.org/WebService/WebService")>  _
		Public Function GetChunkSize() As Long
			Dim results() As Object = Me.Invoke("GetChunkSize", New Object(-1) {})
			Return CType(results(0), Long)
		End Function

		''' <summary>
		''' Sends one chunk; isFirst starts the file. The answer is the file name for the next call.
		''' </summary>
		<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebService/WebService/UploadFile", RequestNamespace:="http://tempuri.org/WebService/WebService", ResponseNamespace:="http://tempuri.org/WebService/WebService")>  _
		Public Function UploadFile(ByVal fileName As String, ByVal bytes() As Byte, ByVal isFirst As Boolean) As String
			Dim results() As Object = Me.Invoke("UploadFile", New Object() {fileName, bytes, isFirst})
			Return CType(results(0), String)
		End Function
	End Class
End Namespace
