Partial Class AnswerControlOut
    Inherits System.Windows.Forms.Panel

    Private components As System.ComponentModel.IContainer

    'Panel overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'AnswerControlOut
        '
        Me.Name = "AnswerControlOut"
        Me.Size = New System.Drawing.Size(324, 166)
        Me.BackColor = System.Drawing.Color.Transparent

    End Sub

End Class
