Namespace IxvoRia.SharedLibrary
	Partial Class fclsBuyTime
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

		Friend WithEvents lblMustBeCorrect As System.Windows.Forms.Label
		Friend WithEvents btnBuy As System.Windows.Forms.Button
		Friend WithEvents btnCancel As System.Windows.Forms.Button
		Friend WithEvents lboTimes As System.Windows.Forms.ListBox
		Friend WithEvents lblQuestions As System.Windows.Forms.Label
		Friend WithEvents lblSleep As System.Windows.Forms.Label
		Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
		Friend WithEvents Label1 As System.Windows.Forms.Label
		Friend WithEvents Label2 As System.Windows.Forms.Label

		'NOTE: The following procedure is required by the Windows Form Designer
		'It can be modified using the Windows Form Designer.  
		'Do not modify it using the code editor.
		<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
			Me.lblMustBeCorrect = New System.Windows.Forms.Label()
			Me.btnBuy = New System.Windows.Forms.Button()
			Me.btnCancel = New System.Windows.Forms.Button()
			Me.lboTimes = New System.Windows.Forms.ListBox()
			Me.lblQuestions = New System.Windows.Forms.Label()
			Me.lblSleep = New System.Windows.Forms.Label()
			Me.GroupBox1 = New System.Windows.Forms.GroupBox()
			Me.Label2 = New System.Windows.Forms.Label()
			Me.Label1 = New System.Windows.Forms.Label()
			Me.GroupBox1.SuspendLayout()
			Me.SuspendLayout()
			'
			'lblMustBeCorrect
			'
			Me.lblMustBeCorrect.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.lblMustBeCorrect.Location = New System.Drawing.Point(16, 336)
			Me.lblMustBeCorrect.Name = "lblMustBeCorrect"
			Me.lblMustBeCorrect.Size = New System.Drawing.Size(304, 16)
			Me.lblMustBeCorrect.TabIndex = 1
			Me.lblMustBeCorrect.Text = "REMEMBER:  Your answers MUST be correct to count!"
			Me.lblMustBeCorrect.Visible = False
			'
			'btnBuy
			'
			Me.btnBuy.DialogResult = System.Windows.Forms.DialogResult.OK
			Me.btnBuy.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.btnBuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.btnBuy.Location = New System.Drawing.Point(16, 296)
			Me.btnBuy.Name = "btnBuy"
			Me.btnBuy.Size = New System.Drawing.Size(80, 23)
			Me.btnBuy.TabIndex = 4
			Me.btnBuy.Text = "Buy"
			'
			'btnCancel
			'
			Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
			Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.btnCancel.Location = New System.Drawing.Point(240, 296)
			Me.btnCancel.Name = "btnCancel"
			Me.btnCancel.Size = New System.Drawing.Size(80, 23)
			Me.btnCancel.TabIndex = 5
			Me.btnCancel.Text = "Cancel"
			'
			'lboTimes
			'
			Me.lboTimes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lboTimes.Location = New System.Drawing.Point(16, 160)
			Me.lboTimes.Name = "lboTimes"
			Me.lboTimes.Size = New System.Drawing.Size(304, 121)
			Me.lboTimes.TabIndex = 6
			'
			'lblQuestions
			'
			Me.lblQuestions.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.lblQuestions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblQuestions.Location = New System.Drawing.Point(16, 32)
			Me.lblQuestions.Name = "lblQuestions"
			Me.lblQuestions.Size = New System.Drawing.Size(104, 16)
			Me.lblQuestions.TabIndex = 7
			Me.lblQuestions.Text = "5 questions"
			'
			'lblSleep
			'
			Me.lblSleep.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.lblSleep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblSleep.Location = New System.Drawing.Point(16, 96)
			Me.lblSleep.Name = "lblSleep"
			Me.lblSleep.Size = New System.Drawing.Size(104, 16)
			Me.lblSleep.TabIndex = 8
			Me.lblSleep.Text = "1 minute"
			'
			'GroupBox1
			'
			Me.GroupBox1.Controls.Add(Me.Label2)
			Me.GroupBox1.Controls.Add(Me.Label1)
			Me.GroupBox1.Controls.Add(Me.lboTimes)
			Me.GroupBox1.Controls.Add(Me.btnBuy)
			Me.GroupBox1.Controls.Add(Me.btnCancel)
			Me.GroupBox1.Controls.Add(Me.lblMustBeCorrect)
			Me.GroupBox1.Controls.Add(Me.lblQuestions)
			Me.GroupBox1.Controls.Add(Me.lblSleep)
			Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
			Me.GroupBox1.Name = "GroupBox1"
			Me.GroupBox1.Size = New System.Drawing.Size(336, 368)
			Me.GroupBox1.TabIndex = 9
			Me.GroupBox1.TabStop = False
			Me.GroupBox1.Text = "Current Settings"
			'
			'Label2
			'
			Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.Label2.Location = New System.Drawing.Point(136, 96)
			Me.Label2.Name = "Label2"
			Me.Label2.Size = New System.Drawing.Size(184, 48)
			Me.Label2.TabIndex = 10
			Me.Label2.Text = "This is the amount of time AppName will sleep before asking the next set of quest" & _
			"ions."
			'
			'Label1
			'
			Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
			Me.Label1.Location = New System.Drawing.Point(136, 32)
			Me.Label1.Name = "Label1"
			Me.Label1.Size = New System.Drawing.Size(184, 40)
			Me.Label1.TabIndex = 9
			Me.Label1.Text = "This is the number of questions AppName will ask before going to sleep."
			'
			'fclsBuyTime
			'
			Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
			Me.ClientSize = New System.Drawing.Size(370, 400)
			Me.Controls.Add(Me.GroupBox1)
			Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
			Me.MaximizeBox = False
			Me.MinimizeBox = False
			Me.Name = "fclsBuyTime"
			Me.ShowInTaskbar = False
			Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
			Me.Text = "AppName - Buy Time"
			Me.TopMost = True
			Me.GroupBox1.ResumeLayout(False)
			Me.ResumeLayout(False)

		End Sub

	End Class
End Namespace
