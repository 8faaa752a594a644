' A stand-in for the wallpaper web service, which is not part of this code: it answers the four
' SOAP operations that the settings program and the service call, from a folder of pictures
' (each subfolder a category, each file in it a picture).
' Start: mono 桌面壁纸网络服务.exe <picture folder> [port, 1722 by default]
Module 桌面壁纸网络服务

    ReadOnly soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    ReadOnly 服务命名空间 As XNamespace = "http://alritia.com/"
    Private 图片目录 As String
    Private ReadOnly 已知调用者 As New List(Of String)
    Private ReadOnly 随机数 As New Random

    Sub Main(ByVal args() As String)
        图片目录 = Path.GetFullPath(args(0))
        Dim 监听 As New Net.HttpListener
        监听.Prefixes.Add("http://localhost:" & If(args.Length > 1, args(1), "1722") & "/")
        监听.Start()
        Console.WriteLine("桌面壁纸网络服务 (stand-in) listening on " & 监听.Prefixes.First & ", pictures in " & 图片目录)
        Do
            应答(监听.GetContext())
        Loop
    End Sub

    ' Mono's client percent-encodes the SOAPAction header, so the operation is the body's element.
    Private Sub 应答(ByVal 上下文 As Net.HttpListenerContext)
        Dim 正文 As XElement
        Try
            Dim 请求 As XElement = XDocument.Load(上下文.Request.InputStream).Root.Element(soap + "Body").Elements.First
            If 请求.Name.Namespace <> 服务命名空间 Then
                Throw New ArgumentException("不是 http://alritia.com/ 的操作：" & 请求.Name.ToString)
            End If
            Dim 操作 As String = 请求.Name.LocalName
            正文 = New XElement(服务命名空间 + (操作 & "Response"), New XElement(服务命名空间 + (操作 & "Result"), 执行(操作, 请求, 上下文.Request.RemoteEndPoint.Address.ToString)))
            上下文.Response.StatusCode = 200
        Catch ex As Exception
            正文 = New XElement(soap + "Fault", New XElement("faultcode", "soap:Server"), New XElement("faultstring", ex.Message))
            上下文.Response.StatusCode = 500
        End Try
        Dim 数据() As Byte = Text.Encoding.UTF8.GetBytes(New XDocument(New XElement(soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", soap), New XElement(soap + "Body", 正文))).ToString(SaveOptions.DisableFormatting))
        上下文.Response.ContentType = "text/xml; charset=utf-8"
        上下文.Response.OutputStream.Write(数据, 0, 数据.Length)
        上下文.Response.Close()
    End Sub

    ' The content of <OPResult>: text for a String, <string> children for a String(), base64 for a Byte().
    Private Function 执行(ByVal 操作 As String, ByVal 请求 As XElement, ByVal 来源地址 As String) As Object
        Dim 参数 = Function(名称 As String) CStr(请求.Element(服务命名空间 + 名称))
        Select Case 操作
            Case "获取分类列表"
                Return 分类列表().Select(Function(s) New XElement(服务命名空间 + "string", s))
            Case "随机获取一张壁纸"
                Dim 分类名称 As String = 参数("分类名称")
                Dim 图片() As String = 分类中的图片(分类名称)
                If 图片.Length = 0 Then
                    Throw New ArgumentException("分类中没有壁纸：" & 分类名称)
                End If
                Return 分类名称 & "/" & 图片(随机数.Next(图片.Length))
            Case "下载壁纸"
                Dim 部分() As String = 参数("相对地址").Split("/"c)
                If 部分.Length <> 2 OrElse Not 分类中的图片(部分(0)).Contains(部分(1)) Then
                    Throw New ArgumentException("没有这张壁纸：" & 参数("相对地址"))
                End If
                Return Convert.ToBase64String(File.ReadAllBytes(Path.Combine(图片目录, 部分(0), 部分(1))))
            Case "获取点对点图片代理服务器地址"
                Dim 调用者 As String = 参数("Name") & "@" & If(参数("IP") = "", 来源地址, 参数("IP"))
                Dim 此前的调用者() As String = 已知调用者.Where(Function(s) s <> 调用者).ToArray
                If Not 已知调用者.Contains(调用者) Then
                    已知调用者.Add(调用者)
                End If
                Return 此前的调用者.Select(Function(s) New XElement(服务命名空间 + "string", s))
            Case Else
                Throw New NotSupportedException("不支持的操作：" & 操作)
        End Select
    End Function

    Private Function 分类列表() As String()
        Return Directory.GetDirectories(图片目录).Select(Function(d) Path.GetFileName(d)).ToArray
    End Function

    Private Function 分类中的图片(ByVal 分类名称 As String) As String()
        If Not 分类列表().Contains(分类名称) Then
            Throw New ArgumentException("没有这个分类：" & 分类名称)
        End If
        Return Directory.GetFiles(Path.Combine(图片目录, 分类名称)).Select(Function(f) Path.GetFileName(f)).ToArray
    End Function
End Module
