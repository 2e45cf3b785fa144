' Reads the Win32_OperatingSystem WMI class once at construction and stores its caption, service
' pack and install date as trimmed strings.
Imports System.Management
Public Class os
    Public version As String
    Public sp As String
    Public installdate As String
    Public Sub New()
        Dim objWMIService As New ManagementClass("Win32_OperatingSystem")
        Dim objItems As ManagementObjectCollection = objWMIService.GetInstances
        Dim objItem As ManagementObject
        For Each objItem In objItems
            version = objItem("caption")
            version = Trim(version)
            sp = objItem("CSDVersion")
            sp = Trim(sp)
            ' WMI datetimes begin with yyyymmdd, so the first 8 characters keep only the date,
            ' e.g. 20200115093000.000000+060 gives 20200115.
            installdate = Mid(objItem("InstallDate"), 1, 8)
        Next
    End Sub
End Class
