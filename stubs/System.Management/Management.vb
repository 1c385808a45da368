' Stand-in for the WMI classes of System.Management, built where the OS is not Windows: Mono's
' ManagementObjectSearcher.Get throws NotImplementedException. It holds only the members that
' clsComputerInfo calls and answers its two queries from this machine: Win32_Processor.ProcessorId
' from the processor's identifying fields in /proc/cpuinfo (x86 and Arm), and
' Win32_BaseBoard.SerialNumber from /sys/class/dmi/id/board_serial, or /etc/machine-id where that
' cannot be read.
Imports System.IO

Namespace System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly queryString As String

        Public Sub New(queryString As String)
            Me.queryString = queryString
        End Sub

        ''' <summary>
        ''' Runs a query of the form "SELECT ... FROM class"; a class it does not know gives no objects.
        ''' </summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim words As String() = queryString.Split(New Char() {" "c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            Dim fromAt As Integer = Array.FindIndex(words, Function(w) String.Equals(w, "FROM", StringComparison.OrdinalIgnoreCase))
            Dim found As New List(Of ManagementObject)
            If fromAt >= 0 AndAlso fromAt + 1 < words.Length Then
                Select Case words(fromAt + 1).ToUpperInvariant()
                    Case "WIN32_PROCESSOR"
                        found.Add(New ManagementObject("ProcessorId", ProcessorId()))
                    Case "WIN32_BASEBOARD"
                        found.Add(New ManagementObject("SerialNumber", BoardSerial()))
                End Select
            End If
            Return New ManagementObjectCollection(found)
        End Function

        ''' <summary>
        ''' The identifying fields of the first processor in /proc/cpuinfo, each as hexadecimal: family,
        ''' model and stepping on x86; implementer, architecture, variant, part and revision on Arm.
        ''' </summary>
        Private Shared Function ProcessorId() As String
            Dim keys As String() = {"cpu family", "model", "stepping", "CPU implementer", "CPU architecture", "CPU variant", "CPU part", "CPU revision"}
            Dim id As String = String.Empty
            If Not File.Exists("/proc/cpuinfo") Then Return id
            For Each line As String In File.ReadAllLines("/proc/cpuinfo")
                If line.Trim() = "" Then
                    If id <> "" Then Exit For
                    Continue For
                End If
                Dim colon As Integer = line.IndexOf(":"c)
                If colon < 0 OrElse Array.IndexOf(keys, line.Substring(0, colon).Trim()) < 0 Then Continue For
                Dim value As String = line.Substring(colon + 1).Trim()
                Dim number As Long
                If value.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then
                    number = Convert.ToInt64(value.Substring(2), 16)
                ElseIf Not Long.TryParse(value, number) Then
                    Continue For
                End If
                id &= number.ToString("X2")
            Next
            Return id
        End Function

        Private Shared Function BoardSerial() As String
            For Each source As String In {"/sys/class/dmi/id/board_serial", "/etc/machine-id"}
                Try
                    Dim serial As String = File.ReadAllText(source).Trim()
                    If serial <> "" Then Return serial
                Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                End Try
            Next
            Return String.Empty
        End Function
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly objects As List(Of ManagementObject)

        Friend Sub New(objects As List(Of ManagementObject))
            Me.objects = objects
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return objects.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(propertyName As String, value As Object)
            properties(propertyName) = value
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Return properties(propertyName)
            End Get
        End Property
    End Class

End Namespace
