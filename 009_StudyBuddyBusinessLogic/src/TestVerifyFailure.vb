''' <summary>
''' Reports a test-level verification failure; the one kind defined is a test version without
''' modules. Reason and SuggestedFix each switch on the failure kind and build text from the shared
''' TestName and ModuleName resource strings plus the test's name, and an unlisted kind returns
''' Nothing. The constructor leaves severity at the base default, Err.
''' </summary>
Public Class TestVerifyFailure
  Inherits VerifyFailure


  Public Enum TestVerifyFailureType
    NoModules
  End Enum

#Region " Display "

  Public Overrides ReadOnly Property Reason() As String
    Get
      Return FormatReason()
    End Get
  End Property

  Public Overrides ReadOnly Property SuggestedFix() As String
    Get
      Return FormatSuggestedFix()
    End Get
  End Property

  Protected Function FormatReason() As String
    Select Case _failType
      Case TestVerifyFailureType.NoModules
        Return String.Format("" & TestName & " '{0}' does not have any " & ModuleName & "s.", _tst.TestName)
    End Select

  End Function

  Protected Function FormatSuggestedFix() As String
    Select Case _failType
      Case TestVerifyFailureType.NoModules
        Return "Add at least one " & ModuleName & " to the " & TestName & "."
    End Select
  End Function

#End Region

#Region " New "
  Public Sub New(ByVal t As TestVer, ByVal failType As TestVerifyFailureType)
    _tst = t
    _failType = failType
  End Sub
#End Region

#Region " Private data "
  Private _tst As TestVer
  Private _failType As TestVerifyFailureType
#End Region
End Class
