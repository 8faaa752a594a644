Imports System.Runtime.InteropServices

Namespace Global.AlriTia.桌面壁纸自动更换.壁纸服务工具

    ''' <summary>
    ''' Starts a program from the service in the logged-on user's session, on that user's desktop,
    ''' with the token the service took from the user's explorer.
    ''' </summary>
    Public Class 跨会话调用进程

        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
        Private Structure STARTUPINFO
            Public cb As Integer
            Public lpReserved As String
            Public lpDesktop As String
            Public lpTitle As String
            Public dwX, dwY, dwXSize, dwYSize, dwXCountChars, dwYCountChars, dwFillAttribute, dwFlags As Integer
            Public wShowWindow, cbReserved2 As Short
            Public lpReserved2, hStdInput, hStdOutput, hStdError As IntPtr
        End Structure

        <StructLayout(LayoutKind.Sequential)> _
        Private Structure PROCESS_INFORMATION
            Public hProcess, hThread As IntPtr
            Public dwProcessId, dwThreadId As Integer
        End Structure

        ' The token from OpenProcessToken is a primary token already, so CreateProcessAsUser takes it
        ' as it is.
        <DllImport("advapi32.dll", EntryPoint:="CreateProcessAsUserW", CharSet:=CharSet.Unicode, SetLastError:=True)> _
        Private Shared Function CreateProcessAsUser(ByVal hToken As IntPtr, ByVal lpApplicationName As String, ByVal lpCommandLine As String, ByVal lpProcessAttributes As IntPtr, ByVal lpThreadAttributes As IntPtr, ByVal bInheritHandles As Boolean, ByVal dwCreationFlags As Integer, ByVal lpEnvironment As IntPtr, ByVal lpCurrentDirectory As String, ByRef lpStartupInfo As STARTUPINFO, ByRef lpProcessInformation As PROCESS_INFORMATION) As Boolean
        End Function

        Public Sub 执行调用(ByVal 令牌 As IntPtr, ByVal 程序 As String, ByVal 参数 As String, ByVal 工作目录 As String)
            Dim 启动信息 As New STARTUPINFO With {.lpDesktop = "winsta0\default"}
            启动信息.cb = Marshal.SizeOf(启动信息)
            Dim 进程信息 As New PROCESS_INFORMATION
            If CreateProcessAsUser(令牌, Nothing, """" & 程序 & """ " & 参数, IntPtr.Zero, IntPtr.Zero, False, 0, IntPtr.Zero, 工作目录, 启动信息, 进程信息) Then
                ' The service does not wait for the program: its handles are closed at once.
                Dim 进程句柄 As New Microsoft.Win32.SafeHandles.SafeWaitHandle(进程信息.hProcess, True)
                Dim 线程句柄 As New Microsoft.Win32.SafeHandles.SafeWaitHandle(进程信息.hThread, True)
                进程句柄.Dispose()
                线程句柄.Dispose()
            End If
        End Sub
    End Class
End Namespace
