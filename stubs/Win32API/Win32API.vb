' Stand-in for the Windows IP Helper statistics (iphlpapi.dll: GetIpStatistics, GetTcpStatistics,
' GetUdpStatistics, GetIcmpStatistics) as the code calls them through Win32API. Each fills its MIB
' structure from this machine: the kernel's counters in /proc/net/snmp, the connection and listener
' tables in /proc/net/tcp, tcp6 and udp, the interfaces and the routing table; 0 means success.
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Public Module Win32API

    Public Structure MIB_IPSTATS
        Public dwForwarding, dwDefaultTTL, dwInReceives, dwInHdrErrors, dwInAddrErrors, dwForwDatagrams, _
            dwInUnknownProtos, dwInDiscards, dwInDelivers, dwOutRequests, dwRoutingDiscards, dwOutDiscards, _
            dwOutNoRoutes, dwReasmTimeout, dwReasmReqds, dwReasmOks, dwReasmFails, dwFragOks, dwFragFails, _
            dwFragCreates, dwNumIf, dwNumAddr, dwNumRoutes As Integer
    End Structure

    Public Structure MIB_TCPSTATS
        Public dwRtoAlgorithm, dwRtoMin, dwRtoMax, dwMaxConn, dwActiveOpens, dwPassiveOpens, dwAttemptFails, _
            dwEstabResets, dwCurrEstab, dwInSegs, dwOutSegs, dwRetransSegs, dwInErrs, dwOutRsts, dwNumConns As Integer
    End Structure

    Public Structure MIB_UDPSTATS
        Public dwInDatagrams, dwNoPorts, dwInErrors, dwOutDatagrams, dwNumAddrs As Integer
    End Structure

    Public Structure MIBICMPSTATS
        Public dwMsgs, dwErrors, dwDestUnreachs, dwTimeExcds, dwParmProbs, dwSrcQuenchs, dwRedirects, dwEchos, _
            dwEchoReps, dwTimestamps, dwTimestampReps, dwAddrMasks, dwAddrMaskReps As Integer
    End Structure

    Public Structure MIBICMPINFO
        Public icmpInStats, icmpOutStats As MIBICMPSTATS
    End Structure

    Public Function GetIpStatistics(ByRef pStats As MIB_IPSTATS) As Integer
        Dim ip As Dictionary(Of String, Integer) = Snmp("Ip")
        Dim addresses As Integer = 0
        Dim interfaces() As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces()
        For Each nic As NetworkInterface In interfaces
            For Each address As UnicastIPAddressInformation In nic.GetIPProperties().UnicastAddresses
                If address.Address.AddressFamily = AddressFamily.InterNetwork Then addresses += 1
            Next
        Next
        With pStats
            .dwForwarding = ip("Forwarding") : .dwDefaultTTL = ip("DefaultTTL") : .dwInReceives = ip("InReceives")
            .dwInHdrErrors = ip("InHdrErrors") : .dwInAddrErrors = ip("InAddrErrors") : .dwForwDatagrams = ip("ForwDatagrams")
            .dwInUnknownProtos = ip("InUnknownProtos") : .dwInDiscards = ip("InDiscards") : .dwInDelivers = ip("InDelivers")
            .dwOutRequests = ip("OutRequests") : .dwOutDiscards = ip("OutDiscards") : .dwOutNoRoutes = ip("OutNoRoutes")
            .dwReasmTimeout = ip("ReasmTimeout") : .dwReasmReqds = ip("ReasmReqds") : .dwReasmOks = ip("ReasmOKs")
            .dwReasmFails = ip("ReasmFails") : .dwFragOks = ip("FragOKs") : .dwFragFails = ip("FragFails")
            .dwFragCreates = ip("FragCreates")
            ' Linux keeps no count of valid routes it discarded: dwRoutingDiscards stays 0.
            .dwNumIf = interfaces.Length
            .dwNumAddr = addresses
            .dwNumRoutes = TableRows("/proc/net/route")
        End With
        Return 0
    End Function

    Public Function GetTcpStatistics(ByRef pStats As MIB_TCPSTATS) As Integer
        Dim tcp As Dictionary(Of String, Integer) = Snmp("Tcp")
        With pStats
            .dwRtoAlgorithm = tcp("RtoAlgorithm") : .dwRtoMin = tcp("RtoMin") : .dwRtoMax = tcp("RtoMax")
            .dwMaxConn = tcp("MaxConn") : .dwActiveOpens = tcp("ActiveOpens") : .dwPassiveOpens = tcp("PassiveOpens")
            .dwAttemptFails = tcp("AttemptFails") : .dwEstabResets = tcp("EstabResets") : .dwCurrEstab = tcp("CurrEstab")
            .dwInSegs = tcp("InSegs") : .dwOutSegs = tcp("OutSegs") : .dwRetransSegs = tcp("RetransSegs")
            .dwInErrs = tcp("InErrs") : .dwOutRsts = tcp("OutRsts")
            ' The kernel's TCP counters cover IPv4 and IPv6, so the connection table is both.
            .dwNumConns = TableRows("/proc/net/tcp") + TableRows("/proc/net/tcp6")
        End With
        Return 0
    End Function

    Public Function GetUdpStatistics(ByRef pStats As MIB_UDPSTATS) As Integer
        Dim udp As Dictionary(Of String, Integer) = Snmp("Udp")
        With pStats
            .dwInDatagrams = udp("InDatagrams") : .dwNoPorts = udp("NoPorts") : .dwInErrors = udp("InErrors")
            .dwOutDatagrams = udp("OutDatagrams")
            .dwNumAddrs = TableRows("/proc/net/udp")
        End With
        Return 0
    End Function

    Public Function GetIcmpStatistics(ByRef pStats As MIBICMPINFO) As Integer
        Dim icmp As Dictionary(Of String, Integer) = Snmp("Icmp")
        pStats.icmpInStats = IcmpStats(icmp, "In")
        pStats.icmpOutStats = IcmpStats(icmp, "Out")
        Return 0
    End Function

    Private Function IcmpStats(ByVal icmp As Dictionary(Of String, Integer), ByVal way As String) As MIBICMPSTATS
        Dim stats As MIBICMPSTATS
        With stats
            .dwMsgs = icmp(way & "Msgs") : .dwErrors = icmp(way & "Errors") : .dwDestUnreachs = icmp(way & "DestUnreachs")
            .dwTimeExcds = icmp(way & "TimeExcds") : .dwParmProbs = icmp(way & "ParmProbs") : .dwSrcQuenchs = icmp(way & "SrcQuenchs")
            .dwRedirects = icmp(way & "Redirects") : .dwEchos = icmp(way & "Echos") : .dwEchoReps = icmp(way & "EchoReps")
            .dwTimestamps = icmp(way & "Timestamps") : .dwTimestampReps = icmp(way & "TimestampReps")
            .dwAddrMasks = icmp(way & "AddrMasks") : .dwAddrMaskReps = icmp(way & "AddrMaskReps")
        End With
        Return stats
    End Function

    ''' <summary>
    ''' A protocol's counters in /proc/net/snmp (a line of names, then a line of values, each after "Ip:",
    ''' "Tcp:"...), by name. A counter is a DWORD: it wraps at 2^32, and read as an Integer its top bit is
    ''' the sign (MaxConn -1 stays -1).
    ''' </summary>
    Private Function Snmp(ByVal protocol As String) As Dictionary(Of String, Integer)
        Dim lines() As String = File.ReadAllLines("/proc/net/snmp")
        Dim counters As New Dictionary(Of String, Integer)
        For i As Integer = 0 To lines.Length - 2
            If lines(i).StartsWith(protocol & ":") AndAlso lines(i + 1).StartsWith(protocol & ":") Then
                Dim names() As String = lines(i).Split(" "c)
                Dim values() As String = lines(i + 1).Split(" "c)
                For n As Integer = 1 To names.Length - 1
                    counters(names(n)) = CInt(((CLng(values(n)) And &HFFFFFFFFL) Xor &H80000000L) - &H80000000L)
                Next
                Exit For
            End If
        Next
        Return counters
    End Function

    ''' <summary>The rows of a kernel table in /proc/net (its lines after the heading).</summary>
    Private Function TableRows(ByVal path As String) As Integer
        If Not File.Exists(path) Then Return 0
        Return File.ReadAllLines(path).Length - 1
    End Function
End Module
