' Stand-in for System.Management (WMI), whose Mono build throws NotImplementedException from
' ManagementObjectSearcher.Get. It holds only what the licence request code calls, and answers
' from this machine: Win32_Processor's ProcessorId from the first processor in /proc/cpuinfo,
' Win32_BaseBoard's SerialNumber from /sys/class/dmi/id/board_serial, else /etc/machine-id.
' Any other query answers with no objects.

Public Class ManagementObjectSearcher
    Private ReadOnly QueryText As String

    Public Sub New(queryString As String)
        QueryText = queryString
    End Sub

    ''' <summary>
    ''' Runs a "select * from Class" query against this machine.
    ''' </summary>
    Public Function [Get]() As ManagementObjectCollection
        Dim Result As New ManagementObjectCollection
        Dim ClassName As String = QueryText.Substring(QueryText.ToLowerInvariant().LastIndexOf(" from ") + 6).Trim()
        If String.Equals(ClassName, "Win32_Processor", StringComparison.OrdinalIgnoreCase) Then
            Result.Add(New ManagementObject("ProcessorId", ProcessorId()))
        ElseIf String.Equals(ClassName, "Win32_BaseBoard", StringComparison.OrdinalIgnoreCase) Then
            Result.Add(New ManagementObject("SerialNumber", BoardSerial()))
        End If
        Return Result
    End Function

    ' The identification fields of the first processor: vendor, family, model and stepping on
    ' x86; implementer, variant, part and revision on Arm.
    Private Shared Function ProcessorId() As String
        Dim Fields As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each Line As String In File.ReadAllLines("/proc/cpuinfo")
            If Line.Trim() = "" Then Exit For
            Dim Colon As Integer = Line.IndexOf(":")
            If Colon > 0 Then Fields(Line.Substring(0, Colon).Trim()) = Line.Substring(Colon + 1).Trim()
        Next
        Dim Parts As New List(Of String)
        For Each Key As String In {"vendor_id", "cpu family", "model", "stepping", "CPU implementer", "CPU variant", "CPU part", "CPU revision"}
            If Fields.ContainsKey(Key) Then Parts.Add(Fields(Key))
        Next
        Return String.Join("-", Parts)
    End Function

    Private Shared Function BoardSerial() As String
        Try
            Dim Serial As String = File.ReadAllText("/sys/class/dmi/id/board_serial").Trim()
            If Serial <> "" Then Return Serial
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
        End Try
        Return File.ReadAllText("/etc/machine-id").Trim()
    End Function
End Class

Public Class ManagementObjectCollection
    Inherits List(Of ManagementObject)
End Class

Public Class ManagementObject
    Private ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(propertyName As String, value As Object)
        Properties(propertyName) = value
    End Sub

    ''' <summary>
    ''' A property by name, matched without regard to case.
    ''' </summary>
    Default Public ReadOnly Property Item(propertyName As String) As Object
        Get
            Return Properties(propertyName)
        End Get
    End Property
End Class
