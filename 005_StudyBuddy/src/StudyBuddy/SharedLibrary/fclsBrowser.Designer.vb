Namespace StudyBuddy.SharedLibrary

    Partial Class fclsBrowser

        'Form overrides dispose to clean up the component list.
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        Friend WithEvents webClient As System.Net.WebClient
        Friend WithEvents awbBrowser As AxSHDocVw.AxWebBrowser
        Friend WithEvents btnExit As System.Windows.Forms.Button
        Friend WithEvents webBrowser As AxSHDocVw.AxWebBrowser

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(fclsBrowser))
            Me.webClient = New System.Net.WebClient
            Me.btnExit = New System.Windows.Forms.Button
            Me.webBrowser = New AxSHDocVw.AxWebBrowser
            CType(Me.webBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'webClient
            '
            Me.webClient.BaseAddress = ""
            Me.webClient.Credentials = Nothing
            '
            'btnExit
            '
            Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnExit.Location = New System.Drawing.Point(696, 528)
            Me.btnExit.Name = "btnExit"
            Me.btnExit.Size = New System.Drawing.Size(80, 23)
            Me.btnExit.TabIndex = 1
            Me.btnExit.Text = "Exit"
            '
            'webBrowser
            '
            Me.webBrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.webBrowser.Enabled = True
            Me.webBrowser.Location = New System.Drawing.Point(16, 16)
            Me.webBrowser.OcxState = CType(resources.GetObject("webBrowser.OcxState"), System.Windows.Forms.AxHost.State)
            Me.webBrowser.Size = New System.Drawing.Size(760, 496)
            Me.webBrowser.TabIndex = 2
            '
            'fclsBrowser
            '
            Me.AcceptButton = Me.btnExit
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(794, 568)
            Me.ControlBox = False
            Me.Controls.Add(Me.webBrowser)
            Me.Controls.Add(Me.btnExit)
            Me.ForeColor = System.Drawing.Color.Black
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
            Me.Name = "fclsBrowser"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "AppName - Web Hint"
            Me.TopMost = True
            CType(Me.webBrowser, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

    End Class
End Namespace
