''' <summary>
''' Exception carrying a list of verification failures, whose message is their reasons joined by
''' line breaks.
''' </summary>
Public Class VerifyException
  Inherits StudyBuddyException

  Private _failures As VerifyFailureList
  Public Sub New(ByVal failures As VerifyFailureList)
    MyBase.New(failures.ToString)
    _failures = failures
  End Sub

  Public ReadOnly Property Failures() As VerifyFailureList
    Get
      Return _failures
    End Get
  End Property
End Class
