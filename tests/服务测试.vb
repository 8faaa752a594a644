Imports 服务 = AlriTia.桌面壁纸自动更换.桌面壁纸自动更换服务

' The service's jobs, through the service class as mono-service joins it.
Public Class 服务测试
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own web service process, and its constructor points both programs'
    ''' clients at it.
    ''' </summary>
    Private ReadOnly 网络服务 As New 网络服务替身
    Private ReadOnly 服务实例 As New 测试服务

    ' OnStart is what mono-service calls.
    Private Class 测试服务
        Inherits 服务.桌面壁纸自动更换服务

        ''' <summary>
        ''' OnStart is protected; this wrapper lets the tests call it.
        ''' </summary>
        Public Sub 启动()
            OnStart(Nothing)
        End Sub
    End Class

    Public Sub New()
        File.Delete(壁纸记录)
        ' An empty ClientPath lets 启动时找到设置程序并保存 see that OnStart fills it in.
        File.WriteAllText(Path.Combine(程序目录, "ServiceConfig.xml"), "<ServiceConfig ClientPath="""" />")
    End Sub

    ' The service's timers would go on changing the wallpaper in later tests.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' These are the service's private timers, reached by reflection and disposed so they stop
        ' firing.
        For Each 定时器 As String In {"定时器", "图片定时器"}
            CType(GetType(服务.桌面壁纸自动更换服务).GetField(定时器, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(服务实例), Timers.Timer).Dispose()
        Next
        网络服务.Dispose()
    End Sub

    ''' <summary>
    ''' Writes Setting.xml with 风景 checked and 动漫 unchecked, starts the service, then calls the
    ''' picture timer's handler directly instead of waiting for its interval.
    ''' </summary>
    Private Sub 换图(ByVal 下载开关 As String, ByVal 下载路径 As String, ByVal 循环路径 As String, Optional ByVal 开关 As String = "True")
        写入设置(程序目录, 下载开关, 下载路径, 循环路径, "<Class Name=""风景"" Checked=""True"" /><Class Name=""动漫"" Checked=""False"" />", 开关)
        服务实例.启动()
        私有方法(GetType(服务.桌面壁纸自动更换服务), "图片定时器触发").Invoke(服务实例, {Nothing, Nothing})
    End Sub

    <Fact>
    Public Sub 启动时找到设置程序并保存()
        服务实例.启动()
        Dim 配置 As New Xml.XmlDocument
        配置.Load(Path.Combine(程序目录, "ServiceConfig.xml"))
        ' ClientPath becomes the settings program in the programs' folder, joined with a
        ' backslash.
        Assert.Equal(程序目录 & "\桌面壁纸更换设置.exe", 配置.DocumentElement.GetAttribute("ClientPath"))
    End Sub

    <Fact>
    Public Sub 网上下载一张壁纸并通过设置程序设置()
        Dim 下载目录 As String = 临时目录()
        换图("0", 下载目录 & "/", "")
        ' The downloaded file lands in a folder named after the category and matches the served
        ' bytes exactly.
        Assert.Equal(File.ReadAllBytes(Path.Combine(网络服务.图片目录, "风景", "a.bmp")), File.ReadAllBytes(Path.Combine(下载目录, "风景", "a.bmp")))
        ' The wallpaper is set by the settings program in another process, so the record is
        ' awaited. The path keeps the / that ends DownloadPath.
        Assert.True(等待(Function() 读取壁纸记录() = 下载目录 & "/风景/a.bmp"), 读取壁纸记录())
        ' LastChangeTime moves from the 2000-01-01 written by 写入设置 to today.
        Assert.Equal(Now.Date, DateTime.Parse(读取设置(程序目录).DocumentElement.GetAttribute("LastChangeTime")).Date)
    End Sub

    <Fact>
    Public Sub 本地循环换一张壁纸()
        Dim 循环目录 As String = 临时目录()
        ' Thumbs.db at the top level must not be chosen. The only picture is in a subfolder, so
        ' the cycle must search subfolders to find it.
        File.WriteAllText(Path.Combine(循环目录, "Thumbs.db"), "")
        Dim 壁纸 As String = 写入图片(Path.Combine(循环目录, "子文件夹", "c.bmp"))
        换图("1", "", 循环目录)
        Assert.True(等待(Function() 读取壁纸记录() = 壁纸), 读取壁纸记录())
        Assert.Equal(Now.Date, DateTime.Parse(读取设置(程序目录).DocumentElement.GetAttribute("LastChangeTime")).Date)
    End Sub

    <Fact>
    Public Sub 关闭自动换图时不换()
        Dim 下载目录 As String = 临时目录()
        换图("0", 下载目录 & "/", "", "False")
        ' With Start set to False, nothing is downloaded and LastChangeTime keeps the value 写入设置
        ' wrote.
        Assert.Empty(Directory.GetFileSystemEntries(下载目录))
        Assert.Equal("2000-01-01 00:00:00", 读取设置(程序目录).DocumentElement.GetAttribute("LastChangeTime"))
        ' Two seconds allow any wallpaper change, which would happen in another process, to appear
        ' before the test asserts that none did.
        Threading.Thread.Sleep(2000)
        Assert.Equal("", 读取壁纸记录())
    End Sub

    <Fact>
    Public Sub 下载定时器启动设置程序的DownloadPicture()
        服务实例.启动()
        私有方法(GetType(服务.桌面壁纸自动更换服务), "定时器触发").Invoke(服务实例, {Nothing, Nothing})
        Assert.True(等待(Function() 服务.Modu.网络服务.获取点对点图片代理服务器地址("测试", "测试", "127.0.0.2").Contains(My.Computer.Name & "@127.0.0.1")))
    End Sub

    <Fact>
    Public Sub installutil运行ProjectInstaller()
        Dim 目录 As String = 临时目录()
        ' The service is copied into a fresh folder under its executable name, and installutil
        ' runs there.
        File.Copy(GetType(服务.桌面壁纸自动更换服务).Assembly.Location, Path.Combine(目录, "桌面壁纸自动更换服务.exe"))
        ' Mono's installutil takes an argument that starts with / for a switch.
        Assert.Contains("OnAfterInstall", 运行("/usr/lib/mono/4.5/installutil.exe", "桌面壁纸自动更换服务.exe", 目录))
    End Sub
End Class
