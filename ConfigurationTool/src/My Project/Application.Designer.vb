Namespace My

    ' Starts the program on its main window.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ConfigurationTool.frmConfigurationTool
        End Sub

    End Class

End Namespace
