Namespace StudyBuddy.SharedLibrary
Partial Class fclsAbout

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
    Friend WithEvents picSplash As System.Windows.Forms.PictureBox
    Friend WithEvents lblAppName As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblPatent As System.Windows.Forms.Label
    Friend WithEvents lblCredits As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents tmrSplash As System.Windows.Forms.Timer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.picSplash = New System.Windows.Forms.PictureBox
        Me.lblAppName = New System.Windows.Forms.Label
        Me.lblCompany = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.lblPatent = New System.Windows.Forms.Label
        Me.lblCredits = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.tmrSplash = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'picSplash
        '
        Me.picSplash.Location = New System.Drawing.Point(16, 16)
        Me.picSplash.Name = "picSplash"
        Me.picSplash.Size = New System.Drawing.Size(400, 240)
        Me.picSplash.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSplash.TabIndex = 0
        Me.picSplash.TabStop = False
        '
        'lblAppName
        '
        Me.lblAppName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppName.Location = New System.Drawing.Point(16, 264)
        Me.lblAppName.Name = "lblAppName"
        Me.lblAppName.Size = New System.Drawing.Size(400, 24)
        Me.lblAppName.TabIndex = 1
        Me.lblAppName.Text = "AppName"
        Me.lblAppName.UseMnemonic = False
        '
        'lblCompany
        '
        Me.lblCompany.Location = New System.Drawing.Point(16, 292)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(400, 16)
        Me.lblCompany.TabIndex = 2
        Me.lblCompany.Text = "CompanyName"
        Me.lblCompany.UseMnemonic = False
        '
        'lblCopyright
        '
        Me.lblCopyright.Location = New System.Drawing.Point(16, 312)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(400, 16)
        Me.lblCopyright.TabIndex = 3
        Me.lblCopyright.Text = "Copyright"
        Me.lblCopyright.UseMnemonic = False
        '
        'lblPatent
        '
        Me.lblPatent.Location = New System.Drawing.Point(16, 332)
        Me.lblPatent.Name = "lblPatent"
        Me.lblPatent.Size = New System.Drawing.Size(400, 16)
        Me.lblPatent.TabIndex = 4
        Me.lblPatent.Text = "Patent"
        Me.lblPatent.UseMnemonic = False
        '
        'lblCredits
        '
        Me.lblCredits.Location = New System.Drawing.Point(16, 352)
        Me.lblCredits.Name = "lblCredits"
        Me.lblCredits.Size = New System.Drawing.Size(400, 16)
        Me.lblCredits.TabIndex = 5
        Me.lblCredits.Text = "BetaTesterCredits"
        Me.lblCredits.UseMnemonic = False
        '
        'btnOk
        '
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOk.Location = New System.Drawing.Point(336, 376)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(80, 23)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "Ok"
        '
        'tmrSplash
        '
        Me.tmrSplash.Interval = 3000
        '
        'fclsAbout
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(432, 408)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblCredits)
        Me.Controls.Add(Me.lblPatent)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.lblAppName)
        Me.Controls.Add(Me.picSplash)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fclsAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About AppName"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
