Imports 向导 = AlriTia.midalix.浏览器.聚星飞华浏览器安装向导

' The setup wizard's jobs, through 进度 as the program joins it.
Public Class 安装向导测试
    Implements IDisposable

    ''' <summary>
    ''' The wizard's package folder, Inc, sits beside the programs, and each test fills it with
    ''' Files and 布署脚本.stp.
    ''' </summary>
    Private ReadOnly 安装包 As String = Path.Combine(程序目录, "Inc")
    ''' <summary>
    ''' After a 注册 entry, 按布署脚本安装 expects this file to hold the registered DLL's path. It is deleted
    ''' before each test, so an earlier run cannot satisfy that check.
    ''' </summary>
    Private ReadOnly 注册记录 As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "regsvr32.txt")
    ''' <summary>
    ''' Each test instance gets a fresh temp folder, so the installutil script's record never comes
    ''' from an earlier test.
    ''' </summary>
    Private ReadOnly 安装工具记录 As String = Path.Combine(临时目录(), "installutil.txt")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this resets the wizard's shared module state
    ''' (install folder and entry list) and rebuilds the package before every test.
    ''' </summary>
    Public Sub New()
        向导.安装路径 = 临时目录()
        向导.Files.Clear()
        File.Delete(注册记录)
        Directory.CreateDirectory(Path.Combine(安装包, "Files"))
        ' Each package file's content is its own name, so a copied file can be identified by
        ' reading it back.
        For Each 文件 As String In {"a.exe", "b.dll", "c.exe", "d.txt"}
            File.WriteAllText(Path.Combine(安装包, "Files", 文件), 文件)
        Next
        ' installutil.exe beside the wizard, here a script that records how it was called.
        File.WriteAllText(Path.Combine(程序目录, "installutil.exe"), "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" > '" & 安装工具记录 & "'" & vbLf)
        ' The script must be executable, or the wizard cannot start it as installutil.exe.
        Process.Start("chmod", "+x """ & Path.Combine(程序目录, "installutil.exe") & """").WaitForExit()
    End Sub

    ''' <summary>
    ''' Forms left open, such as the 已完成 page the wizard opens, would otherwise be found by later
    ''' tests through Application.OpenForms.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are copied to an array first, because disposing a form removes it from
        ' OpenForms during the loop.
        For Each 窗口 As Form In Application.OpenForms.Cast(Of Form).ToArray
            窗口.Dispose()
        Next
        ' Lets the disposed forms' windows go from the display, where 点击 looks for buttons by name.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub 按布署脚本安装()
        ' There is one entry of each of the five types: 复制 and 服务 copy a file, 注册 copies and
        ' registers one, 其他 is not copied, and 快捷方式 links to an already installed path.
        File.WriteAllText(Path.Combine(安装包, "布署脚本.stp"), "<布署脚本><文件列表>" &
            "<文件 类型=""复制"" 本地文件地址=""a.exe"" 目标文件地址=""$ApplicationPath$\程序\a.exe"" />" &
            "<文件 类型=""注册"" 本地文件地址=""b.dll"" 目标文件地址=""$ApplicationPath$\b.dll"" />" &
            "<文件 类型=""其他"" 本地文件地址=""d.txt"" 目标文件地址=""$ApplicationPath$\d.txt"" />" &
            "<文件 类型=""服务"" 本地文件地址=""c.exe"" 目标文件地址=""$ApplicationPath$\服务\c.exe"" />" &
            "<文件 类型=""快捷方式"" 本地文件地址=""$ApplicationPath$\程序\a.exe"" 目标文件地址=""$ApplicationPath$\快捷方式\a.lnk"" />" &
            "</文件列表></布署脚本>")
        ' 进度 is shown modelessly here instead of as the main form; the test only waits for the
        ' wizard to dispose it when the install ends.
        Dim 进度 As New 向导.进度
        进度.Show()
        ' 等待 pumps this thread's messages, which the install needs to run its steps.
        Assert.True(等待(Function() 进度.IsDisposed))
        Dim 安装路径 As String = 向导.安装路径
        Assert.Equal("a.exe", File.ReadAllText(Path.Combine(安装路径, "程序", "a.exe")))
        Assert.Equal("b.dll", File.ReadAllText(Path.Combine(安装路径, "b.dll")))
        ' The register record holds the target exactly as the script wrote it, with
        ' $ApplicationPath$ replaced and the backslash kept.
        Assert.Equal(安装路径 & "\b.dll", File.ReadAllText(注册记录).Trim)
        ' 其他 entries are not copied.
        Assert.False(File.Exists(Path.Combine(安装路径, "d.txt")))
        Assert.Equal("c.exe", File.ReadAllText(Path.Combine(安装路径, "服务", "c.exe")))
        ' The record is written by a separate process, so the test waits for it instead of reading
        ' it at once.
        Assert.True(等待(Function() File.Exists(安装工具记录)))
        ' printf writes one line per argument, so the trimmed record matches only if the installed
        ' service path is the single argument.
        Assert.Equal(安装路径 & "\服务\c.exe", File.ReadAllText(安装工具记录).Trim)
        ' The shortcut is expected to be a symbolic link; readlink prints its target.
        Dim 链接 As Process = Process.Start(New ProcessStartInfo("readlink", """" & Path.Combine(安装路径, "快捷方式", "a.lnk") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Assert.Equal(Path.Combine(安装路径, "程序", "a.exe"), 链接.StandardOutput.ReadToEnd.Trim)
        Assert.Equal(100, 进度.Progress.Value)
        ' Single fails if no 已完成 form is open or more than one is, which is one reason Dispose
        ' closes leftover forms.
        Assert.Equal("桌面壁纸自动更换软件已安装完成。", Application.OpenForms.OfType(Of 向导.已完成).Single.Label说明.Text)
    End Sub

    ' A file the package lacks, to copy or to install as a service: the finish page does not say done.
    <Theory>
    <InlineData("复制")>
    <InlineData("服务")>
    Public Sub 缺少文件时完成页报告未完成(ByVal 类型 As String)
        ' The single entry names 缺少.exe, which Files does not contain.
        File.WriteAllText(Path.Combine(安装包, "布署脚本.stp"), "<布署脚本><文件列表><文件 类型=""" & 类型 & """ 本地文件地址=""缺少.exe"" 目标文件地址=""$ApplicationPath$\缺少.exe"" /></文件列表></布署脚本>")
        Dim 进度 As New 向导.进度
        进度.Show()
        Assert.True(等待(Function() 进度.IsDisposed))
        ' The finish page reports failure with the fixed opening wording followed by text that
        ' names the missing file.
        Dim 说明 As String = Application.OpenForms.OfType(Of 向导.已完成).Single.Label说明.Text
        Assert.StartsWith("桌面壁纸自动更换软件未能安装完成：", 说明)
        Assert.Contains("缺少.exe", 说明)
    End Sub

    ' The wizard as a process of its own, started as the program starts; each 注册 entry waits for the
    ' regsvr32 in its working folder, which sleeps, so the install is still running when 取消 is pressed.
    <Fact>
    Public Sub 安装中取消时问过再退出()
        ' One folder holds the wizard copy and its package; the other receives the 注册 targets.
        Dim 目录 As String = 临时目录()
        Dim 目标 As String = 临时目录()
        Directory.CreateDirectory(Path.Combine(目录, "Inc", "Files"))
        File.WriteAllText(Path.Combine(目录, "Inc", "Files", "a.txt"), "a")
        ' Thirty 注册 entries, each waiting on a regsvr32 that sleeps 0.1 seconds, keep the install
        ' busy for about 3 seconds, long enough for the clicks.
        File.WriteAllText(Path.Combine(目录, "Inc", "布署脚本.stp"), "<布署脚本><文件列表>" & String.Concat(Enumerable.Range(1, 30).Select(Function(i) "<文件 类型=""注册"" 本地文件地址=""a.txt"" 目标文件地址=""" & 目标 & "\" & i & """ />")) & "</文件列表></布署脚本>")
        File.WriteAllText(Path.Combine(目录, "regsvr32"), "#!/bin/sh" & vbLf & "sleep 0.1" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(目录, "regsvr32") & """").WaitForExit()
        ' The wizard assembly is copied into 目录, which is also the working folder, so it sits
        ' beside Inc and the regsvr32 script.
        Dim 向导程序 As String = Path.Combine(目录, Path.GetFileName(GetType(向导.进度).Assembly.Location))
        File.Copy(GetType(向导.进度).Assembly.Location, 向导程序)
        ' The wizard runs as a real mono process, so its MyApplication startup and
        ' Application.Exit take part, unlike in the in-process tests.
        Dim 进程 As Process = Process.Start(New ProcessStartInfo("mono", """" & 向导程序 & """") With {.UseShellExecute = False, .WorkingDirectory = 目录})
        Try
            ' The buttons are pressed in this order: 取消, the question's Cancel, 取消 again, then OK.
            ' The wizard must keep running after the declined question and exit with code 0 after
            ' the accepted one.
            For Each 名称 As String In {"取消", "Cancel", "取消", "OK"}
                点击(名称)
            Next
            ' The wizard has 30 seconds to end after OK.
            Assert.True(进程.WaitForExit(30000))
            Assert.Equal(0, 进程.ExitCode)
        Finally
            ' A wizard still running after a failed assertion is killed, so no process outlives
            ' the test.
            If Not 进程.HasExited Then 进程.Kill()
        End Try
    End Sub

    ' Under Xvfb each control is a window named by its text; xdotool presses it.
    Private Sub 点击(ByVal 名称 As String)
        Dim 编号 As String = Nothing
        ' Each window id from xdotool's search is checked by name until one matches. 等待 retries
        ' this for up to 30 seconds, and the button name becomes the failure message.
        Assert.True(等待(Function()
                           编号 = xdotool("search --name .").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault(Function(w) xdotool("getwindowname " & w).Trim = 名称)
                           Return 编号 IsNot Nothing
                       End Function), 名称)
        ' Moves the pointer 5,5 pixels into the control's window and clicks the left button.
        xdotool("mousemove --window " & 编号 & " 5 5 click 1")
    End Sub

    Private Function xdotool(ByVal 参数 As String) As String
        ' Output is decoded as UTF-8, so Chinese window names compare equal to the names passed
        ' in.
        Dim 进程 As Process = Process.Start(New ProcessStartInfo("xdotool", 参数) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .StandardOutputEncoding = Text.Encoding.UTF8})
        ' Output is read to the end before WaitForExit, so a full pipe cannot stall xdotool.
        Dim 输出 As String = 进程.StandardOutput.ReadToEnd()
        进程.WaitForExit()
        Return 输出
    End Function

    <Fact>
    Public Sub 完成关闭已完成页()
        ' The finish page is built on its own, without the wizard.
        Dim 完成页 As New 向导.已完成
        完成页.Show()
        完成页.Button完成.PerformClick()
        ' Closing a modelessly shown form disposes it.
        Assert.True(完成页.IsDisposed)
    End Sub
End Class
