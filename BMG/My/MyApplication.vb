Imports CustomExceptionHandler

Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' The application framework raises this for exceptions nothing else caught;
        ''' e.ExitApplication decides whether the tool then closes.
        ''' </summary>
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Dim handler As CustomExceptionHandler.UserExceptionForm = New UserExceptionForm("An unexpected error has occurred. You should be able to ignore this message.", e.Exception)
            ' Stops only in a debugger already attached; a user's machine goes straight to the dialog.
            If System.Diagnostics.Debugger.IsAttached Then System.Diagnostics.Debugger.Break()

            'Based on button clicked update the e properties
            Select Case handler.ShowDialog()

                Case DialogResult.Cancel
                    e.ExitApplication = True
                    ' Under Mono the framework's exit, made from inside a dialog's message loop,
                    ' closes every form but leaves the main loop waiting, so the tool ends here,
                    ' saving the settings (the recent files) as the framework's shutdown would.
                    If SaveMySettingsOnExit Then My.Settings.Save()
                    End

                ' Only Ignore keeps the tool running.
                Case DialogResult.Ignore
                    e.ExitApplication = False

            End Select
            handler.Dispose()
        End Sub
    End Class
End Namespace
