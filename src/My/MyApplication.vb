Namespace My

    ' The application framework's start: the compiler's My template supplies Sub Main, which runs
    ' this class, and this class names the employee screen as the main form.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SyncServices2Tier.Form1
        End Sub

    End Class

End Namespace
