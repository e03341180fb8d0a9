Namespace My

    ' The VB application framework's startup: My.Application shows this form and ends the program
    ' when it closes.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.LZNV_SDK_DLL_VB_NET_DEMO_Client_App.LZNV_DemoApp_VB_NET_ClientForm_x64
        End Sub
    End Class
End Namespace
