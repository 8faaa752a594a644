Imports System.ServiceProcess
Imports System.IO
Imports System.Xml
Imports System.Drawing
Imports System.Collections.ObjectModel
Imports AlriTia.桌面壁纸自动更换.壁纸服务工具
Imports Microsoft.Win32
Imports System.Math
Imports System.Threading

''' <summary>
''' A Windows service that keeps the desktop wallpaper changing: one timer makes the client
''' executable refresh its picture store, the other picks a picture, online or local, and has the
''' client set it through the token of an explorer process.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class 桌面壁纸自动更换服务

    Inherits System.ServiceProcess.ServiceBase

#Region "组件设计器生成的代码"

    'Component 重写 dispose 以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base class is disposed even if disposing the component container
        ' throws.
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' 主进程的入口点
    <MTAThread()> _
    <System.Diagnostics.DebuggerNonUserCode()> _
    Shared Sub Main()
        ' Only one service is placed in this array, so this process hosts a single service.
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ' 在一个可执行文件中可同时运行多个 NT 服务。
        ' 您可以通过创建另外的服务来为其添加新的运行更多服务
        ' 将辅助服务类添加到可执行文件中，然后
        ' 将另一个 ServiceBase 类与现有类一起添加到 ServicesToRun
        ' 数组中。将用于新服务的变量名作为
        ' 组件用逗号分隔开即可。
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New 桌面壁纸自动更换服务()}

        ' Hands the services to the service control manager and blocks until they stop.
        System.ServiceProcess.ServiceBase.Run(ServicesToRun)
    End Sub

    '组件设计器所必需的
    Private components As System.ComponentModel.IContainer

    ' 注意: 以下过程是组件设计器所必需的
    ' 可以使用组件设计器修改它。
    ' 不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        '桌面壁纸自动更换服务
        '
        Me.ServiceName = "桌面壁纸自动更换服务"

    End Sub

#End Region

    ''' <summary>
    ''' Win32 SystemParametersInfo, declared in its ANSI form, so lpvParam goes across as an ANSI
    ''' string.
    ''' </summary>
    Private Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer

    ''' <summary>
    ''' SetLastError lets Marshal.GetLastWin32Error read the failure code after a False return.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("advapi32.dll", SetLastError:=True)> _
    Private Shared Function OpenProcessToken(ByVal ProcessHandle As IntPtr, ByVal DesiredAccess As Integer, ByRef TokenHandle As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' The documented SystemParametersInfo action for setting the desktop wallpaper; the two flags
    ''' below ask for the change to be saved in the user profile and broadcast.
    ''' </summary>
    Private Const SPI_SETDESKWALLPAPER = 20
    Private Const SPIF_SENDWININICHANGE = &H2
    Private Const SPIF_UPDATEINIFILE = &H1
    ''' <summary>
    ''' Passed as the desired access when opening the explorer process token in 设置壁纸.
    ''' </summary>
    Private Const TOKEN_ALL_ACCESS = &H10000000

    ''' <summary>
    ''' The client's path relative to a drive root, tried on drives C to H when the config names no
    ''' client.
    ''' </summary>
    Private Const PART_PATH = "Program Files\桌面壁纸自动换\桌面壁纸更换设置.exe"

    ''' <summary>
    ''' Full path of the client executable; 运行目录 is derived from it and holds Setting.xml and
    ''' Show.bmp.
    ''' </summary>
    Private 运行地址 As String = ""
    Private 运行目录 As String = ""
    ''' <summary>
    ''' Refreshes the picture store; the default 24 * 3600 * 1000 = 86,400,000 ms is replaced after
    ''' the first tick.
    ''' </summary>
    Private 定时器 As New Timers.Timer With {.Enabled = False, .AutoReset = True, .Interval = 24 * 3600 * 1000}

    ''' <summary>
    ''' Changes the picture; its interval is reset on each tick from the hour counts in Setting.xml.
    ''' </summary>
    Private 图片定时器 As New Timers.Timer With {.Enabled = False, .AutoReset = True, .Interval = 3600 * 1000}

    ''' <summary>
    ''' Overwritten on each picture tick by 查找当前用户注册表根.
    ''' </summary>
    Private 当前用户注册表根 As String = "HKEY_CURRENT_USER"

    ''' <summary>
    ''' Only sets the service name; all setup happens in OnStart.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '此调用是组件设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub

    ''' <summary>
    ''' Both timers start disabled and are enabled only at the end of their setup steps, so no tick
    ''' can run with 运行地址 or 运行目录 still unset.
    ''' </summary>
    Protected Overrides Sub OnStart(ByVal args() As String)
        AddHandler 图片定时器.Elapsed, AddressOf 图片定时器触发
        AddHandler 定时器.Elapsed, AddressOf 定时器触发

        ' Stays True if the remote configuration cannot be loaded or parsed, so a network failure
        ' does not switch off the store refresh.
        Dim 初始化结果 As Boolean = True

        Try
            Dim 配置文档 As New XmlDocument
            配置文档.Load("http://picservice.example/Config.xml")
            初始化结果 = Boolean.Parse(配置文档.DocumentElement.GetAttribute("Start"))
        Catch ex As Exception
        End Try

        ' ServiceConfig.xml next to the service caches the client path so the drive search runs
        ' only while ClientPath is empty.
        Try
            Dim 配置文档 As New XmlDocument
            配置文档.Load(My.Application.Info.DirectoryPath & "\ServiceConfig.xml")
            ' GetAttribute returns "" for a missing attribute, but the write-back below needs
            ' ClientPath to exist; without it the exception skips both the save and the timer
            ' start.
            If 配置文档.DocumentElement.GetAttribute("ClientPath") = "" Then
                ' The first match wins: the service's own directory, then drives C to H; if none
                ' matches, "" is saved and the search runs again next start.
                If File.Exists(My.Application.Info.DirectoryPath & "\桌面壁纸更换设置.exe") Then
                    运行地址 = My.Application.Info.DirectoryPath & "\桌面壁纸更换设置.exe"
                ElseIf File.Exists("C:\" & PART_PATH) Then
                    运行地址 = "C:\" & PART_PATH
                ElseIf File.Exists("D:\" & PART_PATH) Then
                    运行地址 = "D:\" & PART_PATH
                ElseIf File.Exists("E:\" & PART_PATH) Then
                    运行地址 = "E:\" & PART_PATH
                ElseIf File.Exists("F:\" & PART_PATH) Then
                    运行地址 = "F:\" & PART_PATH
                ElseIf File.Exists("G:\" & PART_PATH) Then
                    运行地址 = "G:\" & PART_PATH
                ElseIf File.Exists("H:\" & PART_PATH) Then
                    运行地址 = "H:\" & PART_PATH
                End If
                配置文档.DocumentElement.Attributes.GetNamedItem("ClientPath").Value = 运行地址
                配置文档.Save(My.Application.Info.DirectoryPath & "\ServiceConfig.xml")
            Else
                运行地址 = 配置文档.DocumentElement.GetAttribute("ClientPath")
            End If
            ' The first store refresh comes 10 minutes after start instead of after the 24-hour
            ' default.
            If 初始化结果 Then
                定时器.Interval = 10 * 60 * 1000
                定时器.Enabled = True
            End If
        Catch ex As Exception
        End Try
        '-----------------------------------------------------更换图片计时器定时设定 
        Try
            运行目录 = 运行地址.Replace("桌面壁纸更换设置.exe", "")
            ' Decides how soon the first picture change comes, from the hours configured for the
            ' active source.
            Dim 设置文档 As New XmlDocument
            设置文档.Load(运行目录 & "\Setting.xml")
            Dim 小时 As Integer
            ' DownloadSwitch "0" means pictures come from the web; any other value means the local
            ' folder.
            If 设置文档.DocumentElement.GetAttribute("DownloadSwitch") = "0" Then
                小时 = CInt(Val(设置文档.DocumentElement.GetAttribute("TimeFromWeb")))
            Else
                小时 = CInt(Val(设置文档.DocumentElement.GetAttribute("TimeFromLocal")))
            End If
            ' Example: 小时 = 2 and LastChangeTime three hours ago gives 3 h > 2 h, so a change is
            ' overdue and the first tick comes in 5 minutes; Abs also treats a LastChangeTime in
            ' the future as elapsed time.
            If Abs(Now.Ticks - DateTime.Parse(设置文档.DocumentElement.GetAttribute("LastChangeTime")).Ticks) > 小时 * TimeSpan.TicksPerHour Then
                图片定时器.Interval = 5 * 60 * 1000
            Else
                图片定时器.Interval = 60 * 60 * 1000
            End If
        Catch ex As Exception
            图片定时器.Interval = 5 * 60 * 1000
        End Try
        图片定时器.Enabled = True
    End Sub

    ''' <summary>
    ''' Nothing is stopped here; the timers stop ticking only when the process ends.
    ''' </summary>
    Protected Overrides Sub OnStop()

    End Sub

    ''' <summary>
    ''' Maps a user name to the registry root of that user's loaded hive.
    ''' </summary>
    Private Function 查找当前用户注册表根(ByVal 用户名 As String) As String
        ' An empty name skips the search and falls back to HKEY_CURRENT_USER.
        If 用户名 <> "" Then
            Dim 用户 As String
            ' Walks each loaded hive under HKEY_USERS; a hive whose key cannot be read is skipped
            ' by the empty Catch.
            For Each 用户 In My.Computer.Registry.Users.GetSubKeyNames
                Try
                    ' Matches on the User value under Software\AutoPic; the first hive that
                    ' matches wins.
                    If My.Computer.Registry.GetValue("HKEY_USERS\" & 用户 & "\Software\AutoPic", "User", "") = 用户名 Then
                        Return "HKEY_USERS\" & 用户
                    End If
                Catch ex As Exception
                End Try
            Next
        End If
        ' Also reached when no hive matches the given name.
        Return "HKEY_CURRENT_USER"
    End Function

    '跟新壁纸
    Private Sub 图片定时器触发(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' The timer is turned off for the whole run so that, with AutoReset on, a slow download
        ' cannot start a second overlapping run; 最后 turns it back on.
        Dim 初始化结果 As Boolean
        图片定时器.Enabled = False
        ' Any failure below is swallowed and control still reaches 最后, so the timer always
        ' restarts with whatever interval was last set.
        Try
            '检查设置----------------------------------------------------------------------------------------
            初始化结果 = True
            Dim 设置文档 As New XmlDocument
            设置文档.Load(运行目录 & "\Setting.xml")
            初始化结果 = Boolean.Parse(设置文档.DocumentElement.GetAttribute("Start"))
            ' With Start false nothing changes and Setting.xml is checked again in 10 minutes.
            If 初始化结果 Then
                '试图从设置中找到选中的类别
                '随机选择某种类别
                Dim 类别集合 As New Collection(Of String)
                ' Stays empty when no class is checked, and then pictures go straight into the
                ' working directory.
                Dim 选中的类别 As String = ""
                Dim 类别节点 As XmlElement
                ' Reads only the first Classes element; each checked child gives one candidate
                ' name.
                For Each 类别节点 In 设置文档.DocumentElement.GetElementsByTagName("Classes")(0).ChildNodes
                    If 类别节点.GetAttribute("Checked") = "True" Then
                        类别集合.Add(类别节点.GetAttribute("Name"))
                    End If
                Next
                ' Rnd is below 1, so Int(Count * Rnd()) falls in 0 to Count - 1; with 3 classes
                ' and Rnd = 0.7, Int(2.1) = 2 picks the third.
                Randomize()
                '本地图片库不需要类别，未选中类别时为空
                If 类别集合.Count > 0 Then 选中的类别 = 类别集合.Item(Int(类别集合.Count * Rnd()))
                '找出当前用户注册表根
                当前用户注册表根 = 查找当前用户注册表根(设置文档.DocumentElement.GetAttribute("CurrentUser"))
                ' Val of a missing or non-numeric hour value is 0, and a zero Interval throws, so
                ' the Catch falls back to 2 hours; "3" gives 10,800,000 ms.
                If (设置文档.DocumentElement.GetAttribute("DownloadSwitch") = "0") Then
                    '从网上下载
                    Try
                        图片定时器.Interval = 60 * 60 * 1000 * Val(设置文档.DocumentElement.GetAttribute("TimeFromWeb"))
                    Catch
                        图片定时器.Interval = 2 * 60 * 60 * 1000
                    End Try
                    '工作目录
                    Dim 工作目录 As String = 设置文档.DocumentElement.GetAttribute("DownloadPath").Replace("{APP}", My.Application.Info.DirectoryPath)
                    ' The {APP} placeholder stands for the service's own directory; the path is
                    ' used as a prefix, so it needs its own trailing separator.
                    If Not Directory.Exists(工作目录) Then
                        Directory.CreateDirectory(工作目录)
                    End If
                    '工作类别目录
                    If Not Directory.Exists(工作目录 & 选中的类别) Then
                        Directory.CreateDirectory(工作目录 & 选中的类别)
                    End If
                    '下载图片
                    Dim 图片路径 As String = ""
                    ' Set only after the picture is on disk, either just written or already there.
                    Dim 下载成功 As Boolean = False
                    Try
                        ' Asks 网络服务 for one picture in the chosen class; the returned string
                        ' serves both as the download key and as the source of the local file
                        ' name.
                        Dim Url As String = 网络服务.随机获取一张壁纸(选中的类别, "", "")
                        ' The local name is the text after the last slash or backslash of that
                        ' string.
                        Dim 文件名称 As String = 获取文件名称(Url)
                        图片路径 = 工作目录 & 选中的类别 & "\" & 文件名称
                        ' A file with the same name in the class folder is reused and no second
                        ' download happens.
                        If Not File.Exists(图片路径) Then
                            ' The whole picture is held in memory and written in one call;
                            ' FileMode.Create overwrites any partial file.
                            Dim 图片内容() As Byte = 网络服务.下载壁纸(Url)
                            Using 写入文件 As New FileStream(图片路径, FileMode.Create)
                                写入文件.Write(图片内容, 0, 图片内容.Length)
                            End Using
                        End If
                        下载成功 = True
                    Catch ex As Exception
                    End Try
                    ' On a failed download the wallpaper and LastChangeTime stay as they were; the
                    ' next try waits the full interval set above.
                    If Not 下载成功 Then
                        GoTo 最后
                    End If
                    '开始换图片-----------------------------------------------
                    设置壁纸(图片路径)
                    '更新时间---------------------------------
                    设置文档.DocumentElement.Attributes.GetNamedItem("LastChangeTime").Value = Now.ToString
                    设置文档.Save(运行目录 & "\Setting.xml")

                Else
                    '从本地图片库下载，相关信息已经从控制程序更新
                    Try
                        图片定时器.Interval = 60 * 60 * 1000 * Val(设置文档.DocumentElement.GetAttribute("TimeFromLocal"))
                    Catch
                        图片定时器.Interval = 2 * 60 * 60 * 1000
                    End Try
                    ' Gathers files from CyclePath and from its direct subfolders only; deeper
                    ' folders are not searched.
                    Dim 壁纸目录 As String = 设置文档.DocumentElement.GetAttribute("CyclePath").Replace("{APP}", My.Application.Info.DirectoryPath)
                    Dim 壁纸名称集合 As New Collection(Of String)
                    ' Files ending in .db are skipped, compared case-insensitively.
                    For Each 文件 As String In Directory.GetFiles(壁纸目录)
                        If Not 文件.ToLower.EndsWith(".db") Then
                            壁纸名称集合.Add(文件)
                        End If
                    Next
                    For Each 文件夹 As String In Directory.GetDirectories(壁纸目录)
                        For Each 文件 As String In Directory.GetFiles(文件夹)
                            If Not 文件.ToLower.EndsWith(".db") Then
                                壁纸名称集合.Add(文件)
                            End If
                        Next
                    Next
                    '随机选择一张壁纸
                    Randomize()
                    ' An empty folder makes Item throw, which lands in the outer Catch and leaves
                    ' the wallpaper unchanged.
                    Dim 文件全名 As String = 壁纸名称集合.Item(Int(壁纸名称集合.Count * Rnd()))
                    设置壁纸(文件全名)
                    '更新时间---------------------------------
                    设置文档.DocumentElement.Attributes.GetNamedItem("LastChangeTime").Value = Now.ToString
                    设置文档.Save(运行目录 & "\Setting.xml")
                End If
            Else
                图片定时器.Interval = 10 * 60 * 1000
            End If
        Catch ex As Exception
        End Try
最后:
        图片定时器.Enabled = True
    End Sub

    '去网站更新本地仓库
    Private Sub 定时器触发(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' Static keeps the value across ticks; it runs 0, 2, 4, 6, then back to 0.
        Static 本次参数 As Integer = 0
        Try
            定时器.Enabled = False
        Catch ex As Exception
        End Try
        Try
            ' Starts the client hidden with the DownloadPicture argument; the quotes keep a path
            ' with spaces as one argument, and Shell does not wait for the client to finish.
            Shell("""" & 运行地址 & """ DownloadPicture", AppWinStyle.Hide)
        Catch ex As Exception
            ' Append is False, so the log keeps only the latest failure.
            My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\log.txt", ex.ToString, False)
        End Try
        ' Next delay is up to 本次参数 hours plus up to 5 minutes: the first tick, with 0, gives under
        ' 5 minutes, then under 2 h 5 min, 4 h 5 min and 6 h 5 min.
        Try
            定时器.Interval = 60 * 60 * 1000 * 本次参数 * Rnd() + 5 * 60 * 1000 * Rnd()
            定时器.Enabled = True
            本次参数 = (本次参数 + 2) Mod 8
        Catch ex As Exception
        End Try
    End Sub

    '设置壁纸
    Private Sub 设置壁纸(ByVal 文件全名 As String)
        ' Ends up as the BMP path handed to the client; an empty input leaves everything
        ' untouched.
        Dim 正式文件 As String = ""
        If 文件全名 <> "" Then
            ' Other formats are saved as Show.bmp in 运行目录, overwriting the previous one; a file
            ' that cannot be read as an image leaves the wallpaper unchanged.
            If Not 文件全名.ToLower.EndsWith(".bmp") Then
                Try
                    正式文件 = 运行目录 & "\Show.bmp"
                    Using 位图 As New Bitmap(文件全名)
                        位图.Save(正式文件, System.Drawing.Imaging.ImageFormat.Bmp)
                    End Using
                Catch ex As Exception
                    '转换失败则不换壁纸
                    Exit Sub
                End Try
            Else
                正式文件 = 文件全名
            End If
            Try
                '先建立一个用于设置壁纸的进程
                '正式的设置壁纸
                Dim TOKEN As IntPtr = IntPtr.Zero
                ' The loop stops at the first explorer process whose Handle can be read, whatever
                ' OpenProcessToken returns; with no explorer running, TOKEN stays IntPtr.Zero.
                For Each P As Process In Process.GetProcessesByName("explorer")
                    Try
                        OpenProcessToken(P.Handle, TOKEN_ALL_ACCESS, TOKEN)
                        Exit For
                    Catch ex As Exception
                    End Try
                Next
                Dim PM As New 跨会话调用进程
                ' 跨会话调用进程 gets the token, the client path, the argument SetDesktopImage with the
                ' quoted BMP path, and 运行目录 as the working directory.
                PM.执行调用(TOKEN, 运行地址, " SetDesktopImage """ & 正式文件 & """", 运行目录)
            Catch ex As Exception
            End Try
        End If
    End Sub

    '更换元素的扩展名
    Private Function 更换扩展名(ByVal 原名 As String, ByVal 带点新扩展名 As String) As String
        ' Scans backward for the last dot: "a.b.jpg" with ".bmp" gives "a.b.bmp"; a name with no
        ' dot comes back unchanged.
        For i As Integer = 原名.Length - 1 To 0 Step -1
            If 原名.Substring(i, 1) = "." Then
                Return 原名.Substring(0, i) & 带点新扩展名
            End If
        Next
        Return 原名
    End Function

    Private Function 获取文件路径(ByVal 文件全名 As String) As String
        ' Keeps everything up to and including the last slash or backslash: "C:\x\y.jpg" gives
        ' "C:\x\"; with no separator the input comes back whole.
        For i As Integer = 文件全名.Length - 1 To 0 Step -1
            If 文件全名.Substring(i, 1) = "\" OrElse 文件全名.Substring(i, 1) = "/" Then
                Return 文件全名.Substring(0, i + 1)
            End If
        Next
        Return 文件全名
    End Function

    Private Function 获取文件名称(ByVal 全名 As String) As String
        Try
            ' LastIndexOf gives -1 when a separator is absent, so Max(-1, -1) + 1 = 0 returns the
            ' whole string; "dir/x.jpg" gives "x.jpg", and a Nothing input is returned by the
            ' Catch.
            Return 全名.Substring(Max(全名.LastIndexOf("\"), 全名.LastIndexOf("/")) + 1)
        Catch ex As Exception
            Return 全名
        End Try
    End Function

End Class
