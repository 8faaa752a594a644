Namespace My

    ' The start of the wizard: 进度 is the main form. It opens 已完成 and closes itself, so the
    ' wizard ends when all its forms have closed.
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New 进度
            ' 取消's Application.Exit closes 进度 while its install loop runs; under Mono that loop's
            ' DoEvents takes the quit message, so the wizard would go on. End in FormClosing hangs
            ' (Application.Exit still holds its forms), so the wizard ends when the loop is idle again.
            AddHandler Me.MainForm.FormClosing, Sub(sender As Object, e As FormClosingEventArgs)
                                                   If e.CloseReason = CloseReason.ApplicationExitCall Then
                                                       AddHandler Windows.Forms.Application.Idle, Sub() End
                                                   End If
                                               End Sub
        End Sub
    End Class
End Namespace
