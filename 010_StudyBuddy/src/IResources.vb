''' <summary>
''' The product text, read by key or by name, and the error report that goes with it.
''' </summary>
Public Interface IResources
    Default ReadOnly Property Item(ByVal index As String) As Object
    ReadOnly Property AppName() As String
    ReadOnly Property CompanyName() As String
    ReadOnly Property Copyright() As String
    ReadOnly Property Email() As String
    ReadOnly Property WebSite() As String
    ReadOnly Property Patent() As String
    ReadOnly Property StudyBuddySplashFileName() As String
    ReadOnly Property TeachersAssistantSplashFileName() As String
    ReadOnly Property BetaTesterCredits() As String
    ReadOnly Property TestName() As String
    ReadOnly Property ModuleName() As String
    ReadOnly Property SupportEMail() As String
    Sub HandleError(ByVal ex As Exception, Optional ByVal info As String = "Error")
End Interface
