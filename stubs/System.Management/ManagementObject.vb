' Stand-in for WMI's ManagementObject, which Mono does not implement. It answers the
' Manufacturer and Model of Win32_ComputerSystem from this machine's DMI files, sys_vendor and
' product_name in /sys/class/dmi/id, or in the folder that DMI_ID_DIR names.
Imports System.IO

Public Class ManagementObject

    Private ReadOnly className As String

    Public Sub New(ByVal path As String)
        className = path.Split("."c)(0)
    End Sub

    Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
        Get
            If className <> "Win32_ComputerSystem" Then
                Throw New NotSupportedException("No WMI class " & className)
            End If
            Dim dmiFolder As String = Environment.GetEnvironmentVariable("DMI_ID_DIR")
            If String.IsNullOrEmpty(dmiFolder) Then dmiFolder = "/sys/class/dmi/id"
            Select Case propertyName
                Case "Manufacturer"
                    Return File.ReadAllText(Path.Combine(dmiFolder, "sys_vendor")).Trim()
                Case "Model"
                    Return File.ReadAllText(Path.Combine(dmiFolder, "product_name")).Trim()
                Case Else
                    Throw New NotSupportedException("No property " & propertyName & " in " & className)
            End Select
        End Get
    End Property

End Class
