' Registers the service with Windows when installutil runs on it.
<System.ComponentModel.RunInstaller(True)> _
Public Class ProjectInstaller
    Inherits System.Configuration.Install.Installer

    ''' <summary>
    ''' The constructor adds two installers, one for the service process and one for the service
    ''' itself.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' The service process runs under the LocalSystem account.
        Me.Installers.Add(New System.ServiceProcess.ServiceProcessInstaller With {.Account = System.ServiceProcess.ServiceAccount.LocalSystem})
        ' Registers the service under this name and has Windows start it automatically.
        Me.Installers.Add(New System.ServiceProcess.ServiceInstaller With {.ServiceName = "桌面壁纸自动更换服务", .StartType = System.ServiceProcess.ServiceStartMode.Automatic})
    End Sub
End Class
