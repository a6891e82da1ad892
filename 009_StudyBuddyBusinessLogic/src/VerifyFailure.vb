''' <summary>
''' Abstract base for one verification problem: subclasses supply Reason and SuggestedFix, ToString
''' returns Reason, and the shared TestName and ModuleName read resource strings that subclasses use
''' in their text. Severity is Err unless the severity constructor sets another value.
''' </summary>
Public MustInherit Class VerifyFailure

  Public Enum SeverityType
    Warning = 0
    Err = 1
  End Enum

#Region " Display "

  Public MustOverride ReadOnly Property Reason() As String

  Public MustOverride ReadOnly Property SuggestedFix() As String

  Public ReadOnly Property Severity() As SeverityType
    Get
      Return sev
    End Get
  End Property

  Public Overrides Function ToString() As String
    Return Reason
  End Function

  Public Shared ReadOnly Property TestName() As String
    Get
      Return StudyBuddyResources.Resources.TestName
    End Get
  End Property

  Public Shared ReadOnly Property ModuleName() As String
    Get
      Return StudyBuddyResources.Resources.ModuleName
    End Get
  End Property

#End Region

#Region " New "
  Public Sub New()
  End Sub

  Public Sub New(ByVal _sev As SeverityType)
    sev = _sev
  End Sub
#End Region

#Region " Protected data "
  Protected sev As SeverityType = SeverityType.Err
#End Region
End Class
