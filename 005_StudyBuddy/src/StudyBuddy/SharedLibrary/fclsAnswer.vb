' Shows a verdict and a message beside a given point, then closes itself after a click or when a
' timer elapses. The caller builds it with a position, then sets Correct and Message. Load starts
' TimerClose, and closing stops it.
#Region "Imported Libraries"
Imports StudyBuddy.Common
Imports StudyBuddy.ControlLibrary

#End Region

Namespace StudyBuddy.SharedLibrary
Public Class fclsAnswer
    Inherits StudyBuddyForm

    Public Sub New(ByVal iTop As Integer, ByVal iLeft As Integer, ByVal parent As fclsMain)
        MyBase.New(parent)

        'This call is required by the Windows Form Designer.
        InitializeComponent()


        Me.Top = iTop
        ' Subtracting the width puts the form's right edge at iLeft, so iLeft 500 with width 200
        ' gives Left 300.
        Me.Left = iLeft - Me.Width

    End Sub

#Region " Supporting Properties "

    Public Property Correct() As Boolean
        Get
            ' The getter reads the label text back, so it is True only while the label still says
            ' "Correct!".
            Return lblCorrect.Text = "Correct!"
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                lblCorrect.Text = "Correct!"
            Else
                lblCorrect.Text = "Incorrect!"
            End If
        End Set
    End Property

    Public Property Message() As String
        Get
            Return lblAnswer.Text
        End Get
        Set(ByVal Value As String)
            lblAnswer.Text = Value
        End Set
    End Property

#End Region

#Region " Form Event Procedures "

    Private Sub fclsAnswer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = AppName & " - Answer"
        ' From here, TimerClose.Elapsed closes the form even if it is never clicked.
        Me.TimerClose.Enabled = True
    End Sub

    ''' <summary>
    ''' A click on the label does not raise the form's own Click, so this handler covers the label.
    ''' </summary>
    Private Sub fclsAnswer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAnswer.Click
        Me.Close()
    End Sub

#End Region

#Region " Timer Event Procedures "

    Private Sub TimerClose_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles TimerClose.Elapsed
        Me.Close()
    End Sub

#End Region

#Region " Overridden Events for the Form "

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        MyBase.OnClick(e)
        Me.Close()
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
        ' Stops the timer so it raises no further Elapsed calls to Close once closing begins.
        TimerClose.Enabled = False
    End Sub

#End Region

End Class
End Namespace
