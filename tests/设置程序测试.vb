Imports System.Reflection
Imports 设置 = AlriTia.桌面壁纸自动更换.桌面壁纸更换设置

' The settings program's jobs, through MainForm as the program joins it.
Public Class 设置程序测试
    Implements IDisposable

    ''' <summary>
    ''' The web service is declared first because its constructor repoints the clients MainForm uses
    ''' before the window is built.
    ''' </summary>
    Private ReadOnly 网络服务 As New 网络服务替身
    Private ReadOnly 窗口 As New 设置.MainForm

    Public Sub New()
        ' Deletes the wallpaper record, so an earlier test's wallpaper cannot satisfy a check.
        File.Delete(壁纸记录)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        窗口.Dispose()
        网络服务.Dispose()
    End Sub

    ' Shows the window and waits until Shown has built the category boxes and the background thread
    ' has rewritten <Classes> from the web service (旧分类 is not one of its categories).
    Private Sub 打开窗口(ByVal 下载开关 As String, ByVal 下载路径 As String, ByVal 循环路径 As String, ByVal 类别 As String)
        写入设置(程序目录, 下载开关, 下载路径, 循环路径, 类别 & "<Class Name=""旧分类"" Checked=""False"" />")
        窗口.Show()
        ' A filled Group类别 and a missing 旧分类 together show that both Shown and the background
        ' update have finished.
        Assert.True(等待(Function() 窗口.Group类别.Controls.Count > 0 AndAlso 分类已更新(程序目录)))
    End Sub

    Private Function 分类已更新(ByVal 目录 As String) As Boolean
        Try
            Return 读取设置(目录).SelectNodes("//Class[@Name='旧分类']").Count = 0
        Catch ex As Xml.XmlException
            Return False
        End Try
    End Function

    <Fact>
    Public Sub 启动后读取设置并更新分类列表()
        ' The copy has its own folder, so its {APP} paths and Setting.xml leave the shared folder
        ' alone.
        Dim 目录 As String = 复制设置程序(网络服务.地址)
        写入设置(目录, "0", "{APP}\Download\", "{APP}\Cycle", "<Class Name=""动漫"" Checked=""True"" /><Class Name=""旧分类"" Checked=""True"" />")
        写入图片(Path.Combine(目录, "Show.bmp"))
        ' With no arguments, the program runs in window mode.
        Dim 进程 As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(目录, "桌面壁纸更换设置.exe") & """") With {.UseShellExecute = False})
        Try
            Assert.True(等待(Function() File.Exists(Path.Combine(目录, "ShowOri.bmp")) AndAlso 分类已更新(目录)))
            ' A process still running means the window stayed open.
            Assert.False(进程.HasExited)
        Finally
            进程.Kill()
        End Try
        Dim 文档 As Xml.XmlDocument = 读取设置(目录)
        ' CurrentUser is filled with the logged-on user's name.
        Assert.Equal(My.User.Name, 文档.DocumentElement.GetAttribute("CurrentUser"))
        ' 旧分类 is dropped even though it was checked, 动漫 keeps its check, and 风景, new from the web
        ' service, is unchecked.
        Assert.Equal({"风景=False", "动漫=True"}, 文档.SelectNodes("//Class").Cast(Of Xml.XmlElement).Select(Function(e) e.GetAttribute("Name") & "=" & e.GetAttribute("Checked")))
        ' The user name is also written to the registry value User under HKCU\Software\AutoPic.
        Assert.Equal(My.User.Name, My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\AutoPic", "User", ""))
    End Sub

    ' The category list is asked for in the background; without the web service the window stays.
    <Fact>
    Public Sub 网络服务不通时窗口照常打开()
        Dim 目录 As String = 复制设置程序(网络服务.地址)
        写入设置(目录, "0", "{APP}\Download\", "{APP}\Cycle", "<Class Name=""风景"" Checked=""True"" />")
        网络服务.Dispose()
        Dim 进程 As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(目录, "桌面壁纸更换设置.exe") & """") With {.UseShellExecute = False})
        Try
            ' The user name in Setting.xml shows the program has started and saved.
            Assert.True(等待(Function() File.ReadAllText(Path.Combine(目录, "Setting.xml")).Contains(My.User.Name)))
            ' Waits three seconds for the failing background request to end; the window must still
            ' be up afterwards.
            Threading.Thread.Sleep(3000)
            Assert.False(进程.HasExited)
        Finally
            If Not 进程.HasExited Then 进程.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub 窗口显示设置()
        打开窗口("1", "{APP}\Download\", "{APP}\Cycle", "<Class Name=""风景"" Checked=""False"" /><Class Name=""动漫"" Checked=""True"" />")
        ' DownloadSwitch 1 selects the local cycle.
        Assert.True(窗口.Option本地循环.Checked)
        ' {APP} expands to the program folder with a backslash.
        Assert.Equal(程序目录 & "\Download\", 窗口.Text存储路径.Text)
        Assert.Equal(程序目录 & "\Cycle", 窗口.TextFolder.Text)
        Assert.Equal("24", 窗口.Text小时数Web.Text)
        Assert.Equal("12", 窗口.Text小时数Local.Text)
        Assert.True(窗口.Check开关.Checked)
        ' The boxes show Setting.xml as read when the window opened, 旧分类 included; the background
        ' update rewrites the file, not these boxes.
        Assert.Equal({"风景=False", "动漫=True", "旧分类=False"}, 窗口.Group类别.Controls.Cast(Of CheckBox).Select(Function(c) c.Text & "=" & c.Checked))
    End Sub

    <Fact>
    Public Sub 小时数只接受数字和退格()
        ' The private handler is called directly for each character: a letter, a minus, a dot, a
        ' digit and backspace (ChrW(8)).
        Dim 按键 As MethodInfo = 私有方法(GetType(设置.MainForm), "Text小时数_KeyPress")
        For Each 字符 As Char In "a-.8" & ChrW(8)
            Dim e As New KeyPressEventArgs(字符)
            按键.Invoke(窗口, {窗口.Text小时数Web, e})
            ' Handled set to True rejects the key. For example, '8' and ChrW(8) give False, while
            ' '.' gives True.
            Assert.Equal(Not (Char.IsDigit(字符) OrElse 字符 = ChrW(8)), e.Handled)
        Next
    End Sub

    <Fact>
    Public Sub 浏览取所选文件的文件夹()
        ' The picture sits in a folder named 选中, and the browse buttons are expected to take that
        ' folder.
        Dim 图片 As String = 写入图片(Path.Combine(临时目录(), "选中", "x.bmp"))
        打开窗口("0", "{APP}\Download\", "{APP}\Cycle", "<Class Name=""风景"" Checked=""True"" />")
        For Each 按钮 As Button In {窗口.Button浏览, 窗口.Button浏览存储路径}
            ' Both buttons open OpenDlg modally. A timer on this thread fills in the file name and
            ' presses the dialog's open button while it runs.
            Dim 定时器 As New Timer With {.Interval = 200}
            AddHandler 定时器.Tick, Sub()
                                      定时器.Stop()
                                      ' Private FileDialog fields, read by reflection: the file
                                      ' name box and the open button.
                                      Dim 字段 = Function(名称 As String) GetType(FileDialog).GetField(名称, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(窗口.OpenDlg)
                                      CType(字段("fileNameComboBox"), ComboBox).Text = 图片
                                      CType(字段("openSaveButton"), Button).PerformClick()
                                  End Sub
            定时器.Start()
            按钮.PerformClick()
            定时器.Dispose()
        Next
        Assert.Equal(Path.GetDirectoryName(图片), 窗口.TextFolder.Text)
        ' The download path gets a trailing backslash; the cycle folder does not.
        Assert.Equal(Path.GetDirectoryName(图片) & "\", 窗口.Text存储路径.Text)
        ' Saved, the chosen folder holds the category folders that the downloads go into.
        窗口.Button保存设置.PerformClick()
        窗口.Button立即更换.PerformClick()
        ' 风景 is the only checked category, so its a.bmp is downloaded into the chosen folder.
        Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(图片), "风景", "a.bmp")))
    End Sub

    <Fact>
    Public Sub 保存设置写入Setting_xml()
        打开窗口("0", "{APP}\Download\", "{APP}\Cycle", "<Class Name=""风景"" Checked=""True"" /><Class Name=""动漫"" Checked=""False"" />")
        窗口.Check开关.Checked = False
        窗口.Option本地循环.Checked = True
        窗口.Text存储路径.Text = 程序目录 & "\图片\"
        窗口.TextFolder.Text = "/其他/循环"
        窗口.Text小时数Web.Text = "3"
        窗口.Text小时数Local.Text = "5"
        For Each 框 As CheckBox In 窗口.Group类别.Controls
            框.Checked = (框.Text = "动漫")
        Next
        窗口.Button保存设置.PerformClick()
        Dim 根 As Xml.XmlElement = 读取设置(程序目录).DocumentElement
        ' Saving turns the program folder back into {APP} and writes DownloadSwitch 1 for the
        ' local cycle. A path outside the folder stays as typed.
        Assert.Equal({"False", "1", "{APP}\图片\", "/其他/循环", "3", "5"}, {"Start", "DownloadSwitch", "DownloadPath", "CyclePath", "TimeFromWeb", "TimeFromLocal"}.Select(Function(a) 根.GetAttribute(a)))
        Assert.Equal({"风景=False", "动漫=True"}, 根.SelectNodes("//Class").Cast(Of Xml.XmlElement).Select(Function(e) e.GetAttribute("Name") & "=" & e.GetAttribute("Checked")))
    End Sub

    <Fact>
    Public Sub 一个类别都没选时不保存()
        打开窗口("0", "{APP}\Download\", "{APP}\Cycle", "<Class Name=""风景"" Checked=""False"" /><Class Name=""动漫"" Checked=""False"" />")
        窗口.Text小时数Web.Text = "3"
        ' The hours were edited, yet Setting.xml must stay byte-for-byte the same after OK
        ' dismisses the warning.
        Dim 之前 As String = File.ReadAllText(设置文件)
        ' Both categories are unchecked, so the warning must appear and its text must match
        ' exactly.
        Assert.Equal("至少应该选择一个图片类别。", 回答消息框(AddressOf 窗口.Button保存设置.PerformClick, DialogResult.OK))
        Assert.Equal(之前, File.ReadAllText(设置文件))
    End Sub

    <Fact>
    Public Sub 网上下载一张壁纸并设置()
        Dim 下载目录 As String = 临时目录()
        打开窗口("0", 下载目录 & "/", "", "<Class Name=""风景"" Checked=""True"" /><Class Name=""动漫"" Checked=""False"" />")
        窗口.Button立即更换.PerformClick()
        Dim 壁纸 As String = Path.Combine(下载目录, "风景", "a.bmp")
        Assert.Equal(File.ReadAllBytes(Path.Combine(网络服务.图片目录, "风景", "a.bmp")), File.ReadAllBytes(壁纸))
        ' The record mixes separators: DownloadPath ends in /, and the program adds the category
        ' and file with a backslash.
        Assert.Equal(下载目录 & "/风景\a.bmp", 读取壁纸记录())
        ' The button is enabled again once the change is done.
        Assert.True(窗口.Button立即更换.Enabled)
    End Sub

    <Fact>
    Public Sub 类别不是单个文件名时不下载()
        Dim 下载目录 As String = 临时目录()
        打开窗口("0", 下载目录 & "/", "", "<Class Name=""../风景"" Checked=""True"" />")
        窗口.Button立即更换.PerformClick()
        ' A category name containing ../ leads to nothing written in the download folder and no
        ' wallpaper set.
        Assert.Empty(Directory.GetFileSystemEntries(下载目录))
        Assert.Equal("", 读取壁纸记录())
    End Sub

    ' 坏's one picture is a link to nothing, so the web service names it and 下载壁纸 fails.
    <Fact>
    Public Sub 下载失败时不写文件也不设置()
        Directory.CreateDirectory(Path.Combine(网络服务.图片目录, "坏"))
        ' ln -s makes a link to a file that does not exist. The web service lists it as a picture
        ' but cannot read it.
        Process.Start("ln", "-s /不存在.bmp """ & Path.Combine(网络服务.图片目录, "坏", "a.bmp") & """").WaitForExit()
        Dim 下载目录 As String = 临时目录()
        打开窗口("0", 下载目录 & "/", "", "<Class Name=""坏"" Checked=""True"" />")
        窗口.Button立即更换.PerformClick()
        ' The 坏 folder must exist, since GetFiles throws otherwise, but it must hold no file.
        Assert.Empty(Directory.GetFiles(Path.Combine(下载目录, "坏")))
        Assert.Equal("", 读取壁纸记录())
        Assert.True(窗口.Button立即更换.Enabled)
    End Sub

    <Fact>
    Public Sub 本地循环换一张壁纸()
        Dim 循环目录 As String = 临时目录()
        File.WriteAllText(Path.Combine(循环目录, "Thumbs.db"), "")
        Dim 壁纸 As String = 写入图片(Path.Combine(循环目录, "子文件夹", "c.bmp"))
        打开窗口("1", "", 循环目录, "<Class Name=""风景"" Checked=""True"" />")
        窗口.Button立即更换.PerformClick()
        ' Here the change finishes inside the click, so the record is checked without waiting.
        Assert.Equal(壁纸, 读取壁纸记录())
    End Sub

    <Fact>
    Public Sub 取消本次更换恢复原壁纸()
        ' ShowOri.bmp is the kept original, and Show.bmp is an empty current picture.
        Dim 原壁纸 As String = 写入图片(Path.Combine(程序目录, "ShowOri.bmp"))
        File.WriteAllText(Path.Combine(程序目录, "Show.bmp"), "")
        窗口.Show()
        窗口.Button取消本次更换.PerformClick()
        Assert.Equal(程序目录 & "\ShowOri.bmp", 读取壁纸记录())
        ' Cancelling copies the original back over Show.bmp and sets ShowOri.bmp as the wallpaper.
        Assert.Equal(File.ReadAllBytes(原壁纸), File.ReadAllBytes(Path.Combine(程序目录, "Show.bmp")))
    End Sub

    <Fact>
    Public Sub 关闭窗口()
        窗口.Show()
        窗口.Button取消.PerformClick()
        ' Closing a modelessly shown form disposes it.
        Assert.True(窗口.IsDisposed)
    End Sub

    <Fact>
    Public Sub DownloadPicture向网络服务报到后退出()
        Dim 目录 As String = 复制设置程序(网络服务.地址)
        运行(Path.Combine(目录, "桌面壁纸更换设置.exe"), "DownloadPicture")
        Assert.False(File.Exists(Path.Combine(目录, "log.txt")))
        ' Asking as another caller lists this computer's entry, which shows the run reported to
        ' the web service.
        Assert.Contains(My.Computer.Name & "@127.0.0.1", 设置.Modu.网络服务.获取点对点图片代理服务器地址("测试", "测试", "127.0.0.2"))
    End Sub

    <Fact>
    Public Sub DownloadPicture失败时写日志()
        ' The web service is stopped first, so the report fails and the log records the exception
        ' type.
        Dim 目录 As String = 复制设置程序(网络服务.地址)
        网络服务.Dispose()
        运行(Path.Combine(目录, "桌面壁纸更换设置.exe"), "DownloadPicture")
        Assert.Contains("WebException", File.ReadAllText(Path.Combine(目录, "log.txt")))
    End Sub

    <Fact>
    Public Sub SetDesktopImage设置壁纸后退出()
        Dim 壁纸 As String = 写入图片(Path.Combine(临时目录(), "d.bmp"))
        运行(Path.Combine(程序目录, "桌面壁纸更换设置.exe"), "SetDesktopImage """ & 壁纸 & """")
        Assert.Equal(壁纸, 读取壁纸记录())
    End Sub
End Class
