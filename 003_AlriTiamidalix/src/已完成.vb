''' <summary>
''' The wizard's finish page; its 完成 button closes the form.
''' </summary>
Public Class 已完成

    Private Sub Button完成_Click(sender As Object, e As EventArgs) Handles Button完成.Click
        Me.Close()
    End Sub
End Class
