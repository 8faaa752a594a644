' A SOAP client that sends each remote operation over HTTP through the inherited
' SoapHttpClientProtocol and returns the first value of the reply. Every operation has a blocking
' function that calls Invoke and two Async overloads that call InvokeAsync. Each Async overload
' passes a cached SendOrPostCallback, and that callback's handler repackages the library's
' InvokeCompletedEventArgs into the operation's own Completed event. The constructor loads the
' endpoint from application settings. The shadowed Url and UseDefaultCredentials properties share
' one flag, so default credentials switched on for a local endpoint are dropped when Url later
' moves elsewhere, unless a caller set them directly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace localhost
    
    ''' <summary>
    ''' The binding name and namespace declared here must match the service description.
    ''' DebuggerStepThrough makes the debugger step over these members, and DesignerCategory("code")
    ''' makes the designer open the class as code rather than as a component surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="桌面壁纸网络服务Soap", [Namespace]:="http://alritia.com/")>  _
    Public Class 桌面壁纸网络服务
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these fields holds the completion delegate for one operation. It stays Nothing
        ''' until that operation's full Async overload first runs, and is then reused for every
        ''' later call on the same instance.
        ''' </summary>
        Private 添加分类OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 删除分类OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 添加风格OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 删除风格OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 添加性格OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 删除性格OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 添加壁纸OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 随机获取一张壁纸OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 获取分类列表OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 获取风格列表OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 获取性格列表OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 获取点对点图片代理服务器地址OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True when UseDefaultCredentials was set through the property below, or when the
        ''' constructor found a non-local endpoint. False only when the constructor itself switched
        ''' default credentials on for a local endpoint, which lets the Url setter undo that
        ''' automatic choice later.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Order matters here: Url is assigned first so the local check reads the configured
        ''' address, and the flag is written after the credential assignment.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This goes through the shadowed Url setter, so its local-to-remote check runs even
            ' during construction. It changes credentials only if the base URL was already local
            ' while the flag still holds its default False.
            Me.Url = My.MySettings.Default.桌面壁纸更换设置_localhost_桌面壁纸网络服务
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the line above, because the shadowed UseDefaultCredentials
                ' setter has just set the flag to True. Resetting it marks the choice as
                ' automatic.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint counts as explicit, so later Url changes never alter the
                ' credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also adjust credentials. Because
        ''' Shadows is not an override, assignments made through a reference typed as the base class
        ''' bypass this logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is local, the credential
                ' choice was automatic, and the new address is not local. Example: moving from
                ' localhost port 8080 to another host clears default credentials. Moving between
                ' two local ports, or moving after a caller has set UseDefaultCredentials, leaves
                ' them unchanged.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written through MyBase so the flag stays False. Afterwards, switching back
                    ' to a local address does not turn default credentials on again, because only
                    ' the constructor does that.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that every assignment made through this class, True or False, is recorded as
        ''' the caller's own choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Nothing after construction resets the flag, so from now on the Url setter will
                ' not override this value.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event is raised from the matching On...OperationCompleted handler when its
        ''' asynchronous call ends. Handlers receive the Results, Error, Cancelled and UserState
        ''' taken from the library's InvokeCompletedEventArgs.
        ''' </summary>
        Public Event 添加分类Completed As 添加分类CompletedEventHandler
        
        Public Event 删除分类Completed As 删除分类CompletedEventHandler
        
        Public Event 添加风格Completed As 添加风格CompletedEventHandler
        
        Public Event 删除风格Completed As 删除风格CompletedEventHandler
        
        Public Event 添加性格Completed As 添加性格CompletedEventHandler
        
        Public Event 删除性格Completed As 删除性格CompletedEventHandler
        
        Public Event 添加壁纸Completed As 添加壁纸CompletedEventHandler
        
        Public Event 随机获取一张壁纸Completed As 随机获取一张壁纸CompletedEventHandler
        
        Public Event 获取分类列表Completed As 获取分类列表CompletedEventHandler
        
        Public Event 获取风格列表Completed As 获取风格列表CompletedEventHandler
        
        Public Event 获取性格列表Completed As 获取性格列表CompletedEventHandler
        
        Public Event 获取点对点图片代理服务器地址Completed As 获取点对点图片代理服务器地址CompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped means the request body is one element named after the
        ''' operation, with each parameter as a child element named after that parameter. Renaming
        ''' 分类名称 or changing the action string therefore changes what goes on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/添加分类", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 添加分类(ByVal 分类名称 As String) As String
            ' The string passed to Invoke must equal this function's name, because the library
            ' looks up the method by that name to read its SOAP attributes and parameter layout.
            ' The Object array must list arguments in declaration order.
            Dim results() As Object = Me.Invoke("添加分类", New Object() {分类名称})
            ' The reply's return value is the first element. A SOAP fault makes Invoke throw
            ' instead of returning, so this line runs only on success.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passing Nothing as userState means the completion event cannot tell this call apart from
        ''' other calls started the same way.
        ''' </summary>
        Public Overloads Sub 添加分类Async(ByVal 分类名称 As String)
            Me.添加分类Async(分类名称, Nothing)
        End Sub
        
        Public Overloads Sub 添加分类Async(ByVal 分类名称 As String, ByVal userState As Object)
            ' The delegate is created once per instance and then reused for all later 添加分类 calls.
            If (Me.添加分类OperationCompleted Is Nothing) Then
                Me.添加分类OperationCompleted = AddressOf Me.On添加分类OperationCompleted
            End If
            ' Returns immediately. The reply reaches On添加分类OperationCompleted later, together with
            ' userState, posted through the synchronization context that was current when this
            ' call started.
            Me.InvokeAsync("添加分类", New Object() {分类名称}, Me.添加分类OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is typed Object because SendOrPostCallback takes a single Object. Here it always
        ''' carries the InvokeCompletedEventArgs built by the library.
        ''' </summary>
        Private Sub On添加分类OperationCompleted(ByVal arg As Object)
            ' Reads the hidden backing field Visual Basic creates for the 添加分类Completed event.
            ' With no subscribers, no arguments object is built and the result is discarded.
            If (Not (Me.添加分类CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are copied across unchanged, so a failed or cancelled call
                ' still raises this event. Handlers must check those values before using the
                ' result.
                RaiseEvent 添加分类Completed(Me, New 添加分类CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as 添加分类: a blocking call through Invoke, a String reply taken from
        ''' results(0), and a SOAP fault surfacing as an exception.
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
        ''' Same wrapped layout, so the child element name comes from 风格名称 and must keep that
        ''' spelling.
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
            Me.InvokeAsync("添加风格", New Object() {风格名称}, Me.添加风格OperationCompleted, userState)
        End Sub
        
        Private Sub On添加风格OperationCompleted(ByVal arg As Object)
            If (Not (Me.添加风格CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 添加风格Completed(Me, New 添加风格CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action string and the Invoke name must both stay in step with the service's 删除风格
        ''' operation.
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
        ''' Mirrors 添加风格, with 性格名称 as the single wrapped child element.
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
        ''' Like the other single-string operations, it returns whatever String the server puts in
        ''' the first reply value.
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
        ''' DataType base64Binary makes 图像数据 travel as base64 text inside its element, and the whole
        ''' array goes in one request. Base64 grows the data by four thirds, so a 3,000,000-byte
        ''' image becomes 4,000,000 characters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/添加壁纸", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 添加壁纸(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal 图像数据() As Byte, ByVal 名称 As String, ByVal 分类名称 As String, ByVal 风格名称 As String, ByVal 性格名称 As String) As String
            ' The five values are placed in the order the parameters are declared, which is the
            ' order the serializer maps them to child elements.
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
            ' userState is kept by InvokeAsync for the completion event and is not sent to the
            ' server. Only the five values in the array are serialized.
            Me.InvokeAsync("添加壁纸", New Object() {图像数据, 名称, 分类名称, 风格名称, 性格名称}, Me.添加壁纸OperationCompleted, userState)
        End Sub
        
        Private Sub On添加壁纸OperationCompleted(ByVal arg As Object)
            If (Not (Me.添加壁纸CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 添加壁纸Completed(Me, New 添加壁纸CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return value is declared base64Binary, so the reply's text is decoded back into raw
        ''' bytes before it reaches results(0).
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/随机获取一张壁纸", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 随机获取一张壁纸(ByVal 分类名称 As String, ByVal 风格名称 As String, ByVal 性格名称 As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("随机获取一张壁纸", New Object() {分类名称, 风格名称, 性格名称})
            ' CType changes only the static type. The bytes are whatever the server encoded, and
            ' this client does no format check on them.
            Return CType(results(0),Byte())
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
        ''' With no parameters, the wrapped request is just an empty element named after the
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/获取分类列表", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 获取分类列表() As String()
            ' New Object(-1) {} is a zero-length array. In Visual Basic the bound is the last
            ' index, so -1 gives no elements, matching the empty parameter list.
            Dim results() As Object = Me.Invoke("获取分类列表", New Object(-1) {})
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState, like the parameterless overloads of the other list
        ''' operations.
        ''' </summary>
        Public Overloads Sub 获取分类列表Async()
            Me.获取分类列表Async(Nothing)
        End Sub
        
        Public Overloads Sub 获取分类列表Async(ByVal userState As Object)
            If (Me.获取分类列表OperationCompleted Is Nothing) Then
                Me.获取分类列表OperationCompleted = AddressOf Me.On获取分类列表OperationCompleted
            End If
            ' Passes the same empty array as the blocking version, so both paths send an identical
            ' request.
            Me.InvokeAsync("获取分类列表", New Object(-1) {}, Me.获取分类列表OperationCompleted, userState)
        End Sub
        
        Private Sub On获取分类列表OperationCompleted(ByVal arg As Object)
            If (Not (Me.获取分类列表CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 获取分类列表Completed(Me, New 获取分类列表CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as 获取分类列表: no request parameters and a String array reply.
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
            Me.InvokeAsync("获取风格列表", New Object(-1) {}, Me.获取风格列表OperationCompleted, userState)
        End Sub
        
        Private Sub On获取风格列表OperationCompleted(ByVal arg As Object)
            If (Not (Me.获取风格列表CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 获取风格列表Completed(Me, New 获取风格列表CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Third list operation with the same empty request and String array result.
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
            Me.InvokeAsync("获取性格列表", New Object(-1) {}, Me.获取性格列表OperationCompleted, userState)
        End Sub
        
        Private Sub On获取性格列表OperationCompleted(ByVal arg As Object)
            If (Not (Me.获取性格列表CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 获取性格列表Completed(Me, New 获取性格列表CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ProductName, Name and IP become the child element names in the request, so they must
        ''' keep this exact spelling and case.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/获取点对点图片代理服务器地址", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 获取点对点图片代理服务器地址(ByVal ProductName As String, ByVal Name As String, ByVal IP As String) As String()
            ' Arguments are sent as given. This client does not check that IP is a valid address
            ' or that any value is non-empty.
            Dim results() As Object = Me.Invoke("获取点对点图片代理服务器地址", New Object() {ProductName, Name, IP})
            ' The result is a String array, so the reply can carry several entries, and choosing
            ' among them is left to the caller.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub 获取点对点图片代理服务器地址Async(ByVal ProductName As String, ByVal Name As String, ByVal IP As String)
            Me.获取点对点图片代理服务器地址Async(ProductName, Name, IP, Nothing)
        End Sub
        
        Public Overloads Sub 获取点对点图片代理服务器地址Async(ByVal ProductName As String, ByVal Name As String, ByVal IP As String, ByVal userState As Object)
            If (Me.获取点对点图片代理服务器地址OperationCompleted Is Nothing) Then
                Me.获取点对点图片代理服务器地址OperationCompleted = AddressOf Me.On获取点对点图片代理服务器地址OperationCompleted
            End If
            Me.InvokeAsync("获取点对点图片代理服务器地址", New Object() {ProductName, Name, IP}, Me.获取点对点图片代理服务器地址OperationCompleted, userState)
        End Sub
        
        Private Sub On获取点对点图片代理服务器地址OperationCompleted(ByVal arg As Object)
            If (Not (Me.获取点对点图片代理服务器地址CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 获取点对点图片代理服务器地址Completed(Me, New 获取点对点图片代理服务器地址CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadowed only so that it appears on this class. It cancels the pending InvokeAsync call
        ''' that was started with the same userState object. Concurrent calls that may need
        ''' cancelling should therefore each get a distinct state object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an endpoint as local only when its host is localhost and its port is 1024 or
        ''' higher. The constructor and the Url setter use this to decide whether default
        ''' credentials were switched on automatically.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or the empty string returns False before parsing, so an unset URL never
            ' reaches System.Uri.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other text must be an absolute URI. A relative or malformed string makes this
            ' constructor throw UriFormatException, which propagates to whoever called the
            ' constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
