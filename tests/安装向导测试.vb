Imports 向导 = AlriTia.midalix.浏览器.聚星飞华浏览器安装向导

' Jobs I1-I3 of the setup wizard, through 进度 as the program joins it.
Public Class 安装向导测试
    Implements IDisposable

    Private ReadOnly 安装包 As String = Path.Combine(程序目录, "Inc")
    Private ReadOnly 注册记录 As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "regsvr32.txt")
    Private ReadOnly 安装工具记录 As String = Path.Combine(临时目录(), "installutil.txt")

    Public Sub New()
        向导.安装路径 = 临时目录()
        向导.Files.Clear()
        File.Delete(注册记录)
        Directory.CreateDirectory(Path.Combine(安装包, "Files"))
        For Each 文件 As String In {"a.exe", "b.dll", "c.exe", "d.txt"}
            File.WriteAllText(Path.Combine(安装包, "Files", 文件), 文件)
        Next
        ' installutil.exe beside the wizard, here a script that records how it was called.
        File.WriteAllText(Path.Combine(程序目录, "installutil.exe"), "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" > '" & 安装工具记录 & "'" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(程序目录, "installutil.exe") & """").WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each 窗口 As Form In Application.OpenForms.Cast(Of Form).ToArray
            窗口.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub I1_按布署脚本安装()
        File.WriteAllText(Path.Combine(安装包, "布署脚本.stp"), "<布署脚本><文件列表>" &
            "<文件 类型=""复制"" 本地文件地址=""a.exe"" 目标文件地址=""$ApplicationPath$\程序\a.exe"" />" &
            "<文件 类型=""注册"" 本地文件地址=""b.dll"" 目标文件地址=""$ApplicationPath$\b.dll"" />" &
            "<文件 类型=""其他"" 本地文件地址=""d.txt"" 目标文件地址=""$ApplicationPath$\d.txt"" />" &
            "<文件 类型=""服务"" 本地文件地址=""c.exe"" 目标文件地址=""$ApplicationPath$\服务\c.exe"" />" &
            "<文件 类型=""快捷方式"" 本地文件地址=""$ApplicationPath$\程序\a.exe"" 目标文件地址=""$ApplicationPath$\快捷方式\a.lnk"" />" &
            "</文件列表></布署脚本>")
        Dim 进度 As New 向导.进度
        进度.Show()
        Assert.True(等待(Function() 进度.IsDisposed))
        Dim 安装路径 As String = 向导.安装路径
        Assert.Equal("a.exe", File.ReadAllText(Path.Combine(安装路径, "程序", "a.exe")))
        Assert.Equal("b.dll", File.ReadAllText(Path.Combine(安装路径, "b.dll")))
        Assert.Equal(安装路径 & "\b.dll", File.ReadAllText(注册记录).Trim)
        Assert.False(File.Exists(Path.Combine(安装路径, "d.txt")))
        Assert.Equal("c.exe", File.ReadAllText(Path.Combine(安装路径, "服务", "c.exe")))
        Assert.True(等待(Function() File.Exists(安装工具记录)))
        Assert.Equal(安装路径 & "\服务\c.exe", File.ReadAllText(安装工具记录).Trim)
        Dim 链接 As Process = Process.Start(New ProcessStartInfo("readlink", """" & Path.Combine(安装路径, "快捷方式", "a.lnk") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Assert.Equal(Path.Combine(安装路径, "程序", "a.exe"), 链接.StandardOutput.ReadToEnd.Trim)
        Assert.Equal(100, 进度.Progress.Value)
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(窗口) TypeOf 窗口 Is 向导.已完成)
    End Sub

    <Fact>
    Public Sub I2_取消时问过再退出()
        Dim 进度 As New 向导.进度
        Dim 其他窗口 As New Form
        其他窗口.Show()
        Dim 取消 As Action = Sub() 私有方法(GetType(向导.进度), "Button取消_Click").Invoke(进度, {Nothing, EventArgs.Empty})
        Assert.Equal("确定要退出安装程序？", 回答消息框(取消, DialogResult.Cancel))
        Assert.False(其他窗口.IsDisposed)
        回答消息框(取消, DialogResult.OK)
        Assert.True(其他窗口.IsDisposed)
    End Sub

    <Fact>
    Public Sub I3_完成关闭已完成页()
        Dim 完成页 As New 向导.已完成
        完成页.Show()
        完成页.Button完成.PerformClick()
        Assert.True(完成页.IsDisposed)
    End Sub
End Class
