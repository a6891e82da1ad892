Module Main
    ''' <summary>
    ''' The Init section, currently only a Main() function
    ''' </summary>
    <STAThread()>
    Function Main() As Integer
        Dim StupWiz As New IxvoRia.SharedLibrary.fclsSetupWizard

        ' Blocks until the wizard form closes.
        Application.Run(StupWiz)
        ' Any result other than OK yields -1.
        If StupWiz.DialogResult = DialogResult.OK Then
            Return 0
        Else
            Return -1
        End If
    End Function
End Module
