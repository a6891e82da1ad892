Namespace StudyBuddy.SharedLibrary
Partial Class fclsTestVerifyFailure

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

    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblTestName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTestVersion As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lvVerifyFailures As System.Windows.Forms.ListView
    Friend WithEvents Problem As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fix As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnOk = New System.Windows.Forms.Button
        Me.lblTestName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblTestVersion = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lvVerifyFailures = New System.Windows.Forms.ListView
        Me.Problem = New System.Windows.Forms.ColumnHeader
        Me.Fix = New System.Windows.Forms.ColumnHeader
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOk.Location = New System.Drawing.Point(464, 280)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(80, 23)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "Ok"
        '
        'lblTestName
        '
        Me.lblTestName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTestName.Location = New System.Drawing.Point(104, 64)
        Me.lblTestName.Name = "lblTestName"
        Me.lblTestName.Size = New System.Drawing.Size(440, 24)
        Me.lblTestName.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(528, 24)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Some problems were found with the Test."
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Test Name:"
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(16, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Version:"
        '
        'lblTestVersion
        '
        Me.lblTestVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTestVersion.Location = New System.Drawing.Point(104, 88)
        Me.lblTestVersion.Name = "lblTestVersion"
        Me.lblTestVersion.Size = New System.Drawing.Size(440, 24)
        Me.lblTestVersion.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(16, 240)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(528, 24)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Please correct any errors prior to uploading a Test."
        '
        'lvVerifyFailures
        '
        Me.lvVerifyFailures.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Problem, Me.Fix})
        Me.lvVerifyFailures.GridLines = True
        Me.lvVerifyFailures.Location = New System.Drawing.Point(16, 128)
        Me.lvVerifyFailures.MultiSelect = False
        Me.lvVerifyFailures.Name = "lvVerifyFailures"
        Me.lvVerifyFailures.Size = New System.Drawing.Size(528, 97)
        Me.lvVerifyFailures.TabIndex = 9
        Me.lvVerifyFailures.View = System.Windows.Forms.View.Details
        '
        'Problem
        '
        Me.Problem.Text = "Problem"
        Me.Problem.Width = 312
        '
        'Fix
        '
        Me.Fix.Text = "Suggested Fix"
        Me.Fix.Width = 212
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnOk)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lvVerifyFailures)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblTestVersion)
        Me.GroupBox1.Controls.Add(Me.lblTestName)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 320)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Test Problems"
        '
        'fclsTestVerifyFailure
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(594, 352)
        Me.Controls.Add(Me.GroupBox1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fclsTestVerifyFailure"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AppName - Test Verification Failed"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
