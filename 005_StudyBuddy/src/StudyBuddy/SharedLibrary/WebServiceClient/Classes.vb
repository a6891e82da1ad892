' Data contracts that the XmlSerializer maps to and from the SOAP web service's XML: search
' criteria, a purchase form, a cart of test id and version pairs, and test listings and metadata.
' Every class carries the same XML type namespace, so serialized names must match the service's
' schema. The classes hold only public fields and no logic. Element names follow field names
' unless an attribute overrides them.
Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace StudyBuddy.SharedLibrary.WebServiceClient
	<Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WebService/WebService")>  _
	Public Class TestSearchCriteria
		''' <summary>
		''' XmlElement on an array writes each value as a repeated TypeIdsAsArray element with no
		''' wrapper, and a Nothing array writes no element.
		''' </summary>
		<System.Xml.Serialization.XmlElementAttribute("TypeIdsAsArray")>  _
		Public TypeIdsAsArray As Integer()

		<System.Xml.Serialization.XmlElementAttribute("CategoriesAsArray")>  _
		Public CategoriesAsArray As Integer()

		<System.Xml.Serialization.XmlElementAttribute("LevelsAsArray")>  _
		Public LevelsAsArray As Integer()

		Public Language As Integer

		<System.Xml.Serialization.XmlElementAttribute("RegionsAsArray")>  _
		Public RegionsAsArray As Integer()

		<System.Xml.Serialization.XmlElementAttribute("KeyWordsAsArray")>  _
		Public KeyWordsAsArray As String()

		Public AnyKeyword As Boolean
	End Class

	<Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WebService/WebService")>  _
	Public Class PurchaseData
		Public FirstName As String

		Public LastName As String

		Public AddressLine1 As String

		Public AddressLine2 As String

		Public City As String

		Public State As String

		Public ZipCode As String

		Public Phone As String

		Public EMail As String

		Public CreditCardType As String

		Public CreditCardNum As String

		Public ExpirationDate As String

		Public CVV As String

		Public MI As String

		Public CreditCardName As String

		Public CouponCode As String
	End Class

	<Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WebService/WebService")>  _
	Public Class ShoppingCart
		''' <summary>
		''' XmlArrayItem makes the serializer write a Tests wrapper holding one Test element per
		''' TestIdVerInfo.
		''' </summary>
		<System.Xml.Serialization.XmlArrayItemAttribute("Test")>  _
		Public Tests As TestIdVerInfo()
	End Class

	<Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WebService/WebService")>  _
	Public Class TestIdVerInfo
		Public Id As System.Guid

		Public Ver As Integer
	End Class

	<Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WebService/WebService")>  _
	Public Class Version
		Public Text As String
	End Class

	<Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WebService/WebService")>  _
	Public Class TestInfo
		Public Id As System.Guid

		''' <summary>
		''' Version is a nested element whose Text child carries the version string, not a plain
		''' string field.
		''' </summary>
		Public Version As Version

		Public Name As String

		Public Description As String

		Public Price As Decimal

		Public DateOfCreation As System.DateTime

		Public OfferCode As String

		''' <summary>
		''' IsFree and IsGeneralPublic are strings here, while DummyTestVer keeps matching flags as
		''' Boolean, so the values need conversion between the two.
		''' </summary>
		Public IsFree As String

		Public IsGeneralPublic As String
	End Class

	<Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WebService/WebService")>  _
	Public Class DummyTestVer
		Public TestName As String

		Public CreatedBy As String

		Public Email As String

		Public Description As String

		Public CreationDate As System.DateTime

		Public IsDownloaded As Boolean

		Public TotalTime As Integer

		Public OrganizationId As Integer

		Public GeneralPublic As Boolean

		Public Free As Boolean

		Public LastDownloadDate As System.DateTime

		Public CombineAllModules As Boolean

		Public Price As Double

		''' <summary>
		''' For Object arrays the serializer tags each item with an xsi:type so it can be read back,
		''' and a LanguageIds wrapper holds one LanguageId element per entry.
		''' </summary>
		<System.Xml.Serialization.XmlArrayItemAttribute("LanguageId")>  _
		Public LanguageIds As Object()

		<System.Xml.Serialization.XmlArrayItemAttribute("RegionId")>  _
		Public RegionIds As Object()

		<System.Xml.Serialization.XmlArrayItemAttribute("CategoryId")>  _
		Public CategoryIds As Object()

		<System.Xml.Serialization.XmlArrayItemAttribute("LevelId")>  _
		Public LevelIds As Object()

		<System.Xml.Serialization.XmlArrayItemAttribute("TypeId")>  _
		Public TypeIds As Object()

		''' <summary>
		''' XmlAttribute puts TestId and TestVer on the DummyTestVer element itself rather than in
		''' child elements.
		''' </summary>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public TestId As System.Guid

		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public TestVer As String
	End Class
End Namespace
