' Opens the first command-line argument as a file through FormMain.OpenFileMdiChild, both at first
' launch and when a later launch passes its arguments to the running instance.
Namespace My
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' The file named on the command line is opened once the main window is shown.
            If e.CommandLine.Count > 0 Then
                Dim file = e.CommandLine(0)
                AddHandler FormMain.Shown, Sub() FormMain.OpenFileMdiChild(file)
            End If
        End Sub

        Private Sub MyApplication_StartupNextInstance(sender As Object, e As ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            If e.CommandLine.Count > 0 Then
                Dim file = e.CommandLine(0)
                ' Nothing is opened if a FormRecord already has this same path or if any
                ' DlgPreview is open.
                For Each frm As Form In Application.OpenForms
                    Dim recordForm = TryCast(frm, FormRecord)
                    If Not recordForm Is Nothing Then
                        If recordForm.FilePath = file Then
                            Exit Sub
                        End If
                    ElseIf TypeOf frm Is DlgPreview Then
                        Exit Sub
                    End If
                Next
                ' Reached only when no open form matched, so each path is opened at most once.
                FormMain.OpenFileMdiChild(file)
                ' This is set only after a file was opened.
                e.BringToForeground = True
            End If
        End Sub
    End Class
End Namespace
