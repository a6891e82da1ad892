Namespace IxvoRia.SharedLibrary
	Public Class fclsAdditionalEmail

		Public Sub New()
			MyBase.New()

			'This call is required by the Windows Form Designer.
			InitializeComponent()

			'Add any initialization after the InitializeComponent() call
		End Sub

		Private Sub fclsAdditionalEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
			Me.Text = AppName + " - Email Report Card"
		End Sub

		Private _emails As String
		Public ReadOnly Property Emails() As String
			Get
				Return _emails
			End Get
		End Property

		Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
			' Emails stays Nothing unless Ok, or Enter through AcceptButton, is pressed while the
			' box holds text.
			If tbEmails.Text.Length > 0 Then
				_emails = tbEmails.Text
			End If
		End Sub
	End Class

End Namespace
