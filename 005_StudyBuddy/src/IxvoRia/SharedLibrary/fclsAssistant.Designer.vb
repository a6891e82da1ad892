Namespace IxvoRia.SharedLibrary
Partial Class fclsAssistant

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnUsers As System.Windows.Forms.Button
    Friend WithEvents btnAssign As System.Windows.Forms.Button
    Friend WithEvents btnBuilder As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnUsers = New System.Windows.Forms.Button
        Me.btnAssign = New System.Windows.Forms.Button
        Me.btnBuilder = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnUsers
        '
        Me.btnUsers.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUsers.Location = New System.Drawing.Point(16, 16)
        Me.btnUsers.Name = "btnUsers"
        Me.btnUsers.Size = New System.Drawing.Size(200, 32)
        Me.btnUsers.TabIndex = 0
        Me.btnUsers.Text = "Students and Teachers"
        '
        'btnAssign
        '
        Me.btnAssign.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAssign.Location = New System.Drawing.Point(16, 56)
        Me.btnAssign.Name = "btnAssign"
        Me.btnAssign.Size = New System.Drawing.Size(200, 32)
        Me.btnAssign.TabIndex = 1
        Me.btnAssign.Text = "Assign a TestName"
        '
        'btnBuilder
        '
        Me.btnBuilder.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBuilder.Location = New System.Drawing.Point(16, 96)
        Me.btnBuilder.Name = "btnBuilder"
        Me.btnBuilder.Size = New System.Drawing.Size(200, 32)
        Me.btnBuilder.TabIndex = 2
        Me.btnBuilder.Text = "ModuleNames and TestNames"
        '
        'fclsAssistant
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(232, 144)
        Me.Controls.Add(Me.btnBuilder)
        Me.Controls.Add(Me.btnAssign)
        Me.Controls.Add(Me.btnUsers)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "fclsAssistant"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AppName - Teacher's Assistant"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
