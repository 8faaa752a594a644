' Implements a SOAP client for a remote service with thirteen operations covering categories,
' styles, traits, wallpaper upload and download, random selection and peer proxy lookup. Each
' operation comes in three parts. A blocking function posts the request through the base Invoke
' and casts the first result. A pair of Async overloads queue the same request through InvokeAsync
' with a callback created once per operation. A private completion handler turns the base
' completion arguments into an operation-specific event. The Url and UseDefaultCredentials
' properties share a flag so that credentials switched on automatically for a localhost endpoint
' are switched off again when the endpoint moves elsewhere.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Web壁纸服务
    
    ''' <summary>
    ''' SOAP proxy class whose binding attribute ties every operation below to one service binding.
    ''' DebuggerStepThrough makes the debugger step over these members instead of into them. All
    ''' network work is delegated to SoapHttpClientProtocol, so this class only names operations,
    ''' shapes arguments and relays completions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="桌面壁纸网络服务Soap", [Namespace]:="http://alritia.com/")>  _
    Public Class 桌面壁纸网络服务
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks, one field per operation, each created on the first Async call for
        ''' its operation and reused afterwards. They stay Nothing until that first call.
        ''' </summary>
        Private 添加分类OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 删除分类OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 添加风格OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 删除风格OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 添加性格OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 删除性格OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 添加壁纸OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 随机获取一张壁纸OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 下载壁纸OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 获取分类列表OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 获取风格列表OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 获取性格列表OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 获取点对点图片代理服务器地址OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once anyone other than the constructor's localhost branch has chosen the credential
        ''' setting. While it is False, the Url setter may turn default credentials back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from application settings and picks credentials from where it points.
        ''' Assigning Me.Url goes through the shadowing setter below, not straight to the base
        ''' property.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.桌面壁纸更换设置_Web壁纸服务_桌面壁纸网络服务
            ' For a localhost endpoint on a port of 1024 or more, default credentials are turned
            ' on. The flag is then marked as not explicit so a later move to another host can undo
            ' it.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowing property, which sets the flag to
                ' True. The next line must therefore come after it to put the flag back to False;
                ' reversing the two lines would leave the automatic setting looking explicit.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint the flag is set to True, so later Url changes never touch
                ' the credential setting that the caller or the base class holds.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows, not Overrides: code that reaches this object through a SoapHttpClientProtocol
        ''' reference sets the base Url directly and skips the credential reset below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Resets credentials only when three things hold: the old URL is local, the
                ' setting was automatic, and the new URL is not local. Example: from localhost
                ' port 8080 to a named remote host with the flag False, default credentials go
                ' off. From localhost 8080 to localhost 9090, the new URL is still local, so
                ' nothing changes.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written through MyBase so the flag stays False. Going through
                    ' Me.UseDefaultCredentials would mark the reset as a user choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base URL is replaced after the check, because the check must compare the old
                ' value with the new one.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any outside assignment, even one that repeats the current value, marks the setting as
        ''' explicit. From then on the Url setter leaves credentials alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' One completion event per operation. Each is raised only by its matching private
        ''' On…OperationCompleted handler after an Async call finishes, fails or is cancelled.
        ''' </summary>
        Public Event 添加分类Completed As 添加分类CompletedEventHandler
        
        Public Event 删除分类Completed As 删除分类CompletedEventHandler
        
        Public Event 添加风格Completed As 添加风格CompletedEventHandler
        
        Public Event 删除风格Completed As 删除风格CompletedEventHandler
        
        Public Event 添加性格Completed As 添加性格CompletedEventHandler
        
        Public Event 删除性格Completed As 删除性格CompletedEventHandler
        
        Public Event 添加壁纸Completed As 添加壁纸CompletedEventHandler
        
        Public Event 随机获取一张壁纸Completed As 随机获取一张壁纸CompletedEventHandler
        
        Public Event 下载壁纸Completed As 下载壁纸CompletedEventHandler
        
        Public Event 获取分类列表Completed As 获取分类列表CompletedEventHandler
        
        Public Event 获取风格列表Completed As 获取风格列表CompletedEventHandler
        
        Public Event 获取性格列表Completed As 获取性格列表CompletedEventHandler
        
        Public Event 获取点对点图片代理服务器地址Completed As 获取点对点图片代理服务器地址CompletedEventHandler
        
        ''' <summary>
        ''' The SoapDocumentMethod attribute fixes the action and namespaces. Literal use with
        ''' wrapped parameters means each parameter is sent as a child element named after the
        ''' parameter, so renaming a parameter changes the request on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/添加分类", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 添加分类(ByVal 分类名称 As String) As String
            ' The base Invoke finds this method's SOAP metadata by the name string, so the string
            ' must match the method name exactly. A SOAP fault from the server is raised here as
            ' an exception rather than returned.
            Dim results() As Object = Me.Invoke("添加分类", New Object() {分类名称})
            ' A wrapped response carries the single return value at index 0.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload; a Nothing user state means the call cannot be singled out later by
        ''' CancelAsync.
        ''' </summary>
        Public Overloads Sub 添加分类Async(ByVal 分类名称 As String)
            Me.添加分类Async(分类名称, Nothing)
        End Sub
        
        Public Overloads Sub 添加分类Async(ByVal 分类名称 As String, ByVal userState As Object)
            ' The callback is built lazily once and reused for every later call of this operation
            ' on this instance.
            If (Me.添加分类OperationCompleted Is Nothing) Then
                Me.添加分类OperationCompleted = AddressOf Me.On添加分类OperationCompleted
            End If
            ' The base class captures the caller's synchronization context, so the callback, and
            ' the event it raises, run on that context, such as the UI thread that started the
            ' call. The user state is what CancelAsync matches on.
            Me.InvokeAsync("添加分类", New Object() {分类名称}, Me.添加分类OperationCompleted, userState)
        End Sub
        
        Private Sub On添加分类OperationCompleted(ByVal arg As Object)
            ' CompletedEvent is the hidden backing delegate VB creates for the event. When no
            ' handler is attached, the finished call's results and any error are dropped silently.
            If (Not (Me.添加分类CompletedEvent) Is Nothing) Then
                ' The base class hands the completion over as Object; it is always an
                ' InvokeCompletedEventArgs for calls started by InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array, the Error, the Cancelled flag and the caller's state
                ' are passed on unchanged. Reading the return value is left to the event-args
                ' type.
                RaiseEvent 添加分类Completed(Me, New 添加分类CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same three-part pattern as the operation above, with one string parameter whose name
        ''' becomes the request element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/删除分类", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 删除分类(ByVal 分类名称 As String) As String
            Dim results() As Object = Me.Invoke("删除分类", New Object() {分类名称})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub 删除分类Async(ByVal 分类名称 As String)
            Me.删除分类Async(分类名称, Nothing)
        End Sub
        
        Public Overloads Sub 删除分类Async(ByVal 分类名称 As String, ByVal userState As Object)
            If (Me.删除分类OperationCompleted Is Nothing) Then
                Me.删除分类OperationCompleted = AddressOf Me.On删除分类OperationCompleted
            End If
            Me.InvokeAsync("删除分类", New Object() {分类名称}, Me.删除分类OperationCompleted, userState)
        End Sub
        
        Private Sub On删除分类OperationCompleted(ByVal arg As Object)
            If (Not (Me.删除分类CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 删除分类Completed(Me, New 删除分类CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same single-string request shape as the two category operations, bound to a different
        ''' SOAP action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/添加风格", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 添加风格(ByVal 风格名称 As String) As String
            Dim results() As Object = Me.Invoke("添加风格", New Object() {风格名称})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub 添加风格Async(ByVal 风格名称 As String)
            Me.添加风格Async(风格名称, Nothing)
        End Sub
        
        Public Overloads Sub 添加风格Async(ByVal 风格名称 As String, ByVal userState As Object)
            If (Me.添加风格OperationCompleted Is Nothing) Then
                Me.添加风格OperationCompleted = AddressOf Me.On添加风格OperationCompleted
            End If
            ' The operation name string here must match the one in the blocking method and the
            ' method's own name, or the base class cannot find the SOAP metadata.
            Me.InvokeAsync("添加风格", New Object() {风格名称}, Me.添加风格OperationCompleted, userState)
        End Sub
        
        Private Sub On添加风格OperationCompleted(ByVal arg As Object)
            If (Not (Me.添加风格CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 添加风格Completed(Me, New 添加风格CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Mirrors the operation above with the same parameter name, so both requests carry an
        ''' element of the same name under different actions.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/删除风格", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 删除风格(ByVal 风格名称 As String) As String
            Dim results() As Object = Me.Invoke("删除风格", New Object() {风格名称})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub 删除风格Async(ByVal 风格名称 As String)
            Me.删除风格Async(风格名称, Nothing)
        End Sub
        
        Public Overloads Sub 删除风格Async(ByVal 风格名称 As String, ByVal userState As Object)
            If (Me.删除风格OperationCompleted Is Nothing) Then
                Me.删除风格OperationCompleted = AddressOf Me.On删除风格OperationCompleted
            End If
            Me.InvokeAsync("删除风格", New Object() {风格名称}, Me.删除风格OperationCompleted, userState)
        End Sub
        
        Private Sub On删除风格OperationCompleted(ByVal arg As Object)
            If (Not (Me.删除风格CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 删除风格Completed(Me, New 删除风格CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same single-string pattern, using its own parameter name as the wire element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/添加性格", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 添加性格(ByVal 性格名称 As String) As String
            Dim results() As Object = Me.Invoke("添加性格", New Object() {性格名称})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub 添加性格Async(ByVal 性格名称 As String)
            Me.添加性格Async(性格名称, Nothing)
        End Sub
        
        Public Overloads Sub 添加性格Async(ByVal 性格名称 As String, ByVal userState As Object)
            If (Me.添加性格OperationCompleted Is Nothing) Then
                Me.添加性格OperationCompleted = AddressOf Me.On添加性格OperationCompleted
            End If
            Me.InvokeAsync("添加性格", New Object() {性格名称}, Me.添加性格OperationCompleted, userState)
        End Sub
        
        Private Sub On添加性格OperationCompleted(ByVal arg As Object)
            If (Not (Me.添加性格CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 添加性格Completed(Me, New 添加性格CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Last of the six single-string operations that return one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/删除性格", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 删除性格(ByVal 性格名称 As String) As String
            Dim results() As Object = Me.Invoke("删除性格", New Object() {性格名称})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub 删除性格Async(ByVal 性格名称 As String)
            Me.删除性格Async(性格名称, Nothing)
        End Sub
        
        Public Overloads Sub 删除性格Async(ByVal 性格名称 As String, ByVal userState As Object)
            If (Me.删除性格OperationCompleted Is Nothing) Then
                Me.删除性格OperationCompleted = AddressOf Me.On删除性格OperationCompleted
            End If
            Me.InvokeAsync("删除性格", New Object() {性格名称}, Me.删除性格OperationCompleted, userState)
        End Sub
        
        Private Sub On删除性格OperationCompleted(ByVal arg As Object)
            If (Not (Me.删除性格CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 删除性格Completed(Me, New 删除性格CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The image bytes are sent as base64Binary text inside the XML; the four strings follow as
        ''' separate elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/添加壁纸", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 添加壁纸(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal 图像数据() As Byte, ByVal 名称 As String, ByVal 分类名称 As String, ByVal 风格名称 As String, ByVal 性格名称 As String) As String
            ' The array order must match the parameter order of the attributed method, because the
            ' base class pairs values with parameters by position.
            Dim results() As Object = Me.Invoke("添加壁纸", New Object() {图像数据, 名称, 分类名称, 风格名称, 性格名称})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub 添加壁纸Async(ByVal 图像数据() As Byte, ByVal 名称 As String, ByVal 分类名称 As String, ByVal 风格名称 As String, ByVal 性格名称 As String)
            Me.添加壁纸Async(图像数据, 名称, 分类名称, 风格名称, 性格名称, Nothing)
        End Sub
        
        Public Overloads Sub 添加壁纸Async(ByVal 图像数据() As Byte, ByVal 名称 As String, ByVal 分类名称 As String, ByVal 风格名称 As String, ByVal 性格名称 As String, ByVal userState As Object)
            If (Me.添加壁纸OperationCompleted Is Nothing) Then
                Me.添加壁纸OperationCompleted = AddressOf Me.On添加壁纸OperationCompleted
            End If
            ' The same five values in the same order as the blocking call. The byte array is
            ' passed by reference into the queued request, so changing it before the call is sent
            ' can change what goes out.
            Me.InvokeAsync("添加壁纸", New Object() {图像数据, 名称, 分类名称, 风格名称, 性格名称}, Me.添加壁纸OperationCompleted, userState)
        End Sub
        
        Private Sub On添加壁纸OperationCompleted(ByVal arg As Object)
            If (Not (Me.添加壁纸CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 添加壁纸Completed(Me, New 添加壁纸CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three string filters in, one string out. Order in the argument array follows the
        ''' declared parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/随机获取一张壁纸", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 随机获取一张壁纸(ByVal 分类名称 As String, ByVal 风格名称 As String, ByVal 性格名称 As String) As String
            Dim results() As Object = Me.Invoke("随机获取一张壁纸", New Object() {分类名称, 风格名称, 性格名称})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub 随机获取一张壁纸Async(ByVal 分类名称 As String, ByVal 风格名称 As String, ByVal 性格名称 As String)
            Me.随机获取一张壁纸Async(分类名称, 风格名称, 性格名称, Nothing)
        End Sub
        
        Public Overloads Sub 随机获取一张壁纸Async(ByVal 分类名称 As String, ByVal 风格名称 As String, ByVal 性格名称 As String, ByVal userState As Object)
            If (Me.随机获取一张壁纸OperationCompleted Is Nothing) Then
                Me.随机获取一张壁纸OperationCompleted = AddressOf Me.On随机获取一张壁纸OperationCompleted
            End If
            Me.InvokeAsync("随机获取一张壁纸", New Object() {分类名称, 风格名称, 性格名称}, Me.随机获取一张壁纸OperationCompleted, userState)
        End Sub
        
        Private Sub On随机获取一张壁纸OperationCompleted(ByVal arg As Object)
            If (Not (Me.随机获取一张壁纸CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 随机获取一张壁纸Completed(Me, New 随机获取一张壁纸CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return attribute makes the response element decode from base64 back into raw bytes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/下载壁纸", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 下载壁纸(ByVal 相对地址 As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("下载壁纸", New Object() {相对地址})
            ' The cast is to a byte array, not a string. Callers get the decoded image content, or
            ' Nothing if the response element was absent.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub 下载壁纸Async(ByVal 相对地址 As String)
            Me.下载壁纸Async(相对地址, Nothing)
        End Sub
        
        Public Overloads Sub 下载壁纸Async(ByVal 相对地址 As String, ByVal userState As Object)
            If (Me.下载壁纸OperationCompleted Is Nothing) Then
                Me.下载壁纸OperationCompleted = AddressOf Me.On下载壁纸OperationCompleted
            End If
            ' Completion reaches 下载壁纸Completed through the same captured-context callback as the
            ' other operations. Large downloads therefore finish without blocking the caller's
            ' thread.
            Me.InvokeAsync("下载壁纸", New Object() {相对地址}, Me.下载壁纸OperationCompleted, userState)
        End Sub
        
        Private Sub On下载壁纸OperationCompleted(ByVal arg As Object)
            If (Not (Me.下载壁纸CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 下载壁纸Completed(Me, New 下载壁纸CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns a string array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/获取分类列表", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 获取分类列表() As String()
            ' New Object(-1) {} is an empty array: an upper bound of -1 gives zero elements, which
            ' matches a method with no parameters.
            Dim results() As Object = Me.Invoke("获取分类列表", New Object(-1) {})
            ' The response element deserializes to a String array; the cast fails at run time if
            ' the response holds another type.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub 获取分类列表Async()
            Me.获取分类列表Async(Nothing)
        End Sub
        
        Public Overloads Sub 获取分类列表Async(ByVal userState As Object)
            If (Me.获取分类列表OperationCompleted Is Nothing) Then
                Me.获取分类列表OperationCompleted = AddressOf Me.On获取分类列表OperationCompleted
            End If
            ' An empty argument array is passed here as well, so the async request matches the
            ' blocking one exactly.
            Me.InvokeAsync("获取分类列表", New Object(-1) {}, Me.获取分类列表OperationCompleted, userState)
        End Sub
        
        Private Sub On获取分类列表OperationCompleted(ByVal arg As Object)
            If (Not (Me.获取分类列表CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 获取分类列表Completed(Me, New 获取分类列表CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same no-argument list pattern as the operation above, with a different action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/获取风格列表", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 获取风格列表() As String()
            Dim results() As Object = Me.Invoke("获取风格列表", New Object(-1) {})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub 获取风格列表Async()
            Me.获取风格列表Async(Nothing)
        End Sub
        
        Public Overloads Sub 获取风格列表Async(ByVal userState As Object)
            If (Me.获取风格列表OperationCompleted Is Nothing) Then
                Me.获取风格列表OperationCompleted = AddressOf Me.On获取风格列表OperationCompleted
            End If
            ' Reuses the lazily created callback for this operation on every call.
            Me.InvokeAsync("获取风格列表", New Object(-1) {}, Me.获取风格列表OperationCompleted, userState)
        End Sub
        
        Private Sub On获取风格列表OperationCompleted(ByVal arg As Object)
            If (Not (Me.获取风格列表CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 获取风格列表Completed(Me, New 获取风格列表CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Third no-argument list operation; its response is cast the same way to a String array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/获取性格列表", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 获取性格列表() As String()
            Dim results() As Object = Me.Invoke("获取性格列表", New Object(-1) {})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub 获取性格列表Async()
            Me.获取性格列表Async(Nothing)
        End Sub
        
        Public Overloads Sub 获取性格列表Async(ByVal userState As Object)
            If (Me.获取性格列表OperationCompleted Is Nothing) Then
                Me.获取性格列表OperationCompleted = AddressOf Me.On获取性格列表OperationCompleted
            End If
            ' Any user state passed here comes back unchanged in the completion event, which lets
            ' a caller tell overlapping requests apart.
            Me.InvokeAsync("获取性格列表", New Object(-1) {}, Me.获取性格列表OperationCompleted, userState)
        End Sub
        
        Private Sub On获取性格列表OperationCompleted(ByVal arg As Object)
            If (Not (Me.获取性格列表CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 获取性格列表Completed(Me, New 获取性格列表CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three strings in, a String array out. These parameter names are the element names in the
        ''' request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/获取点对点图片代理服务器地址", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 获取点对点图片代理服务器地址(ByVal ProductName As String, ByVal Name As String, ByVal IP As String) As String()
            ' The argument order ProductName, Name, IP must stay aligned with the declared
            ' parameters.
            Dim results() As Object = Me.Invoke("获取点对点图片代理服务器地址", New Object() {ProductName, Name, IP})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub 获取点对点图片代理服务器地址Async(ByVal ProductName As String, ByVal Name As String, ByVal IP As String)
            Me.获取点对点图片代理服务器地址Async(ProductName, Name, IP, Nothing)
        End Sub
        
        Public Overloads Sub 获取点对点图片代理服务器地址Async(ByVal ProductName As String, ByVal Name As String, ByVal IP As String, ByVal userState As Object)
            If (Me.获取点对点图片代理服务器地址OperationCompleted Is Nothing) Then
                Me.获取点对点图片代理服务器地址OperationCompleted = AddressOf Me.On获取点对点图片代理服务器地址OperationCompleted
            End If
            ' Same three values in the same order as the blocking version, plus the caller's state
            ' for cancellation and matching.
            Me.InvokeAsync("获取点对点图片代理服务器地址", New Object() {ProductName, Name, IP}, Me.获取点对点图片代理服务器地址OperationCompleted, userState)
        End Sub
        
        Private Sub On获取点对点图片代理服务器地址OperationCompleted(ByVal arg As Object)
            ' As with every operation, the event is skipped when nobody has subscribed.
            If (Not (Me.获取点对点图片代理服务器地址CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 获取点对点图片代理服务器地址Completed(Me, New 获取点对点图片代理服务器地址CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class. The pending call queued with an equal user state is aborted,
        ''' and its completion event then reports Cancelled. Calls started with a Nothing state
        ''' cannot be targeted this way.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as local only when its host is literally localhost, ignoring case, and its
        ''' port is 1024 or higher. Example: localhost with port 8080 gives True. Localhost with no
        ''' port gives Port 80 for http, which is below 1024, so False. A numeric loopback address
        ''' also gives False because the host text differs.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Nothing and String.Empty count as not local, so the constructor and the Url
                ' setter never enable or reset credentials for an unset URL.
                Return false
            End If
            ' A string that is not an absolute URI makes the Uri constructor throw. That exception
            ' escapes through the constructor or the Url setter before any value is stored.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
