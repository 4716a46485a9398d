' Stand-in for WMI (System.Management; see ManagementScope.vb): the Win32_PageFileUsage class, answered
' from this machine's swap areas (/proc/swaps).
Imports System.IO

Namespace System.Management.Cimv2

    ''' <summary>
    ''' One instance for each swap area (none where the machine has no swap), in megabytes: its size, how much
    ''' of it is in use, and the most that was in use whenever this program asked (Linux keeps no peak).
    ''' </summary>
    Friend Class Win32_PageFileUsage
        Inherits WmiClass

        Private Shared ReadOnly peaks As New Dictionary(Of String, Integer)

        Friend Overrides Function Instances() As List(Of Dictionary(Of String, Object))
            Dim found As New List(Of Dictionary(Of String, Object))
            Dim lines() As String = File.ReadAllLines("/proc/swaps")
            For i As Integer = 1 To lines.Length - 1
                ' Filename Type Size Used Priority, sizes in kilobytes.
                Dim fields() As String = lines(i).Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                Dim used As Integer = CInt(CLng(fields(3)) \ 1024)
                SyncLock peaks
                    If Not peaks.ContainsKey(fields(0)) OrElse peaks(fields(0)) < used Then peaks(fields(0)) = used
                    found.Add(New Dictionary(Of String, Object) From {
                        {"AllocatedBaseSize", CInt(CLng(fields(2)) \ 1024)}, {"CurrentUsage", used}, {"PeakUsage", peaks(fields(0))}})
                End SyncLock
            Next
            Return found
        End Function
    End Class

End Namespace
