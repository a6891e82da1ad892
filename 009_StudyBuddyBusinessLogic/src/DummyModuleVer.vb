' Gives the XML form of a module version, which XmlSerializer writes and reads under the root
' ModuleVer. ModuleId and ModuleVersion are attributes, and the questions and id lists are wrapped
' arrays. Key is XmlIgnore; it is built from ModuleId and ModuleVersion on first read and then
' cached.
Imports System.Xml.Serialization
Imports StudyBuddy.DataAccess

<XmlRoot("ModuleVer")> Public Class DummyModuleVer

	Private _modVerKey As ModuleVerKey

	<XmlIgnore()> Public ReadOnly Property Key() As ModuleVerKey
		Get
			If _modVerKey Is Nothing Then
				' New Version throws if ModuleVersion is Nothing or not a valid version string.
				' Once cached, the key does not follow later changes to either field.
				_modVerKey = New ModuleVerKey(ModuleId, New Version(Me.ModuleVersion))
			End If
			Return _modVerKey
		End Get
	End Property

	<XmlAttribute()> Public ModuleId As Guid
	<XmlAttribute()> Public ModuleVersion As String
    <XmlArray("Questions"), XmlArrayItem("Question")> Public Questions As QuestionList
	Public ModuleName, ModuleDesc, Creator As String
    Public CreationDate As Date
    Public Email As String
    Public IsDownload, IsAllowRandom As Boolean
    Public DefaultPictureFileName As String
    Public OrganizationId As Integer
    Public IsGeneralPublic, IsFree As Boolean
	<XmlArray("LanguageIds"), XmlArrayItem("LanguageId")> Public LanguageIds As ArrayList
	<XmlArray("RegionIds"), XmlArrayItem("RegionId")> Public RegionIds As ArrayList
	<XmlArray("CategoryIds"), XmlArrayItem("CategoryId")> Public CategoryIds As ArrayList
	<XmlArray("LevelIds"), XmlArrayItem("LevelId")> Public LevelIds As ArrayList
	<XmlArray("TypeIds"), XmlArrayItem("TypeId")> Public TypeIds As ArrayList

End Class
