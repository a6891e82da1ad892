' Gives the XML form of a test version under the root TestVer, with TestId and TestVer as
' attributes and the id lists as wrapped arrays. Key is read-only, so XmlSerializer leaves it out
' even without XmlIgnore.
Imports System.Xml.Serialization
Imports StudyBuddy.DataAccess

<XmlRoot("TestVer")> Public Class DummyTestVer
	
	Private _testVerKey As TestVerKey

	Public ReadOnly Property Key() As TestVerKey
		Get
			If _testVerKey Is Nothing Then
				' Built once from TestId and the parsed TestVer string; later changes to those
				' fields do not rebuild it.
				_testVerKey = New TestVerKey(TestId, New Version(Me.TestVer))
			End If
			Return _testVerKey
		End Get
	End Property

	<XmlAttribute()> Public TestId As Guid
	<XmlAttribute()> Public TestVer As String
	Public TestName, CreatedBy, Email, Description As String
	Public CreationDate As Date
	Public IsDownloaded As Boolean
	Public TotalTime, OrganizationId As Integer
	Public GeneralPublic, Free As Boolean
	Public LastDownloadDate As Date
	Public CombineAllModules As Boolean
	Public Price As Double

	<XmlArray("LanguageIds"), XmlArrayItem("LanguageId")> Public LanguageIds As ArrayList
	<XmlArray("RegionIds"), XmlArrayItem("RegionId")> Public RegionIds As ArrayList
	<XmlArray("CategoryIds"), XmlArrayItem("CategoryId")> Public CategoryIds As ArrayList
	<XmlArray("LevelIds"), XmlArrayItem("LevelId")> Public LevelIds As ArrayList
	<XmlArray("TypeIds"), XmlArrayItem("TypeId")> Public TypeIds As ArrayList

End Class
