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
    ''' Every class below follows the same pattern and differs only in the type that Result casts
    ''' to. For example, a String for add and remove calls, a Byte array for the wallpaper, and a
    ''' String array for the lists.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 删除风格CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the return values of one call, and Result reads only index 0. A Nothing array
        ''' makes that read throw NullReferenceException and an empty one IndexOutOfRangeException,
        ''' but only after the error and cancel checks have passed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend keeps construction inside this assembly, so outside code cannot create these
        ''' objects directly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class keeps exception, cancelled and userState and exposes them as Error,
            ' Cancelled and UserState. UserState is what lets one handler tell apart several calls
            ' that were still running at the same time.
            MyBase.New(exception, cancelled, userState)
            ' The array is kept by reference, not copied, so later changes to it by whoever built
            ' it show through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Reading Result after a failed or cancelled call throws here instead of returning
                ' a value. It throws a TargetInvocationException wrapping Error when the call
                ' failed, or an InvalidOperationException when Cancelled is true. Handlers that
                ' must not throw should check Error and Cancelled before touching Result.
                Me.RaiseExceptionIfNecessary
                ' The call's return value is the first element of results. A Nothing element comes
                ' back as Nothing, and an element of any other type fails the cast at read time.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 添加性格CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same one-slot store as in the other classes here; any elements past index 0 are held but
        ''' never read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Takes the same four arguments in the same order as every constructor in this namespace:
        ''' the results array, then the error, the cancelled flag and the caller's state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The error and cancel state must be in the base before any Result read, since
            ' RaiseExceptionIfNecessary decides from them alone whether the read may go on.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' The check runs on every read rather than once, so a handler that reads Result
                ' twice after a failure gets an exception both times.
                Me.RaiseExceptionIfNecessary
                ' CType from Object to String goes through the Visual Basic runtime conversion, so
                ' a boxed number such as 42 comes back as "42". A type with no such conversion
                ' throws InvalidCastException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 删除性格CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only index 0 of this array matters to Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' When a non-Nothing exception and cancelled True are both passed, Result throws for the
        ''' exception, because the base checks Error before it checks Cancelled.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' For a cancelled call this throws InvalidOperationException even if results holds
                ' a value, so a value that arrives in the slot is never seen through Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 添加壁纸CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' For this class, slot 0 holds a String result, not the Byte array used by
        ''' 随机获取一张壁纸CompletedEventArgs.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same four arguments as the other constructors, and the results array is stored as given.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' The checks come before the slot is touched, so a failed call built with a
                ' Nothing results array throws the TargetInvocationException, not a
                ' NullReferenceException.
                Me.RaiseExceptionIfNecessary
                ' Result is typed String here and Byte() in 随机获取一张壁纸CompletedEventArgs, so
                ' handlers for the two events cannot share one result variable.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 随机获取一张壁纸CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The single slot here holds a Byte array rather than a String.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The Byte array arrives inside results, so this object holds the same array reference as
        ''' the caller that built it, and no copy is made.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Runs before the cast, so after a failure no bytes are exposed, even if the slot
                ' happens to hold some.
                Me.RaiseExceptionIfNecessary
                ' The whole image arrives as one byte array with no size or format check here.
                ' Nothing or an empty array is passed straight through.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 获取分类列表CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 holds a String array for this class.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                ' Must come first: the cast below runs only for a call that neither failed nor was
                ' cancelled, so a list is handed out only on success.
                Me.RaiseExceptionIfNecessary
                ' Nothing and an empty array both pass through unchanged, so callers must handle a
                ' list with no entries.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 获取风格列表CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same one-slot store; the String array in slot 0 is the whole result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Unlike the String results, CType to String() does no element conversion. An Object
            ' array or any other non-String() value in slot 0 throws InvalidCastException when
            ' Result is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                ' After a failure this throws before the list is reached, so a handler cannot fall
                ' back to a partial list through Result.
                Me.RaiseExceptionIfNecessary
                ' Like the category list, this returns Nothing or an empty array as is.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 获取性格列表CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 holds a String array, read the same way as in the other two list classes.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Result returns this same array object on each read, so a handler that sorts or edits
            ' it changes what later reads of Result return.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                ' Same order as elsewhere: error first, then cancellation, then the cast of slot
                ' 0.
                Me.RaiseExceptionIfNecessary
                ' Like the category list, this returns Nothing or an empty array as is.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 添加分类CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 holds this call's String result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference, so the String in slot 0 is whatever the array holds at the
            ' moment Result is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' A failed call throws here on every read, so a handler that inspects Error should
                ' not also read Result on the failure path.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 删除分类CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The cancelled flag alone is enough to block Result, even with exception Nothing and
            ' a value in slot 0.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws before indexing, so a failed call reports its error even if results is
                ' Nothing or empty.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 添加风格CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same single-slot layout; slot 0 carries the String result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Error wins over cancellation here too, since the base checks Error first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 获取点对点图片代理服务器地址CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Slot 0 holds a String array here, the same shape as the three list classes.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is kept as passed; both the outer results array and the String array
            ' inside it are shared with whoever built this object.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String()
            Get
                ' After success, the String array in slot 0 is returned by reference, so editing
                ' it alters what later reads see.
                Me.RaiseExceptionIfNecessary
                ' A Nothing slot gives Nothing and an empty array gives an array of length 0, so
                ' callers should check both before indexing the first entry.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub 添加分类CompletedEventHandler(ByVal sender As Object, ByVal e As 添加分类CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub 删除分类CompletedEventHandler(ByVal sender As Object, ByVal e As 删除分类CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub 添加风格CompletedEventHandler(ByVal sender As Object, ByVal e As 添加风格CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub 删除风格CompletedEventHandler(ByVal sender As Object, ByVal e As 删除风格CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub 添加性格CompletedEventHandler(ByVal sender As Object, ByVal e As 添加性格CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub 删除性格CompletedEventHandler(ByVal sender As Object, ByVal e As 删除性格CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub 添加壁纸CompletedEventHandler(ByVal sender As Object, ByVal e As 添加壁纸CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub 随机获取一张壁纸CompletedEventHandler(ByVal sender As Object, ByVal e As 随机获取一张壁纸CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub 获取分类列表CompletedEventHandler(ByVal sender As Object, ByVal e As 获取分类列表CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub 获取风格列表CompletedEventHandler(ByVal sender As Object, ByVal e As 获取风格列表CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub 获取性格列表CompletedEventHandler(ByVal sender As Object, ByVal e As 获取性格列表CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub 获取点对点图片代理服务器地址CompletedEventHandler(ByVal sender As Object, ByVal e As 获取点对点图片代理服务器地址CompletedEventArgs)
End Namespace
