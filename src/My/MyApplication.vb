Namespace My

    ' The application framework's start: the compiler's My template supplies Sub Main, which runs
    ' this class, and this class names the employee screen as the main form.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SyncServices2Tier.Form1
        End Sub

        ' An exception that nothing catches, such as a row the DataSet refuses or a server that does
        ' not answer, is shown, and the program goes on with its rows.
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            MessageBox.Show(e.Exception.Message)
            e.ExitApplication = False
        End Sub

    End Class

End Namespace
