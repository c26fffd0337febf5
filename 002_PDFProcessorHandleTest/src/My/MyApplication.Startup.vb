' Marks the process DPI-aware on Windows NT 6 or later, then sets the startup main form.
Namespace My
Partial Class MyApplication
    Public Declare Function SetProcessDPIAware Lib "user32.dll" () As Boolean

    Protected Overrides Sub OnCreateMainForm()
        ' SetProcessDPIAware exists only from NT 6 onward, so older systems skip the call.
        If Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso Environment.OSVersion.Version.Major >= 6 Then
            SetProcessDPIAware()
        End If
        Me.MainForm = My.Forms.MainForm
    End Sub
End Class
End Namespace
