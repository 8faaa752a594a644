' A settings form for a desktop wallpaper changer, with two headless modes chosen by the first
' command-line argument. With "DownloadPicture" it runs one network query on a pool thread and
' then closes. With "SetDesktopImage" it applies the path given as the second argument and then
' closes. Otherwise it loads Setting.xml into the controls, and a background thread refreshes the
' category list while keeping each category's previous Checked state. The change-now button picks
' a random web or local image, converts it to Show.bmp when it is not already a bitmap, and
' applies it; worker threads report back to the UI thread through shared flags that a DoEvents
' loop polls.
Imports System.IO
Imports System.Threading
Imports Microsoft.Win32
Imports System.Collections.ObjectModel


<System.Security.Permissions.RegistryPermissionAttribute(Security.Permissions.SecurityAction.Assert), System.Security.Permissions.FileIOPermissionAttribute(Security.Permissions.SecurityAction.Assert)> _
Partial Public Class MainForm
    ''' <summary>
    ''' The ANSI entry point is declared, so the wallpaper path is passed to lpvParam as a plain
    ''' String.
    ''' </summary>
    Private Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer
    ''' <summary>
    ''' SPI_SETDESKWALLPAPER is the action code; the two flags are OR-ed so the change is written to
    ''' the user profile and broadcast to other windows.
    ''' </summary>
    Const SPI_SETDESKWALLPAPER = &H14
    Const SPIF_UPDATEINIFILE = &H1
    Const SPIF_SENDWININICHANGE = &H2

    ''' <summary>
    ''' Written by 下载线程 on a pool thread and read by the UI thread once 正在下载 turns False; it is
    ''' Nothing after a failed download.
    ''' </summary>
    Private 下载的数据() As Byte = {}
    ''' <summary>
    ''' Set True by the UI before queuing 下载线程 and set False by that worker when it finishes,
    ''' whether it succeeded or not.
    ''' </summary>
    Private 正在下载 As Boolean = False
    ''' <summary>
    ''' Completion flag for 获取点对点图片代理服务器地址, polled by the DownloadPicture branch of MainForm_Load.
    ''' </summary>
    Private 获取完毕 As Boolean = False
    ''' <summary>
    ''' On an exception it returns an empty array and overwrites log.txt with the exception text,
    ''' then sets 获取完毕 so the waiting loop in MainForm_Load can end.
    ''' </summary>
    Private Function 获取点对点图片代理服务器地址() As String()
        Dim ss() As String = {}
        Try
            ss = Modu.网络服务.获取点对点图片代理服务器地址(My.Application.Info.ProductName & My.Application.Info.Version.ToString, My.Computer.Name, "")
        Catch ex As Exception
            My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\log.txt", ex.ToString, False)
        End Try
        获取完毕 = True
        Return ss
    End Function
    ''' <summary>
    ''' Invalid file-name characters include both path separators, so a name passes only if it is a
    ''' single path segment; "..\x", "a/b", "", "." and ".." are all rejected.
    ''' </summary>
    Private Function 是单个文件名(ByVal 名称 As String) As Boolean
        Return Not String.IsNullOrEmpty(名称) AndAlso 名称 <> "." AndAlso 名称 <> ".." AndAlso 名称.IndexOfAny(Path.GetInvalidFileNameChars()) < 0
    End Function
    ''' <summary>
    ''' Keeps the text after the last backslash or slash, so "a/b/c.jpg" gives "c.jpg"; with no
    ''' separator, -1 + 1 = 0 keeps the whole string, and Nothing falls into the Catch and comes
    ''' back as Nothing.
    ''' </summary>
    Private Function 获取文件名称(ByVal 全名 As String) As String
        Try
            Return 全名.Substring(Math.Max(全名.LastIndexOf("\"), 全名.LastIndexOf("/")) + 1)
        Catch ex As Exception
            Return 全名
        End Try
    End Function
    ''' <summary>
    ''' Command-line runs return early and close the form, so the key handlers and the ShowOri.bmp
    ''' backup below are set up only for interactive runs.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Application.CommandLineArgs.Count > 0 Then
            If My.Application.CommandLineArgs(0) = "DownloadPicture" Then
                Try
                    获取完毕 = False
                    ' The query runs on a pool thread while this loop pumps messages, so the form
                    ' stays responsive until 获取完毕 is set.
                    ThreadPool.QueueUserWorkItem(AddressOf 获取点对点图片代理服务器地址)
                    Do Until 获取完毕
                        Application.DoEvents()
                    Loop
                Catch ex As Exception

                End Try

                Me.Close()
            ElseIf My.Application.CommandLineArgs(0).StartsWith("SetDesktopImage") Then
                设置生效(My.Application.CommandLineArgs(1))
                Me.Close()
            End If

            ' Skips the interactive setup for a recognised or an unrecognised argument alike.
            Exit Sub
        Else
            ' The form is made visible only in interactive mode.
            Me.Visible = True
            Me.ShowInTaskbar = True
            Me.WindowState = FormWindowState.Normal
        End If

        '网络小时数文本框仅限输入数字
        AddHandler Text小时数Web.KeyPress, AddressOf Text小时数_KeyPress
        '本地小时数文本框仅限输入数字
        AddHandler Text小时数Local.KeyPress, AddressOf Text小时数_KeyPress

        Try
            ' Show.bmp is the conversion target for changes, so copying it to ShowOri.bmp keeps
            ' the image from before this session for Button取消本次更换 to restore.
            If File.Exists(My.Application.Info.DirectoryPath & "\Show.bmp") Then
                '复制Show.bmp到ShowOri.bmp
                File.Copy(My.Application.Info.DirectoryPath & "\Show.bmp", My.Application.Info.DirectoryPath & "\ShowOri.bmp", True)
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Any failure in the outer Try, such as a missing attribute or a bad Start value, silently
    ''' skips everything after it, including building the category boxes and starting the list
    ''' refresh.
    ''' </summary>
    Private Sub MainForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Dim x As New Xml.XmlDocument
            x.Load(My.Application.Info.DirectoryPath & "\Setting.xml")

            Try
                ' Once CurrentUser has been filled in, the update checker runs on every later
                ' interactive start, but not on the run that first fills it in.
                If x.DocumentElement.Attributes("CurrentUser").Value.Trim <> "" Then
                    Shell("""" & My.Application.Info.DirectoryPath & "\检查更新.exe", AppWinStyle.MinimizedFocus)

                End If
            Catch ex As Exception

            End Try

            Try
                '更新登录用户
                x.DocumentElement.Attributes("CurrentUser").Value = My.User.Name
                x.Save(My.Application.Info.DirectoryPath & "\Setting.xml")
            Catch ex As Exception

            End Try

            Try
                ' The registry User value is written only when it is missing or empty, so the
                ' first user to run the program is kept.
                If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\AutoPic", "User", "") = "" Then
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\AutoPic", "User", My.User.Name)
                End If
            Catch ex As Exception

            End Try

            ' DownloadSwitch "0" selects web mode and any other value selects local mode, matching
            ' the values Button保存设置 writes back.
            If x.DocumentElement.GetAttribute("DownloadSwitch") = "0" Then
                Me.Option网上下载.Checked = True
            Else
                Me.Option本地循环.Checked = True
            End If

            ' {APP} lets the stored paths follow the install folder; Button保存设置 reverses this
            ' replacement before saving.
            Me.Text存储路径.Text = x.DocumentElement.GetAttribute("DownloadPath").Replace("{APP}", My.Application.Info.DirectoryPath)
            Me.TextFolder.Text = x.DocumentElement.GetAttribute("CyclePath").Replace("{APP}", My.Application.Info.DirectoryPath)

            Me.Text小时数Web.Text = x.DocumentElement.GetAttribute("TimeFromWeb")
            Me.Text小时数Local.Text = x.DocumentElement.GetAttribute("TimeFromLocal")
            ' Boolean.Parse throws on anything other than True or False (in any letter case),
            ' which ends the outer Try.
            Me.Check开关.Checked = Boolean.Parse(x.DocumentElement.GetAttribute("Start"))

            Dim y As Integer = 20
            For Each xe As Xml.XmlElement In x.DocumentElement.GetElementsByTagName("Classes")(0)
                Try
                    ' Boxes stack 23 pixels apart, so the tops are 20, 43, 66 and so on. A class
                    ' with an unparsable Checked value is skipped and leaves no gap.
                    Me.Group类别.Controls.Add(New CheckBox With {.Left = 20, .Top = y, .Height = 18, .TextAlign = ContentAlignment.MiddleLeft, .CheckAlign = ContentAlignment.MiddleLeft, .Text = xe.GetAttribute("Name"), .Checked = Boolean.Parse(xe.GetAttribute("Checked"))})
                    y += 23
                Catch ex As Exception

                End Try
            Next
            ' The refresh rewrites Setting.xml but not the check boxes, so categories it adds show
            ' up only the next time the form is shown.
            Dim 分类列表线程 As New System.Threading.Thread(AddressOf 下载分类列表)
            分类列表线程.Start()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes TileWallpaper and WallPaper under the user's Desktop key, then applies the file
    ''' through SystemParametersInfo; any error is swallowed and leaves the current wallpaper as it
    ''' is.
    ''' </summary>
    Private Sub 设置生效(ByVal 文件全名 As String)
        Try
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Control Panel\Desktop", "TileWallpaper", "0")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Control Panel\Desktop", "WallPaper", 文件全名)
            Call SystemParametersInfo(SPI_SETDESKWALLPAPER, 1, 文件全名, SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs off the UI thread. If the category query or the file load throws, nothing is saved and
    ''' Setting.xml stays unchanged.
    ''' </summary>
    Private Sub 下载分类列表()
        Try
            Dim s As String() = Modu.网络服务.获取分类列表()
            Dim doc As New System.Xml.XmlDocument
            doc.Load(My.Application.Info.DirectoryPath & "\Setting.xml")
            Dim n的Classes As Xml.XmlElement = doc.DocumentElement.GetElementsByTagName("Classes")(0)
            ' Clone copies the whole subtree, and it must be taken before RemoveAll, which clears
            ' both the children and the attributes of Classes.
            Dim n的备份 As System.Xml.XmlElement = n的Classes.Clone

            n的Classes.RemoveAll()

            ' Names are trimmed both when stored and when looked up, so " Sky" from the server
            ' matches a stored "Sky".
            For Each x In s
                ' 写入XML文档
                Dim xe As Xml.XmlElement = n的Classes.AppendChild(doc.CreateElement("Class"))
                xe.Attributes.Append(doc.CreateAttribute("Name")).Value = x.Trim
                xe.Attributes.Append(doc.CreateAttribute("Checked")).Value = 查找指定Class的选择状态(n的备份, x.Trim)
            Next

            doc.Save(My.Application.Info.DirectoryPath & "\Setting.xml")
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Every key is dropped except codes 48 to 57 (the digits 0 to 9) and 8 (backspace).
    ''' </summary>
    Private Sub Text小时数_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = True
        If (Asc(e.KeyChar) >= 48 AndAlso Asc(e.KeyChar) <= 57) OrElse Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If

    End Sub
    Private Sub Button浏览_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button浏览.Click
        ' An open-file dialog is used, so the folder is taken from the path of the file the user
        ' picks.
        If Me.OpenDlg.ShowDialog = Windows.Forms.DialogResult.OK AndAlso Me.OpenDlg.FileName <> "" Then
            '允许选择的文件夹中有图片库定义文件 在创建壁纸更换时进行检测
            Me.TextFolder.Text = 取文件夹(Me.OpenDlg.FileName)
        End If

    End Sub
    Private Sub Button浏览存储路径_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button浏览存储路径.Click
        If Me.OpenDlg.ShowDialog = Windows.Forms.DialogResult.OK AndAlso Me.OpenDlg.FileName <> "" Then
            '允许选择的文件夹中有图片库定义文件 在创建壁纸更换时进行检测
            ' The category name is appended to DownloadPath, so it ends with a separator.
            Me.Text存储路径.Text = 取文件夹(Me.OpenDlg.FileName) & "\"
        End If
    End Sub
    ''' <summary>
    ''' Scans backwards for the last separator: "C:\a\b.jpg" gives "C:\a", and a path without any
    ''' separator is returned unchanged.
    ''' </summary>
    Private Function 取文件夹(ByVal p As String) As String
        For i = p.Length - 1 To 0 Step -1
            If p.Substring(i, 1) = "\" Or p.Substring(i, 1) = "/" Then
                Return p.Substring(0, i)
            End If
        Next
        Return p
    End Function
    ''' <summary>
    ''' The first Class with a matching Name wins; a name not found in the backup, such as a new
    ''' category, defaults to "False".
    ''' </summary>
    Private Function 查找指定Class的选择状态(ByVal n的备份 As Xml.XmlElement, ByVal ClassName As String) As String
        For Each x As Xml.XmlElement In n的备份.ChildNodes
            If x.GetAttribute("Name") = ClassName Then
                Return x.GetAttribute("Checked")
            End If
        Next
        Return "False"
    End Function
    Private Sub Button取消_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button取消.Click
        Me.Close()
    End Sub
    Private Sub Button保存设置_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button保存设置.Click
        Try
            '至少选择了一种图片类别  


            Dim 未选择图片类别 As Boolean = True
            ' Saving is refused unless at least one category box is ticked.
            For Each cb As CheckBox In Me.Group类别.Controls
                If cb.Checked Then
                    未选择图片类别 = False
                    Exit For
                End If
            Next
            If 未选择图片类别 = False Then
                Dim x As New Xml.XmlDocument
                x.Load(My.Application.Info.DirectoryPath & "\Setting.xml")
                x.DocumentElement.Attributes("Start").Value = IIf(Me.Check开关.Checked, "True", "False")

                For Each cb As CheckBox In Me.Group类别.Controls
                    ' Boxes are matched to Class elements by text; a Class with no box keeps its
                    ' stored Checked value.
                    For Each xe As Xml.XmlElement In x.DocumentElement.GetElementsByTagName("Classes")(0).ChildNodes
                        If xe.GetAttribute("Name") = cb.Text Then
                            xe.Attributes.GetNamedItem("Checked").Value = IIf(cb.Checked, "True", "False")
                        End If
                    Next
                Next

                x.DocumentElement.Attributes("DownloadSwitch").Value = IIf(Me.Option网上下载.Checked, "0", "1")
                ' The install folder is swapped back to {APP} so the saved paths stay valid if the
                ' folder moves.
                x.DocumentElement.Attributes("DownloadPath").Value = Me.Text存储路径.Text.Replace(My.Application.Info.DirectoryPath, "{APP}")
                x.DocumentElement.Attributes("CyclePath").Value = Me.TextFolder.Text.Replace(My.Application.Info.DirectoryPath, "{APP}")
                x.DocumentElement.Attributes("TimeFromWeb").Value = Me.Text小时数Web.Text
                x.DocumentElement.Attributes("TimeFromLocal").Value = Me.Text小时数Local.Text

                x.Save(My.Application.Info.DirectoryPath & "\Setting.xml")

            Else
                MessageBox.Show("至少应该选择一个图片类别。", "错误")
            End If

        Catch ex As Exception
            MessageBox.Show("保存失败！请重试。" & vbNewLine & ex.ToString, "错误")
        End Try
    End Sub
    ''' <summary>
    ''' The categories are read from Setting.xml rather than from the boxes, so ticks that have not
    ''' been saved do not affect this pick.
    ''' </summary>
    Private Sub Button立即更换_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button立即更换.Click
        Try
            Dim d As String = ""
            Dim 换出的类别 As String = ""
            Dim cs As New Collection(Of String)
            Dim doc As New Xml.XmlDocument
            doc.Load(My.Application.Info.DirectoryPath & "\Setting.xml")

            For Each xe As Xml.XmlElement In doc.DocumentElement.GetElementsByTagName("Classes")(0).ChildNodes
                If xe.GetAttribute("Checked") = "True" Then
                    cs.Add(xe.GetAttribute("Name"))
                End If
            Next

            ' Int(Rnd() * n) gives an index from 0 to n - 1; with three categories and Rnd 0.7,
            ' 2.1 truncates to index 2.
            Randomize()
            ' Local mode takes no category, so none ticked leaves the name empty.
            If cs.Count > 0 Then 换出的类别 = cs(Int(Rnd() * cs.Count))

            If Me.Option网上下载.Checked Then
                '下载联网壁纸
                '从网上下载的图片存储在下面路径中
                Dim sPath As String = doc.DocumentElement.GetAttribute("DownloadPath").Replace("{APP}", My.Application.Info.DirectoryPath)

                ' Checking the category and the wallpaper name keeps every file this method writes
                ' inside DownloadPath.
                If Not 是单个文件名(换出的类别) Then
                    Exit Sub
                End If

                If Not Directory.Exists(sPath) Then
                    Directory.CreateDirectory(sPath)
                End If

                ' Plain concatenation relies on DownloadPath ending in a separator, which the
                ' browse button adds.
                If Not Directory.Exists(sPath & 换出的类别) Then
                    Directory.CreateDirectory(sPath & 换出的类别)
                End If

                '随机获取了一张
                Dim s壁纸URL As String = Modu.网络服务.随机获取一张壁纸(换出的类别, "", "")
                '文件名
                Dim s壁纸名称 As String = 获取文件名称(s壁纸URL)
                If Not 是单个文件名(s壁纸名称) Then
                    Exit Sub
                End If

                Dim s终结路径 As String = sPath & 换出的类别 & "\" & s壁纸名称

                '如果文件已下载，则跳过
                If Not File.Exists(s终结路径) Then
                    '下载新的壁纸
                    正在下载 = True
                    ' The button is disabled during the download so a second click cannot start
                    ' another download while the loop below pumps messages.
                    Me.Button立即更换.Text = "正在下载......"
                    Me.Button立即更换.Enabled = False

                    ' 下载线程 receives the URL as its state argument.
                    Threading.ThreadPool.QueueUserWorkItem(AddressOf 下载线程, s壁纸URL)


                    Do Until 正在下载 = False
                        Application.DoEvents()
                    Loop

                    Me.Button立即更换.Text = "立即更换一张壁纸"
                    Me.Button立即更换.Enabled = True

                    ' 下载线程 leaves 下载的数据 Nothing when the download failed.
                    If 下载的数据 Is Nothing Then
                        Exit Sub
                    End If

                    ' FileMode.Create replaces any partial file at this path.
                    Using f As New FileStream(s终结路径, FileMode.Create)
                        f.Write(下载的数据, 0, 下载的数据.Length)
                    End Using

                End If
                '下载过的图片可能是非bmp的，无论如何都要转成bmp
                If Not s终结路径.ToLower.EndsWith(".bmp") Then
                    ' A failed conversion ends the method without changing the wallpaper, but a
                    ' downloaded file stays in the category folder and is reused on later picks.
                    Try
                        '不是bmp的
                        d = My.Application.Info.DirectoryPath & "\Show.bmp"

                        Using b As New System.Drawing.Bitmap(s终结路径)
                            b.Save(d, System.Drawing.Imaging.ImageFormat.Bmp)
                        End Using
                    Catch ex As Exception
                        Exit Sub

                    End Try
                Else
                    ' Bitmaps are applied in place, without a copy to Show.bmp.
                    d = s终结路径
                End If
            ElseIf Me.Option本地循环.Checked Then
                '顺序自用指定文件夹内所有文件
                Dim s文件夹 As String = doc.DocumentElement.GetAttribute("CyclePath").Replace("{APP}", My.Application.Info.DirectoryPath)
                Dim ls壁纸库 As New Collection(Of String)
                ' .db files are skipped whatever their letter case; all other files are taken
                ' whatever their type.
                For Each s In Directory.GetFiles(s文件夹)
                    If Not s.ToLower.EndsWith(".db") Then
                        ls壁纸库.Add(s)
                    End If
                Next

                ' Only one level of subfolders is scanned. Every non-.db file is taken, and an image
                ' that cannot be converted changes nothing.
                For Each 子文件夹 As String In Directory.GetDirectories(s文件夹)
                    For Each s In Directory.GetFiles(子文件夹)
                        If Not s.ToLower.EndsWith(".db") Then
                            ls壁纸库.Add(s)
                        End If
                    Next
                Next

                Randomize()
                ' If the folder holds no usable files, index 0 of an empty collection throws, and
                ' the outer Catch leaves the wallpaper unchanged.
                Dim 换出的文件 As String = ls壁纸库(Int(Rnd() * ls壁纸库.Count))

                If Not 换出的文件.ToLower.EndsWith(".bmp") Then
                    Try
                        '不是bmp的
                        d = My.Application.Info.DirectoryPath & "\Show.bmp"

                        Using b As New System.Drawing.Bitmap(换出的文件)
                            b.Save(d, System.Drawing.Imaging.ImageFormat.Bmp)
                        End Using
                    Catch ex As Exception
                        Exit Sub

                    End Try
                Else
                    d = 换出的文件
                End If
            End If

            设置生效(d)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Applies the backup taken at start-up, then copies it back to Show.bmp so that file again
    ''' holds the pre-session image.
    ''' </summary>
    Private Sub Button取消本次更换_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button取消本次更换.Click
        Try
            If File.Exists(My.Application.Info.DirectoryPath & "\ShowOri.bmp") Then
                设置生效(My.Application.Info.DirectoryPath & "\ShowOri.bmp")

                '复制ShowOri.bmp到Show.bmp
                File.Copy(My.Application.Info.DirectoryPath & "\ShowOri.bmp", My.Application.Info.DirectoryPath & "\Show.bmp", True)
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The data is stored before 正在下载 is cleared, so the polling UI thread never reads a stale
    ''' result.
    ''' </summary>
    Private Sub 下载线程(ByVal 相对路径 As String)
        Try
            下载的数据 = Modu.网络服务.下载壁纸(相对路径)
        Catch ex As Exception
            下载的数据 = Nothing
        End Try
        正在下载 = False

    End Sub
End Class
