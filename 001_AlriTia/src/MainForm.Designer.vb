<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.Group类别 = New System.Windows.Forms.GroupBox
        Me.PanelContent = New System.Windows.Forms.Panel
        Me.Check开关 = New System.Windows.Forms.CheckBox
        Me.Button立即更换 = New System.Windows.Forms.Button
        Me.Button取消 = New System.Windows.Forms.Button
        Me.Button保存设置 = New System.Windows.Forms.Button
        Me.Button浏览存储路径 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Text存储路径 = New System.Windows.Forms.TextBox
        Me.Button浏览 = New System.Windows.Forms.Button
        Me.TextFolder = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Text小时数Local = New System.Windows.Forms.TextBox
        Me.Option本地循环 = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Text小时数Web = New System.Windows.Forms.TextBox
        Me.Option网上下载 = New System.Windows.Forms.RadioButton
        Me.OpenDlg = New System.Windows.Forms.OpenFileDialog
        Me.Button取消本次更换 = New System.Windows.Forms.Button
        Me.PanelLeft.SuspendLayout()
        Me.PanelContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelLeft
        '
        Me.PanelLeft.BackColor = System.Drawing.Color.Transparent
        Me.PanelLeft.Controls.Add(Me.Group类别)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(161, 349)
        Me.PanelLeft.TabIndex = 1
        '
        'Group类别
        '
        Me.Group类别.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Group类别.BackColor = System.Drawing.Color.Transparent
        Me.Group类别.Location = New System.Drawing.Point(9, 9)
        Me.Group类别.Name = "Group类别"
        Me.Group类别.Size = New System.Drawing.Size(146, 336)
        Me.Group类别.TabIndex = 1
        Me.Group类别.TabStop = False
        Me.Group类别.Text = "选择你喜欢的图片类别"
        '
        'PanelContent
        '
        Me.PanelContent.BackColor = System.Drawing.Color.Transparent
        Me.PanelContent.Controls.Add(Me.Button取消本次更换)
        Me.PanelContent.Controls.Add(Me.Check开关)
        Me.PanelContent.Controls.Add(Me.Button立即更换)
        Me.PanelContent.Controls.Add(Me.Button取消)
        Me.PanelContent.Controls.Add(Me.Button保存设置)
        Me.PanelContent.Controls.Add(Me.Button浏览存储路径)
        Me.PanelContent.Controls.Add(Me.Label3)
        Me.PanelContent.Controls.Add(Me.Text存储路径)
        Me.PanelContent.Controls.Add(Me.Button浏览)
        Me.PanelContent.Controls.Add(Me.TextFolder)
        Me.PanelContent.Controls.Add(Me.Label2)
        Me.PanelContent.Controls.Add(Me.Text小时数Local)
        Me.PanelContent.Controls.Add(Me.Option本地循环)
        Me.PanelContent.Controls.Add(Me.Label1)
        Me.PanelContent.Controls.Add(Me.Text小时数Web)
        Me.PanelContent.Controls.Add(Me.Option网上下载)
        Me.PanelContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContent.Location = New System.Drawing.Point(161, 0)
        Me.PanelContent.Name = "PanelContent"
        Me.PanelContent.Size = New System.Drawing.Size(310, 349)
        Me.PanelContent.TabIndex = 2
        '
        'Check开关
        '
        Me.Check开关.AutoSize = True
        Me.Check开关.Checked = True
        Me.Check开关.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check开关.Location = New System.Drawing.Point(16, 22)
        Me.Check开关.Name = "Check开关"
        Me.Check开关.Size = New System.Drawing.Size(120, 16)
        Me.Check开关.TabIndex = 14
        Me.Check开关.Text = "开启自动换图功能"
        Me.Check开关.UseVisualStyleBackColor = True
        '
        'Button立即更换
        '
        Me.Button立即更换.Location = New System.Drawing.Point(69, 238)
        Me.Button立即更换.Margin = New System.Windows.Forms.Padding(1)
        Me.Button立即更换.Name = "Button立即更换"
        Me.Button立即更换.Size = New System.Drawing.Size(171, 23)
        Me.Button立即更换.TabIndex = 13
        Me.Button立即更换.Text = "立即更换一张壁纸"
        Me.Button立即更换.UseVisualStyleBackColor = True
        '
        'Button取消
        '
        Me.Button取消.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button取消.Location = New System.Drawing.Point(165, 303)
        Me.Button取消.Name = "Button取消"
        Me.Button取消.Size = New System.Drawing.Size(75, 23)
        Me.Button取消.TabIndex = 12
        Me.Button取消.Text = "关闭"
        Me.Button取消.UseVisualStyleBackColor = True
        '
        'Button保存设置
        '
        Me.Button保存设置.Location = New System.Drawing.Point(69, 303)
        Me.Button保存设置.Name = "Button保存设置"
        Me.Button保存设置.Size = New System.Drawing.Size(75, 23)
        Me.Button保存设置.TabIndex = 11
        Me.Button保存设置.Text = "保存设置"
        Me.Button保存设置.UseVisualStyleBackColor = True
        '
        'Button浏览存储路径
        '
        Me.Button浏览存储路径.Location = New System.Drawing.Point(231, 111)
        Me.Button浏览存储路径.Name = "Button浏览存储路径"
        Me.Button浏览存储路径.Size = New System.Drawing.Size(66, 23)
        Me.Button浏览存储路径.TabIndex = 10
        Me.Button浏览存储路径.Text = "浏览..."
        Me.Button浏览存储路径.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(33, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(209, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "从网上下载的图片存储在下面路径中："
        '
        'Text存储路径
        '
        Me.Text存储路径.Location = New System.Drawing.Point(33, 113)
        Me.Text存储路径.Name = "Text存储路径"
        Me.Text存储路径.Size = New System.Drawing.Size(192, 21)
        Me.Text存储路径.TabIndex = 8
        '
        'Button浏览
        '
        Me.Button浏览.Location = New System.Drawing.Point(231, 188)
        Me.Button浏览.Name = "Button浏览"
        Me.Button浏览.Size = New System.Drawing.Size(66, 23)
        Me.Button浏览.TabIndex = 7
        Me.Button浏览.Text = "浏览..."
        Me.Button浏览.UseVisualStyleBackColor = True
        '
        'TextFolder
        '
        Me.TextFolder.Location = New System.Drawing.Point(33, 190)
        Me.TextFolder.Name = "TextFolder"
        Me.TextFolder.Size = New System.Drawing.Size(192, 21)
        Me.TextFolder.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(115, 166)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(185, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "小时在以下文件夹中换一张壁纸："
        '
        'Text小时数Local
        '
        Me.Text小时数Local.Location = New System.Drawing.Point(69, 163)
        Me.Text小时数Local.Name = "Text小时数Local"
        Me.Text小时数Local.Size = New System.Drawing.Size(40, 21)
        Me.Text小时数Local.TabIndex = 4
        Me.Text小时数Local.Text = "24"
        Me.Text小时数Local.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Option本地循环
        '
        Me.Option本地循环.AutoSize = True
        Me.Option本地循环.Location = New System.Drawing.Point(16, 164)
        Me.Option本地循环.Name = "Option本地循环"
        Me.Option本地循环.Size = New System.Drawing.Size(47, 16)
        Me.Option本地循环.TabIndex = 3
        Me.Option本地循环.Text = "每隔"
        Me.Option本地循环.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(117, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "小时从网上换一张壁纸"
        '
        'Text小时数Web
        '
        Me.Text小时数Web.Location = New System.Drawing.Point(71, 62)
        Me.Text小时数Web.Name = "Text小时数Web"
        Me.Text小时数Web.Size = New System.Drawing.Size(40, 21)
        Me.Text小时数Web.TabIndex = 1
        Me.Text小时数Web.Text = "24"
        Me.Text小时数Web.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Option网上下载
        '
        Me.Option网上下载.AutoSize = True
        Me.Option网上下载.Location = New System.Drawing.Point(18, 63)
        Me.Option网上下载.Name = "Option网上下载"
        Me.Option网上下载.Size = New System.Drawing.Size(47, 16)
        Me.Option网上下载.TabIndex = 0
        Me.Option网上下载.Text = "每隔"
        Me.Option网上下载.UseVisualStyleBackColor = True
        '
        'Button取消本次更换
        '
        Me.Button取消本次更换.Location = New System.Drawing.Point(69, 263)
        Me.Button取消本次更换.Margin = New System.Windows.Forms.Padding(1)
        Me.Button取消本次更换.Name = "Button取消本次更换"
        Me.Button取消本次更换.Size = New System.Drawing.Size(171, 23)
        Me.Button取消本次更换.TabIndex = 15
        Me.Button取消本次更换.Text = "取消本次更换"
        Me.Button取消本次更换.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AcceptButton = Me.Button保存设置
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.Button取消
        Me.ClientSize = New System.Drawing.Size(471, 349)
        Me.Controls.Add(Me.PanelContent)
        Me.Controls.Add(Me.PanelLeft)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "桌面壁纸自动更换设置"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.PanelLeft.ResumeLayout(False)
        Me.PanelContent.ResumeLayout(False)
        Me.PanelContent.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents Group类别 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelContent As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text小时数Local As System.Windows.Forms.TextBox
    Friend WithEvents Option本地循环 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text小时数Web As System.Windows.Forms.TextBox
    Friend WithEvents Option网上下载 As System.Windows.Forms.RadioButton
    Friend WithEvents TextFolder As System.Windows.Forms.TextBox
    Friend WithEvents Button浏览 As System.Windows.Forms.Button
    Friend WithEvents OpenDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button浏览存储路径 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Text存储路径 As System.Windows.Forms.TextBox
    Friend WithEvents Button保存设置 As System.Windows.Forms.Button
    Friend WithEvents Button取消 As System.Windows.Forms.Button
    Friend WithEvents Button立即更换 As System.Windows.Forms.Button
    Friend WithEvents Check开关 As System.Windows.Forms.CheckBox
    Friend WithEvents Button取消本次更换 As System.Windows.Forms.Button

End Class
