Option Strict Off 
Option Explicit On 

Namespace StudyBuddy.SharedLibrary
Partial Class __fclsEmail
#Region "Windows Form Designer generated code "
	Inherits StudyBuddyForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Friend WithEvents btnSendEmail As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pbEmail As System.Windows.Forms.ProgressBar
    Friend WithEvents lblSending As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblSending = New System.Windows.Forms.Label
        Me.btnSendEmail = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pbEmail = New System.Windows.Forms.ProgressBar
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSending
        '
        Me.lblSending.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSending.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSending.Location = New System.Drawing.Point(16, 72)
        Me.lblSending.Name = "lblSending"
        Me.lblSending.Size = New System.Drawing.Size(268, 16)
        Me.lblSending.TabIndex = 0
        Me.lblSending.Text = "Emailing Report Card to Teacher.  Please wait...."
        Me.lblSending.Visible = False
        '
        'btnSendEmail
        '
        Me.btnSendEmail.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSendEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendEmail.Location = New System.Drawing.Point(16, 24)
        Me.btnSendEmail.Name = "btnSendEmail"
        Me.btnSendEmail.Size = New System.Drawing.Size(80, 23)
        Me.btnSendEmail.TabIndex = 1
        Me.btnSendEmail.Text = "Send"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.pbEmail)
        Me.GroupBox1.Controls.Add(Me.lblSending)
        Me.GroupBox1.Controls.Add(Me.btnSendEmail)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 144)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Email Report Card"
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(112, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 32)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Click the Send button to email your report card to your teacher."
        '
        'pbEmail
        '
        Me.pbEmail.Location = New System.Drawing.Point(16, 104)
        Me.pbEmail.Name = "pbEmail"
        Me.pbEmail.Size = New System.Drawing.Size(272, 23)
        Me.pbEmail.TabIndex = 2
        '
        'fclsEmail
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(338, 176)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "fclsEmail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AppName - Report Card"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
End Namespace
