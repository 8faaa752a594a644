Namespace My

    ' The start of the settings program: MainForm is the main form, and the program ends when it
    ' closes.
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New MainForm
            ' Load sets ShowInTaskbar too; under Mono that recreates the window and the category
            ' boxes added in Shown never appear, so the window mode gets it before Load.
            If Me.CommandLineArgs.Count = 0 Then
                Me.MainForm.ShowInTaskbar = True
            End If
        End Sub

        ' The command-line modes close MainForm in Load; under Mono the run then throws
        ' ObjectDisposedException, where the .NET Framework just ends. That run ends normally.
        Protected Overrides Sub OnRun()
            Try
                MyBase.OnRun()
            Catch ex As ObjectDisposedException When Me.MainForm Is Nothing OrElse Me.MainForm.IsDisposed
            End Try
        End Sub
    End Class
End Namespace
