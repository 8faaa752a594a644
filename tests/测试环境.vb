Imports System.Reflection
Imports 设置 = AlriTia.桌面壁纸自动更换.桌面壁纸更换设置
Imports 服务 = AlriTia.桌面壁纸自动更换.桌面壁纸自动更换服务

' What the tests share: the programs' folder, the wallpaper stand-in's record, pictures, Setting.xml,
' the web service stand-in, and waiting while the forms run.
Module 测试环境
    ''' <summary>
    ''' The folder that holds the settings program, the web service executable and the config files
    ''' the tests rewrite.
    ''' </summary>
    Public ReadOnly 程序目录 As String = Path.GetDirectoryName(GetType(设置.MainForm).Assembly.Location)
    Public ReadOnly 设置文件 As String = Path.Combine(程序目录, "Setting.xml")
    ''' <summary>
    ''' Tests compare this file's trimmed text with the wallpaper path they expect.
    ''' </summary>
    Public ReadOnly 壁纸记录 As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "wallpaper.txt")

    Public Function 临时目录() As String
        ' A GUID in N format (32 hex digits) names the folder, so each call returns a new, empty
        ' folder.
        Dim 目录 As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(目录)
        Return 目录
    End Function

    ''' <summary>
    ''' Creates the parent folders, then saves a blank 4×4 bitmap. It returns the path, so a caller
    ''' can write a picture and keep its name in one step.
    ''' </summary>
    Public Function 写入图片(ByVal 文件 As String) As String
        Directory.CreateDirectory(Path.GetDirectoryName(文件))
        Using 图片 As New Drawing.Bitmap(4, 4)
            图片.Save(文件, Drawing.Imaging.ImageFormat.Bmp)
        End Using
        Return 文件
    End Function

    Public Sub 写入设置(ByVal 目录 As String, ByVal 下载开关 As String, ByVal 下载路径 As String, ByVal 循环路径 As String, ByVal 类别 As String, Optional ByVal 开关 As String = "True")
        ' The XML is built as raw text, so values are not escaped and must not contain quotes or
        ' angle brackets. 类别 is inserted as markup. TimeFromWeb 24, TimeFromLocal 12,
        ' LastChangeTime 2000-01-01 and an empty CurrentUser are fixed.
        File.WriteAllText(Path.Combine(目录, "Setting.xml"), "<Setting CurrentUser="""" Start=""" & 开关 & """ DownloadSwitch=""" & 下载开关 & """ DownloadPath=""" & 下载路径 & """ CyclePath=""" & 循环路径 & """ TimeFromWeb=""24"" TimeFromLocal=""12"" LastChangeTime=""2000-01-01 00:00:00""><Classes>" & 类别 & "</Classes></Setting>")
    End Sub

    Public Function 读取设置(ByVal 目录 As String) As Xml.XmlDocument
        Dim 文档 As New Xml.XmlDocument
        文档.Load(Path.Combine(目录, "Setting.xml"))
        Return 文档
    End Function

    Public Function 读取壁纸记录() As String
        ' Returns an empty string when no wallpaper has been set, so tests can assert "" for no
        ' change.
        Return If(File.Exists(壁纸记录), File.ReadAllText(壁纸记录).Trim, "")
    End Function

    ' Runs the forms' messages until the condition holds, at most the given seconds.
    Public Function 等待(ByVal 条件 As Func(Of Boolean), Optional ByVal 秒 As Integer = 30) As Boolean
        Dim 截止 As Date = Now.AddSeconds(秒)
        Do Until 条件()
            ' Returns False on timeout, so Assert.True fails.
            If Now > 截止 Then Return False
            ' DoEvents lets this thread's forms run their handlers and timers while the loop
            ' waits; the 20 ms sleep keeps it from spinning.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ' Runs the action and answers the message box it shows; returns the box's text.
    Public Function 回答消息框(ByVal 操作 As Action, ByVal 回答 As DialogResult) As String
        Dim 消息 As String = Nothing
        ' This Windows Forms timer ticks on this thread, so it runs inside the modal loop the
        ' message box starts while 操作 is still blocked.
        Dim 定时器 As New Timer With {.Interval = 100}
        AddHandler 定时器.Tick, Sub()
                                  For Each 窗口 As Form In Application.OpenForms
                                      ' The box is recognised by its type name, and its text is
                                      ' read from a private field.
                                      If 窗口.GetType.Name = "MessageBoxForm" Then
                                          消息 = CStr(窗口.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(窗口))
                                          定时器.Stop()
                                          窗口.DialogResult = 回答
                                          ' The timer is already stopped, so each call answers one
                                          ' box.
                                          Exit For
                                      End If
                                  Next
                              End Sub
        定时器.Start()
        操作()
        定时器.Dispose()
        ' Returns Nothing if no box appeared.
        Return 消息
    End Function

    ' Runs a program through mono; it must end with exit code 0. Returns what it printed.
    Public Function 运行(ByVal 程序 As String, ByVal 参数 As String, Optional ByVal 工作目录 As String = "") As String
        ' The command line is the quoted program path followed by 参数 as given. An empty 工作目录 keeps
        ' the current folder.
        Dim 进程 As Process = Process.Start(New ProcessStartInfo("mono", """" & 程序 & """ " & 参数) With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = 工作目录})
        ' Output is read in full before waiting, so a program that prints a lot cannot fill the
        ' pipe; 60 seconds bounds the run.
        Dim 输出 As String = 进程.StandardOutput.ReadToEnd()
        Assert.True(进程.WaitForExit(60000))
        Assert.Equal(0, 进程.ExitCode)
        Return 输出
    End Function

    ' Copies the settings program to a folder of its own.
    Public Function 复制设置程序(ByVal 网络服务地址 As String) As String
        Dim 目录 As String = 临时目录()
        ' Copies every DLL beside the settings program, plus the exe and its .config, so the copy
        ' runs on its own and uses the Setting.xml in its own folder.
        For Each 文件 As String In Directory.GetFiles(Path.GetDirectoryName(GetType(设置.MainForm).Assembly.Location), "*.dll").Concat({GetType(设置.MainForm).Assembly.Location, GetType(设置.MainForm).Assembly.Location & ".config"})
            File.Copy(文件, Path.Combine(目录, Path.GetFileName(文件)))
        Next
        指向网络服务(Path.Combine(目录, "桌面壁纸更换设置.exe.config"), 网络服务地址)
        Return 目录
    End Function

    Public Sub 指向网络服务(ByVal 配置文件 As String, ByVal 地址 As String)
        Dim 配置 As New Xml.XmlDocument
        配置.Load(配置文件)
        配置.SelectSingleNode("//setting[@name='桌面壁纸更换设置_Web壁纸服务_桌面壁纸网络服务']/value").InnerText = 地址
        配置.Save(配置文件)
    End Sub

    Public Function 私有方法(ByVal 类型 As Type, ByVal 名称 As String) As MethodInfo
        ' Looks only at private instance methods and returns Nothing when none matches.
        Return 类型.GetMethod(名称, BindingFlags.NonPublic Or BindingFlags.Instance)
    End Function
End Module

' The web service stand-in on a free port, over a picture folder of the categories 风景 (a.bmp)
' and 动漫 (b.bmp); both programs' clients, and the settings program beside the tests, point at it.
Public Class 网络服务替身
    Implements IDisposable

    Public ReadOnly 地址 As String
    Public ReadOnly 图片目录 As String = 临时目录()
    Private ReadOnly 进程 As Process

    Public Sub New()
        写入图片(Path.Combine(图片目录, "风景", "a.bmp"))
        写入图片(Path.Combine(图片目录, "动漫", "b.bmp"))
        ' Port 0 lets the system pick a free loopback port, which is read and then released for
        ' the web service process.
        Dim 端口监听 As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        端口监听.Start()
        Dim 端口 As Integer = CType(端口监听.LocalEndpoint, Net.IPEndPoint).Port
        端口监听.Stop()
        地址 = "http://localhost:" & 端口 & "/DesktopImageService.asmx"
        进程 = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(程序目录, "桌面壁纸网络服务.exe") & """ """ & 图片目录 & """ " & 端口) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        进程.StandardOutput.ReadLine()
        设置.Modu.网络服务.Url = 地址
        服务.Modu.网络服务.Url = 地址
        指向网络服务(Path.Combine(程序目录, "桌面壁纸更换设置.exe.config"), 地址)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The process is killed only if still running, so tests that stop the web service early
        ' can be disposed again safely.
        If Not 进程.HasExited Then 进程.Kill()
    End Sub
End Class
