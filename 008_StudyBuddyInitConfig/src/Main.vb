Module Main
    ''' <summary>
    ''' The Init section, currently only a Main() function
    ''' </summary>
    <STAThread()>
    Function Main() As Integer
        Dim setupWizard As New IxvoRia.SharedLibrary.fclsSetupWizard

        ' Blocks until the wizard form closes.
        Application.Run(setupWizard)
        ' Any result other than OK yields -1.
        If setupWizard.DialogResult = DialogResult.OK Then
            Return 0
        Else
            Return -1
        End If
    End Function
End Module
