Imports System.Management

''' <summary>
''' Reads the hardware identifiers that make up the machine code for the licence, through WMI.
''' </summary>
Public Class clsComputerInfo
    Public Shared Function GetProcessorId() As String
        Return WmiValue("Win32_Processor", "ProcessorId")
    End Function

    Public Shared Function GetMotherBoardID() As String
        Return WmiValue("Win32_BaseBoard", "SerialNumber")
    End Function

    ''' <summary>
    ''' The property of the last object of the WMI class; an empty string when there is none.
    ''' </summary>
    Private Shared Function WmiValue(wmiClass As String, propertyName As String) As String
        Dim value As String = String.Empty
        Dim searcher As New ManagementObjectSearcher("SELECT " & propertyName & " FROM " & wmiClass)
        For Each mo As ManagementObject In searcher.Get()
            value = Convert.ToString(mo(propertyName))
        Next
        Return value
    End Function
End Class
