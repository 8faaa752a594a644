''' <summary>
''' The wizard's shared state: the install folder that $ApplicationPath$ stands for, and the
''' entries read from the deployment script.
''' </summary>
Module 安装信息
    Public 安装路径 As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\桌面壁纸自动换"
    Public Files As New List(Of 文件信息)
End Module

''' <summary>
''' One entry of the deployment script.
''' </summary>
Public Class 文件信息
    Public 安装包中的位置 As String
    Public 目标位置 As String
    Public 类型 As String
End Class
