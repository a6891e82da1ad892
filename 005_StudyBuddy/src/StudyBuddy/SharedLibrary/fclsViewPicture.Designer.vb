Namespace StudyBuddy.SharedLibrary
Partial Class fclsViewPicture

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
    Friend WithEvents picPicture As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.picPicture = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'picPicture
        '
        Me.picPicture.Location = New System.Drawing.Point(0, 0)
        Me.picPicture.Name = "picPicture"
        Me.picPicture.Size = New System.Drawing.Size(400, 300)
        Me.picPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPicture.TabIndex = 0
        Me.picPicture.TabStop = False
        '
        'fclsViewPicture
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.Add(Me.picPicture)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fclsViewPicture"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AppName - Picture"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
