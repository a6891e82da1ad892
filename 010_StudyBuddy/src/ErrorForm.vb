''' <summary>
''' Dialog that shows error details, read and written through ErrorText, which wraps tbError's text,
''' for the user to copy out by hand.
''' </summary>
Public Class ErrorForm
    Inherits StudyBuddyForm

    Public Property ErrorText() As String
        Get
            Return tbError.Text
        End Get
        Set(ByVal Value As String)
            tbError.Text = Value
        End Set
    End Property

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        ' Set after the base load runs, so this message replaces whatever text Label1 held before.
        Label1.Text = AppName + " was unable to automatically send the error information.  Please cut and paste the error information below, and email it to " + SupportEMail
    End Sub
End Class
