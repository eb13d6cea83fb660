' Routes a file path given on the command line: the first launch stores its first argument in
' gSetupPath, while a later launch passes its first argument to the already running main form.
Namespace My
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

            ' check command line arguments
            If e.CommandLine.Count > 0 Then
                gSetupPath = e.CommandLine(0)
            End If

        End Sub

        Private Sub MyApplication_StartupNextInstance(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            ' check command line arguments
            If e.CommandLine.Count > 0 Then
                Dim f As String = e.CommandLine(0)
                ' Only the first argument is used and the rest are ignored; MainForm must be a
                ' FormMain or this cast throws.
                CType(Me.MainForm, FormMain).OpenFileCmdLine(f)
                e.BringToForeground = True
            End If
        End Sub


    End Class
End Namespace
