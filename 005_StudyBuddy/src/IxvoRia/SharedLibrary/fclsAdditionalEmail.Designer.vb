Namespace IxvoRia.SharedLibrary
	Partial Class fclsAdditionalEmail
		Inherits StudyBuddyForm

		'Form overrides dispose to clean up the component list.
		Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
			If disposing Then
				If Not (components Is Nothing) Then
					components.Dispose()
				End If
			End If
			MyBase.Dispose(disposing)
		End Sub

		'Required by the Windows Form Designer
		Private components As System.ComponentModel.IContainer

		Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
		Friend WithEvents btnCancel As System.Windows.Forms.Button
		Friend WithEvents btnOk As System.Windows.Forms.Button
		Friend WithEvents Label1 As System.Windows.Forms.Label
		Friend WithEvents tbEmails As System.Windows.Forms.TextBox
		'NOTE: The following procedure is required by the Windows Form Designer
		'It can be modified using the Windows Form Designer.  
		'Do not modify it using the code editor.
		<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
			Me.GroupBox1 = New System.Windows.Forms.GroupBox()
			Me.tbEmails = New System.Windows.Forms.TextBox()
			Me.Label1 = New System.Windows.Forms.Label()
			Me.btnOk = New System.Windows.Forms.Button()
			Me.btnCancel = New System.Windows.Forms.Button()
			Me.GroupBox1.SuspendLayout()
			Me.SuspendLayout()
			'
			'GroupBox1
			'
			Me.GroupBox1.Controls.Add(Me.tbEmails)
			Me.GroupBox1.Controls.Add(Me.Label1)
			Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
			Me.GroupBox1.Name = "GroupBox1"
			Me.GroupBox1.Size = New System.Drawing.Size(352, 112)
			Me.GroupBox1.TabIndex = 0
			Me.GroupBox1.TabStop = False
			Me.GroupBox1.Text = "Report Card Email"
			'
			'tbEmails
			'
			Me.tbEmails.Location = New System.Drawing.Point(16, 72)
			Me.tbEmails.Name = "tbEmails"
			Me.tbEmails.Size = New System.Drawing.Size(320, 20)
			Me.tbEmails.TabIndex = 1
			Me.tbEmails.Text = ""
			'
			'Label1
			'
			Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.Label1.Location = New System.Drawing.Point(16, 24)
			Me.Label1.Name = "Label1"
			Me.Label1.Size = New System.Drawing.Size(320, 32)
			Me.Label1.TabIndex = 0
			Me.Label1.Text = "If you would like this Report Card sent to additional email addresses,  please en" & _
			"ter them here."
			'
			'btnOk
			'
			Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
			Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.btnOk.Location = New System.Drawing.Point(16, 144)
			Me.btnOk.Name = "btnOk"
			Me.btnOk.Size = New System.Drawing.Size(80, 24)
			Me.btnOk.TabIndex = 1
			Me.btnOk.Text = "Ok"
			'
			'btnCancel
			'
			Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
			Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.btnCancel.Location = New System.Drawing.Point(288, 144)
			Me.btnCancel.Name = "btnCancel"
			Me.btnCancel.Size = New System.Drawing.Size(80, 24)
			Me.btnCancel.TabIndex = 2
			Me.btnCancel.Text = "No thanks"
			'
			'fclsAdditionalEmail
			'
			Me.AcceptButton = Me.btnOk
			Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
			Me.CancelButton = Me.btnCancel
			Me.ClientSize = New System.Drawing.Size(386, 184)
			Me.Controls.Add(Me.btnOk)
			Me.Controls.Add(Me.GroupBox1)
			Me.Controls.Add(Me.btnCancel)
			Me.ForeColor = System.Drawing.Color.Black
			Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
			Me.MaximizeBox = False
			Me.MinimizeBox = False
			Me.Name = "fclsAdditionalEmail"
			Me.ShowInTaskbar = False
			Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
			Me.Text = "AppName - Email Report Card"
			Me.TopMost = True
			Me.GroupBox1.ResumeLayout(False)
			Me.ResumeLayout(False)

		End Sub

	End Class

End Namespace
