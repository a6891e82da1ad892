Namespace StudyBuddy.SharedLibrary
''' <summary>
''' Asked before the main window closes for a user whose security code is Exit: the default
''' teacher's password lets the window close, as on the way out of the login.
''' </summary>
Public Class fclsExit
    Inherits fclsExitStudent

    Public Sub New()
        MyBase.New(Nothing, User.DefaultTeacher.Password)
    End Sub
End Class
End Namespace
