' Adds the Capacity of every Win32_PhysicalMemory module into taille, e.g. two 4294967296-byte
' modules give 8589934592.
Imports System.Management
Public Class ram
    Public taille As Double
    Public Sub New()
        Dim objWMIService As New ManagementClass("Win32_PhysicalMemory")
        Dim objItems As ManagementObjectCollection = objWMIService.GetInstances
        Dim objItem As ManagementObject
        For Each objItem In objItems
            taille = taille + objItem("Capacity")
        Next
    End Sub

End Class
