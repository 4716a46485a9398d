' Stand-in for WMI (System.Management; see ManagementScope.vb): the Win32_ServerConnection class, answered
' from the kernel's tables of TCP connections.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

Namespace System.Management.Cimv2

    ''' <summary>
    ''' The connections other computers hold to this one's file sharing: each established TCP connection
    ''' whose local port is 445 (SMB) or 139 (NetBIOS session), from /proc/net/tcp and /proc/net/tcp6.
    ''' ComputerName is the remote address, ShareName the local port's service (its /etc/services name, else
    ''' the port number) and UserName the account that owns the connection's socket.
    ''' </summary>
    Friend Class Win32_ServerConnection
        Inherits WmiClass

        Friend Overrides Function Instances() As List(Of Dictionary(Of String, Object))
            Dim found As New List(Of Dictionary(Of String, Object))
            For Each table As String In {"/proc/net/tcp", "/proc/net/tcp6"}
                If Not File.Exists(table) Then Continue For
                ' Fields: number, local address:port, remote address:port, state (01 is established), ..., uid (8th).
                For Each line As String In File.ReadAllLines(table).Skip(1)
                    Dim f() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim localPort As Integer = Convert.ToInt32(f(1).Split(":"c)(1), 16)
                    If f(3) <> "01" OrElse (localPort <> 445 AndAlso localPort <> 139) Then Continue For
                    Dim c As New Dictionary(Of String, Object)
                    c("ComputerName") = Address(f(2).Split(":"c)(0))
                    c("ShareName") = If(Field("/etc/services", "\s+", 1, localPort & "/tcp", 0), localPort.ToString())
                    c("UserName") = If(Field("/etc/passwd", ":", 2, f(7), 0), f(7))
                    found.Add(c)
                Next
            Next
            Return found
        End Function

        ''' <summary>An address as the tables write it: hex bytes, each 32-bit word in the machine's byte order.</summary>
        Private Shared Function Address(ByVal hex As String) As String
            Dim bytes(hex.Length \ 2 - 1) As Byte
            For i As Integer = 0 To bytes.Length - 1
                bytes(i) = Convert.ToByte(hex.Substring(i * 2, 2), 16)
            Next
            If BitConverter.IsLittleEndian Then
                For word As Integer = 0 To bytes.Length - 1 Step 4
                    Array.Reverse(bytes, word, 4)
                Next
            End If
            Dim ip As New IPAddress(bytes)
            If ip.IsIPv4MappedToIPv6 Then ip = ip.MapToIPv4()
            Return ip.ToString()
        End Function

        ''' <summary>
        ''' Field number want of the first line of a system table (/etc/services, /etc/passwd; fields split
        ''' where the separator pattern matches) whose field number key is value; Nothing when there is none.
        ''' </summary>
        Private Shared Function Field(ByVal path As String, ByVal separator As String, ByVal key As Integer, ByVal value As String, ByVal want As Integer) As String
            If Not File.Exists(path) Then Return Nothing
            For Each line As String In File.ReadAllLines(path)
                Dim f() As String = Regex.Split(line, separator)
                If f.Length > key AndAlso f(key) = value Then Return f(want)
            Next
            Return Nothing
        End Function
    End Class

End Namespace
