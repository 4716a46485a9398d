' Stand-in for WMI (System.Management; see ManagementScope.vb): the Win32_Processor class, answered from
' this machine's processor times (/proc/stat).
Imports System.IO
Imports System.Threading

Namespace System.Management.Cimv2

    ''' <summary>
    ''' One instance for each processor package (socket): LoadPercentage, the share of its logical processors'
    ''' time that was busy since the last time asked, or over the next half second when that was less than
    ''' half a second ago or never.
    ''' </summary>
    Friend Class Win32_Processor
        Inherits WmiClass

        Private Shared ReadOnly sampleLock As New Object
        Private Shared lastSample As SortedDictionary(Of String, Long())
        Private Shared lastTime As Date

        Friend Overrides Function Instances() As List(Of Dictionary(Of String, Object))
            Dim before, after As SortedDictionary(Of String, Long())
            SyncLock sampleLock
                before = lastSample
                If before Is Nothing OrElse Date.Now - lastTime < TimeSpan.FromMilliseconds(500) Then
                    before = Sample()
                    Thread.Sleep(500)
                End If
                after = Sample()
                lastSample = after
                lastTime = Date.Now
            End SyncLock
            Dim found As New List(Of Dictionary(Of String, Object))
            For Each package As String In after.Keys
                Dim busy As Long = after(package)(0) - before(package)(0)
                Dim total As Long = after(package)(1) - before(package)(1)
                found.Add(New Dictionary(Of String, Object) From {{"LoadPercentage", If(total > 0, CInt(100 * busy \ total), 0)}})
            Next
            Return found
        End Function

        ''' <summary>
        ''' Busy and total time (in clock ticks) of each package, summed over its logical processors' "cpuN"
        ''' lines of /proc/stat: user nice system idle iowait irq softirq steal, idle and iowait not busy.
        ''' </summary>
        Private Shared Function Sample() As SortedDictionary(Of String, Long())
            Dim times As New SortedDictionary(Of String, Long())
            For Each line As String In File.ReadAllLines("/proc/stat")
                If Not line.StartsWith("cpu") OrElse line.StartsWith("cpu ") Then Continue For
                Dim fields() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim package As String = If(FirstLine("/sys/devices/system/cpu/" & fields(0) & "/topology/physical_package_id"), "0")
                If Not times.ContainsKey(package) Then times(package) = New Long() {0, 0}
                For i As Integer = 1 To 8
                    times(package)(1) += CLng(fields(i))
                    If i <> 4 AndAlso i <> 5 Then times(package)(0) += CLng(fields(i))
                Next
            Next
            Return times
        End Function
    End Class

End Namespace
