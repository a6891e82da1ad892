' Application-specific exception type whose three constructors pass the message and inner
' exception straight to ApplicationException.
Option Strict On
Imports System.Windows.Forms

Public Class StudyBuddyException
    Inherits ApplicationException

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

End Class
