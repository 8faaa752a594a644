''' <summary>
''' Runs the installation when the form is shown. It first reads the deployment script into the
''' Files list, then copies, registers or links each non-service entry, and only after that pass
''' copies and installs the service entries. Placeholders in script paths are expanded by 转换路径, and
''' GetPath gives the folder that must exist before each copy. Errors are written to the 已完成 form's
''' label, and that form is shown when both passes end.
''' </summary>
Public Class 进度

    Private Declare Function CreateLink Lib "CreateShortcut.dll" (ByVal 快捷方式路径 As String, ByVal 源文件 As String, ByVal 目标 As String) As Boolean

    Private Sub Button取消_Click(sender As Object, e As EventArgs) Handles Button取消.Click
        If MessageBox.Show("确定要退出安装程序？", My.Application.Info.Title, MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
            Application.Exit()
        End If
    End Sub
    Private Sub 进度_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim 原始地址 As String = ""
        Dim 目标地址 As String = ""
        Dim 临时 As String
        Dim d As New Xml.XmlDocument
        ' With no resolver, the loader does not fetch external DTDs or entities named in the
        ' script.
        d.XmlResolver = Nothing
        d.Load(My.Application.Info.DirectoryPath & "\Inc\布署脚本.stp")
        ' Entries are the children of the root's first child, and each one needs the 类型, 本地文件地址
        ' and 目标文件地址 attributes.
        For Each n As Xml.XmlNode In d.DocumentElement.ChildNodes(0)
            Application.DoEvents()
            ' For a shortcut, the local address is a placeholder path to expand, not a file inside
            ' the package's Inc\Files folder.
            If n.Attributes.GetNamedItem("类型").Value = "快捷方式" Then
                原始地址 = 转换路径(n.Attributes.GetNamedItem("本地文件地址").Value)
            Else
                原始地址 = My.Application.Info.DirectoryPath & "\Inc\Files\" & n.Attributes.GetNamedItem("本地文件地址").Value
            End If
            目标地址 = 转换路径(n.Attributes.GetNamedItem("目标文件地址").Value)
            Files.Add(New 文件信息 With {.安装包中的位置 = 原始地址, .目标位置 = 目标地址, .类型 = n.Attributes.GetNamedItem("类型").Value})
        Next
        Label说明.Text = "请稍候...正在复制文件..."
        For i As Integer = 0 To Files.Count - 1
            Try
                If Files(i).类型 <> "服务" Then
                    临时 = GetPath(Files(i).目标位置)
                    If Not System.IO.Directory.Exists(临时) Then
                        System.IO.Directory.CreateDirectory(临时)
                    End If
                    If Files(i).类型 = "复制" Then
                        System.IO.File.Copy(Files(i).安装包中的位置, Files(i).目标位置, True)
                    ElseIf Files(i).类型 = "注册" Then
                        System.IO.File.Copy(Files(i).安装包中的位置, Files(i).目标位置, True)
                        ' The call waits for regsvr32, which runs silently with /s, so each
                        ' registration ends before the next entry starts.
                        Shell("regsvr32 """ & Files(i).目标位置 & """ /s", AppWinStyle.Hide, True)
                    ElseIf Files(i).类型 = "快捷方式" Then
                        ' Placeholder values such as the start-menu one end with a backslash, so
                        ' joining them to a script path can leave doubled separators.
                        Dim 源文件 As String = Replace(Files(i).安装包中的位置, "\\", "\")
                        Dim 快捷方式路径 As String = Replace(GetPath(源文件), "\\", "\")
                        Dim 目标 As String = Replace(Files(i).目标位置, "\\", "\")
                        临时 = GetPath(源文件)
                        If Not System.IO.Directory.Exists(临时) Then
                            System.IO.Directory.CreateDirectory(临时)
                        End If
                        临时 = GetPath(目标)
                        If Not System.IO.Directory.Exists(临时) Then
                            System.IO.Directory.CreateDirectory(临时)
                        End If
                        CreateLink(快捷方式路径, 源文件, 目标)
                    Else
                        ' The last catch below swallows this, so an unknown type skips the entry
                        ' and setup continues.
                        Throw New Exception("文件类型错误！")
                    End If
                End If
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException
                ' A file or folder that could not be made, or regsvr32 not found: the finish page
                ' says so.
                已完成.Label说明.Text = "桌面壁纸自动更换软件未能安装完成：" & vbNewLine & ex.Message
            Catch ex As Exception
            End Try
            ' With four entries the bar reads 25, 50, 75 and 100; an empty list skips the loop, so
            ' there is no division by zero.
            Progress.Value = Int(100 * (i + 1) / Files.Count)
            Application.DoEvents()
        Next
        Label说明.Text = "请稍候...正在安装后台服务..."
        ' Services are handled in a second pass, after every other file has been placed.
        For i As Integer = 0 To Files.Count - 1
            Try
                If Files(i).类型 = "服务" Then
                    临时 = GetPath(Files(i).目标位置)
                    If Not System.IO.Directory.Exists(临时) Then
                        System.IO.Directory.CreateDirectory(临时)
                    End If
                    System.IO.File.Copy(Files(i).安装包中的位置, Files(i).目标位置, True)
                    ' The call does not wait, so installutil runs alongside the rest of the loop.
                    Shell("""" & My.Application.Info.DirectoryPath & "\installutil.exe"" """ & Files(i).目标位置 & """", AppWinStyle.MinimizedFocus)
                End If
            Catch ex As Exception
                已完成.Label说明.Text = "桌面壁纸自动更换软件未能安装完成：" & vbNewLine & ex.Message
            End Try
            Progress.Value = Int(100 * (i + 1) / Files.Count)
            Application.DoEvents()
        Next
        已完成.Show()
        Me.Close()
    End Sub
    Private Function GetPath(s As String) As String
        ' Scans back to the last backslash, so "C:\a\b.txt" gives "C:\a\"; a string with no
        ' backslash comes back unchanged.
        For i = s.Length - 1 To 0 Step -1
            If s.Substring(i, 1) = "\" Then
                Return s.Substring(0, i + 1)
            End If
        Next
        Return s
    End Function
    Private Function 转换路径(s As String) As String
        s = Replace(s, "$ApplicationPath$", 安装路径)
        s = Replace(s, "$DesktopPath$", Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        ' Adds a 程序 subfolder with a trailing backslash to the start-menu folder.
        s = Replace(s, "$StartMenuPath$", Environment.GetFolderPath(Environment.SpecialFolder.StartMenu) & "\程序\")
        Return s
    End Function
End Class
