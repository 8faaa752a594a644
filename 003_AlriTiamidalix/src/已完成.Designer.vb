<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 已完成
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label说明 = New System.Windows.Forms.Label()
        Me.Button完成 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label说明
        '
        Me.Label说明.AutoSize = True
        Me.Label说明.Location = New System.Drawing.Point(32, 134)
        Me.Label说明.Name = "Label说明"
        Me.Label说明.Size = New System.Drawing.Size(191, 12)
        Me.Label说明.TabIndex = 0
        Me.Label说明.Text = "桌面壁纸自动更换软件已安装完成。"
        '
        'Button完成
        '
        Me.Button完成.Location = New System.Drawing.Point(353, 343)
        Me.Button完成.Name = "Button完成"
        Me.Button完成.Size = New System.Drawing.Size(75, 23)
        Me.Button完成.TabIndex = 1
        Me.Button完成.Text = "完成"
        Me.Button完成.UseVisualStyleBackColor = True
        '
        '已完成
        '
        Me.AcceptButton = Me.Button完成
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(491, 378)
        Me.Controls.Add(Me.Button完成)
        Me.Controls.Add(Me.Label说明)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MinimizeBox = False
        Me.Name = "已完成"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "已完成"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label说明 As System.Windows.Forms.Label
    Friend WithEvents Button完成 As System.Windows.Forms.Button
End Class
