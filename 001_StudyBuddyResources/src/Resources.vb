''' <summary>
''' Supplies fixed text values to the program through IResources, both as typed read-only properties
''' and through a string-keyed default indexer that maps to those same properties.
''' </summary>
Public Class Resources
Implements IResources

	Default Public ReadOnly Property Item(ByVal index As String) As Object Implements IResources.Item
		Get
			' The key is trimmed and lower-cased before matching, so " AppName " and "APPNAME"
			' both return AppName; a Nothing key fails on Trim before any Case is tried.
			Select Case index.Trim.ToLower
				Case "appname" : Return AppName
				Case "companyname" : Return CompanyName
				Case "copyright" : Return Copyright
				Case "patent" : Return Patent
				Case "email" : Return Email
				Case "website" : Return WebSite
				Case "studybuddysplashfilename" : Return StudyBuddySplashFileName
				Case "teachersassistantsplashfilename" : Return TeachersAssistantSplashFileName
				Case "betatestercredits" : Return BetaTesterCredits

				' Every Case label must be written fully in lower case, because a label containing
				' capitals could never equal the lower-cased key.
				Case "testname" : Return TestName
				Case "modulename" : Return ModuleName

				Case "supportemail" : Return SupportEMail

				' The message uses the key exactly as passed, before trimming or lower-casing, so
				' it shows what the caller supplied.
				Case Else : Throw New ArgumentException("Property " & index & " does not exist")
			End Select
		End Get
	End Property

	Public ReadOnly Property AppName() As String Implements IResources.AppName
		Get
			Return "Mastery Pro"
		End Get
	End Property

	Public ReadOnly Property CompanyName() As String Implements IResources.CompanyName
		Get
			Return "Bluefield Learning Inc."
		End Get
	End Property

	Public ReadOnly Property Copyright() As String Implements IResources.Copyright
		Get
			Return "Copyright © 2001-2006, Bluefield Learning Inc.  All Rights Reserved."
		End Get
	End Property

	Public ReadOnly Property Email() As String Implements IResources.Email
		Get
			Return "info@bluefieldlearning.example"
		End Get
	End Property

	Public ReadOnly Property WebSite() As String Implements IResources.WebSite
		Get
			Return "www.bluefieldlearning.example"
		End Get
	End Property

	Public ReadOnly Property Patent() As String Implements IResources.Patent
		Get
			Return "US Patent No. 6,895,214"
		End Get
	End Property

	''' <summary>
	''' Both splash values are bare file names with no directory part.
	''' </summary>
	Public ReadOnly Property StudyBuddySplashFileName() As String Implements IResources.StudyBuddySplashFileName
		Get
			Return "splash.gif"
		End Get
	End Property

	Public ReadOnly Property TeachersAssistantSplashFileName() As String Implements IResources.TeachersAssistantSplashFileName
		Get
			Return "ta.gif"
		End Get
	End Property

	Public ReadOnly Property BetaTesterCredits() As String Implements IResources.BetaTesterCredits
		Get
			Return "Beta Testing by Sam Carter & Alex Carter"
		End Get
	End Property

	Public ReadOnly Property TestName() As String Implements IResources.TestName
		Get
			Return "Unit"
		End Get
	End Property

	Public ReadOnly Property ModuleName() As String Implements IResources.ModuleName
		Get
			Return "Topic"
		End Get
	End Property

	''' <summary>
	''' Holds the same value as Email but is a separate literal, so changing one leaves the other as
	''' it was.
	''' </summary>
	Public ReadOnly Property SupportEMail() As String Implements IResources.SupportEMail
		Get
			Return "info@bluefieldlearning.example"
		End Get
	End Property

	''' <summary>
	''' Forwards to the shared ErrorHandler with Nothing as the second argument; when the caller
	''' gives no info, "Error" is passed.
	''' </summary>
	Public Sub HandleError(ByVal ex As Exception, Optional ByVal info As String = "Error") Implements IResources.HandleError
		ErrorHandler.HandleError(ex, Nothing, info)
	End Sub

End Class
