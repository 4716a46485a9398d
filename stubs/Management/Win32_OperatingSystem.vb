' Stand-in for WMI (System.Management; see ManagementScope.vb): the Win32_OperatingSystem class, answered
' from this machine's /proc/meminfo.
Namespace System.Management.Cimv2

    ''' <summary>
    ''' The running system, one instance: its memory in kilobytes. Physical memory is MemTotal, of which
    ''' MemAvailable is free (unused or freed at once when asked for, as Windows counts it); virtual memory is
    ''' physical memory and swap together, free the available memory and the free swap.
    ''' </summary>
    Friend Class Win32_OperatingSystem
        Inherits WmiClass

        Friend Overrides Function Instances() As List(Of Dictionary(Of String, Object))
            Dim os As New Dictionary(Of String, Object)
            os("TotalVisibleMemorySize") = KB("MemTotal")
            os("FreePhysicalMemory") = KB("MemAvailable")
            os("TotalVirtualMemorySize") = KB("MemTotal") + KB("SwapTotal")
            os("FreeVirtualMemory") = KB("MemAvailable") + KB("SwapFree")
            Return New List(Of Dictionary(Of String, Object)) From {os}
        End Function

        ''' <summary>A "name: n kB" line of /proc/meminfo, in kilobytes.</summary>
        Private Shared Function KB(ByVal name As String) As Long
            Return CLng(FileValue("/proc/meminfo", name).Split(" "c)(0))
        End Function
    End Class

End Namespace
