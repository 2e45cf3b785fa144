' Reads Win32_DisplayControllerConfiguration at construction, storing the adapter caption and
' video mode as trimmed strings.
Imports System.Management
Public Class video
    Public modele As String
    Public resolution As String
    Public Sub New()
        Dim objWMIService As New ManagementClass("Win32_DisplayControllerConfiguration")
        Dim objItems As ManagementObjectCollection = objWMIService.GetInstances
        Dim objItem As ManagementObject
        ' With several instances each pass overwrites both fields, so only the last enumerated one
        ' is kept.
        For Each objItem In objItems
            modele = objItem("Caption")
            modele = Trim(modele)
            resolution = objItem("VideoMode")
            resolution = Trim(resolution)
        Next
    End Sub
End Class
