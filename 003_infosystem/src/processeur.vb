' Queries Win32_Processor at construction, keeping name, manufacturer and current clock speed in
' MHz; with several processors each loop pass overwrites the fields, so the last instance wins.
Imports System.Management
Public Class processeur
    Public type As String
    Public marque As String
    Public vitesse As UInt32
    Public Sub New()
        Dim objWMIService As New ManagementClass("Win32_Processor")
        Dim objItems As ManagementObjectCollection = objWMIService.GetInstances
        Dim objItem As ManagementObject
        For Each objItem In objItems
            type = objItem("name")
            type = Trim(type)
            marque = objItem("manufacturer")
            marque = Trim(marque)
            vitesse = objItem("CurrentClockSpeed")
        Next
    End Sub
End Class
