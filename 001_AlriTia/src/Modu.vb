''' <summary>
''' Shares a single 网络服务 instance across the project, created on first access.
''' </summary>
Module Modu
    Public 网络服务 As New Web壁纸服务.桌面壁纸网络服务
End Module
