''' <summary>
''' Takes snapshots of the system's UDP, TCP, ICMP and IP statistics through four nested reader
''' classes, each filled by its Update method and read back through read-only properties. Each
''' Update calls its Win32API statistics function and copies the structure's counters into private
''' fields only when that call returns 0. On success it returns a size taken from Len; on failure it
''' returns 0 and stores a message in LastError. Every Integer counter starts at -1, so a property
''' reads -1 until an Update that reaches its field succeeds. UDP, TCP and ICMP keep their values in
''' Shared fields, while IP keeps per-instance fields, and TCP and IP copy some values only when
''' Update is passed UpdateStatic = True.
''' </summary>
Friend Class NetStat
    ''' <summary>
    ''' All state here is Shared, so every UDP instance reads the same values, and an Update made
    ''' through any instance changes what all the others report.
    ''' </summary>
    Public Class UDP
        ''' <summary>
        ''' The -1 starting value marks a counter that no successful Update has written yet, so
        ''' callers can tell "never read" apart from a real count of 0.
        ''' </summary>
        Private Shared m_InDatagrams As Integer = -1
        Private Shared m_OutDatagrams As Integer = -1
        Private Shared m_Errors As Integer = -1
        Private Shared m_NoPorts As Integer = -1
        Private Shared m_NumAddresses As Integer = -1
        ''' <summary>
        ''' Only the failure paths of Update write this field, and nothing clears it, so after a
        ''' later successful Update it can still hold an older message; check the return value of
        ''' Update first.
        ''' </summary>
        Private Shared m_LastError As String = Nothing
        Public ReadOnly Property InDatagrams() As Integer
            Get
                Return m_InDatagrams
            End Get
        End Property
        Public ReadOnly Property OutDatagrams() As Integer
            Get
                Return m_OutDatagrams
            End Get
        End Property
        Public ReadOnly Property Errors() As Integer
            Get
                Return m_Errors
            End Get
        End Property
        Public ReadOnly Property NoPorts() As Integer
            Get
                Return m_NoPorts
            End Get
        End Property
        Public ReadOnly Property NumAddresses() As Integer
            Get
                Return m_NumAddresses
            End Get
        End Property
        Public ReadOnly Property LastError() As String
            Get
                Return m_LastError
            End Get
        End Property
        ''' <summary>
        ''' Returns a nonzero size when the counters were refreshed and 0 when they were not, so
        ''' callers should test for 0 rather than for a particular size.
        ''' </summary>
        Public Function Update() As Short
            Dim UDPStats As Win32API.MIB_UDPSTATS
            ' A return code of 0 means the structure was filled; any other value skips the copy
            ' and leaves every counter at its previous value.
            Dim RetCode As Integer = Win32API.GetUdpStatistics(UDPStats)
            If RetCode = 0 Then
                Try
                    ' The fields are assigned one by one, so an exception partway through leaves
                    ' the earlier fields updated and the later ones unchanged. For example, a
                    ' failure on dwNoPorts would leave the datagram and error counts new but
                    ' NoPorts and NumAddresses old.
                    With UDPStats
                        m_InDatagrams = .dwInDatagrams
                        m_OutDatagrams = .dwOutDatagrams
                        m_Errors = .dwInErrors
                        m_NoPorts = .dwNoPorts
                        m_NumAddresses = .dwNumAddrs
                    End With
                    ' Len gives the structure's storage size, which becomes the Short result, so
                    ' any successful call returns the same constant value.
                    Return Len(UDPStats)
                Catch ex1 As OverflowException
                    m_LastError = "Overflow in class UDP"
                    Return 0
                Catch ex2 As Exception
                    m_LastError = ex2.Message
                    Return 0
                End Try
            Else
                ' The message is built from the value GetUdpStatistics returned.
                m_LastError = New System.ComponentModel.Win32Exception(RetCode).Message
                ' Both failure paths return 0, so the return value alone cannot tell an API
                ' failure apart from a copy failure; LastError holds the difference.
                Return 0
            End If
        End Function
    End Class
    ''' <summary>
    ''' Like UDP, this class keeps its values in Shared fields. The timeouts, the algorithm text and
    ''' the maximum connection count are copied only by Update(True); a plain Update() refreshes
    ''' only the running counters.
    ''' </summary>
    Public Class TCP
        ''' <summary>
        ''' Each timeout field is exposed twice: MinRetransmissionTimeout and MinimumTimeout both
        ''' read m_MinimumTimeout, and MaxRetransmissionTimeOut and MaximumTimeout both read
        ''' m_MaximumTimeout.
        ''' </summary>
        Private Shared m_MinimumTimeout As Integer = -1
        Private Shared m_MaximumTimeout As Integer = -1
        Private Shared m_MaximumConnections As Integer = -1
        Private Shared m_ActiveOpens As Integer = -1
        Private Shared m_PassiveOpens As Integer = -1
        Private Shared m_AttemptFails As Integer = -1
        Private Shared m_EstabResets As Integer = -1
        Private Shared m_CurrEstab As Integer = -1
        Private Shared m_InSegments As Integer = -1
        Private Shared m_OutSegments As Integer = -1
        Private Shared m_RetransSegments As Integer = -1
        Private Shared m_InErrors As Integer = -1
        Private Shared m_OutResets As Integer = -1
        Private Shared m_CumulativeConnections As Integer = -1
        ''' <summary>
        ''' This stays Nothing until an Update(True) sees one of the four algorithm codes handled in
        ''' Update.
        ''' </summary>
        Private Shared m_Algorithm As String = Nothing
        Private Shared m_LastError As String = Nothing
        Public ReadOnly Property LastError() As String
            Get
                Return m_LastError
            End Get
        End Property
        Public ReadOnly Property MaxRetransmissionTimeOut() As Integer
            Get
                Return m_MaximumTimeout
            End Get
        End Property
        Public ReadOnly Property MinRetransmissionTimeout() As Integer
            Get
                Return m_MinimumTimeout
            End Get
        End Property
        ''' <summary>
        ''' Returns the algorithm text chosen in Update, not a number; it is Nothing if Update(True)
        ''' has never run, or if it has only seen an unhandled code.
        ''' </summary>
        Public ReadOnly Property RTO() As String
            Get
                Return m_Algorithm
            End Get
        End Property
        Public ReadOnly Property CumulativeConnections() As Integer
            Get
                Return m_CumulativeConnections
            End Get
        End Property
        Public ReadOnly Property SegmentsOutReset() As Integer
            Get
                Return m_OutResets
            End Get
        End Property
        Public ReadOnly Property ErrorsIn() As Integer
            Get
                Return m_InErrors
            End Get
        End Property
        Public ReadOnly Property RetransmittedSegments() As Integer
            Get
                Return m_RetransSegments
            End Get
        End Property
        Public ReadOnly Property SegmentsOut() As Integer
            Get
                Return m_OutSegments
            End Get
        End Property
        Public ReadOnly Property SegmentsIn() As Integer
            Get
                Return m_InSegments
            End Get
        End Property
        Public ReadOnly Property ConnectionCount() As Integer
            Get
                Return m_CurrEstab
            End Get
        End Property
        Public ReadOnly Property MinimumTimeout() As Integer
            Get
                Return m_MinimumTimeout
            End Get
        End Property
        Public ReadOnly Property MaximumTimeout() As Integer
            Get
                Return m_MaximumTimeout
            End Get
        End Property
        Public ReadOnly Property MaximumConnections() As Integer
            Get
                Return m_MaximumConnections
            End Get
        End Property
        Public ReadOnly Property ActiveOpens() As Integer
            Get
                Return m_ActiveOpens
            End Get
        End Property
        Public ReadOnly Property PassiveOpens() As Integer
            Get
                Return m_PassiveOpens
            End Get
        End Property
        Public ReadOnly Property AttempFails() As Integer
            Get
                Return m_AttemptFails
            End Get
        End Property
        Public ReadOnly Property ConnectionResets() As Integer
            Get
                Return m_EstabResets
            End Get
        End Property
        ''' <summary>
        ''' Pass True at least once to fill the static values; until then MinimumTimeout,
        ''' MaximumTimeout, MaximumConnections and RTO keep their starting values, even after many
        ''' calls without the flag.
        ''' </summary>
        Public Function Update(Optional ByVal UpdateStatic As Boolean = False) As Short
            Dim TCPStats As Win32API.MIB_TCPSTATS
            Dim RetCode As Integer = Win32API.GetTcpStatistics(TCPStats)
            If RetCode = 0 Then
                Try
                    With TCPStats
                        ' Only this block depends on UpdateStatic; the counters after it are
                        ' copied on every successful call.
                        If UpdateStatic = True Then
                            m_MinimumTimeout = .dwRtoMin
                            m_MaximumTimeout = .dwRtoMax
                            ' The code is mapped to text, so dwRtoAlgorithm = 4 stores "Van
                            ' Jacobson's Algorithm". Any value other than 1 to 4 matches no Case
                            ' and leaves the previous text in place.
                            Select Case .dwRtoAlgorithm
                                Case 2
                                    m_Algorithm = "Constant Time-out"
                                Case 3
                                    m_Algorithm = "MIL-STD-1778 Appendix B"
                                Case 4
                                    m_Algorithm = "Van Jacobson's Algorithm"
                                Case 1
                                    m_Algorithm = "Other"
                            End Select
                            m_MaximumConnections = .dwMaxConn
                        End If
                        ' These dynamic counters are copied on every successful call, whatever the
                        ' value of UpdateStatic.
                        m_ActiveOpens = .dwActiveOpens
                        m_PassiveOpens = .dwPassiveOpens
                        m_EstabResets = .dwEstabResets
                        m_InSegments = .dwInSegs
                        m_OutSegments = .dwOutSegs
                        m_RetransSegments = .dwRetransSegs
                        m_InErrors = .dwInErrs
                        m_OutResets = .dwOutRsts
                        m_CumulativeConnections = .dwNumConns
                        m_AttemptFails = .dwAttemptFails
                        m_CurrEstab = .dwCurrEstab
                    End With
                    ' Assigning to the function name sets the return value without leaving the
                    ' method, and the function then returns when it reaches End Function; it
                    ' returns the storage size of the whole TCP structure.
                    Update = Len(TCPStats)
                Catch ex1 As OverflowException
                    m_LastError = "Overflow in class TCP"
                    Update = 0
                Catch ex2 As Exception
                    m_LastError = ex2.Message
                    Update = 0
                End Try
            Else
                m_LastError = New System.ComponentModel.Win32Exception(RetCode).Message
                Update = 0
            End If
        End Function
    End Class
    ''' <summary>
    ''' Each statistic is kept twice, once from icmpInStats and once from icmpOutStats, and the Out
    ''' argument of each property picks which copy it returns. As in UDP and TCP, the fields are
    ''' Shared.
    ''' </summary>
    Public Class ICMP
        Private Shared m_Messages As Integer = -1
        Private Shared m_Errors As Integer = -1
        Private Shared m_DestUnreachable As Integer = -1
        Private Shared m_TimeExceeds As Integer = -1
        Private Shared m_ParmProbs As Integer = -1
        Private Shared m_SourceQuenchs As Integer = -1
        Private Shared m_Redirects As Integer = -1
        Private Shared m_Echos As Integer = -1
        Private Shared m_EchoReps As Integer = -1
        Private Shared m_Timestamps As Integer = -1
        Private Shared m_TimestampReps As Integer = -1
        Private Shared m_AddrMasks As Integer = -1
        Private Shared m_AddrMasksReps As Integer = -1
        Private Shared m_LastError As String = Nothing
        ''' <summary>
        ''' The _OUT fields are filled from icmpOutStats in the same Update call that fills the
        ''' plain fields from icmpInStats, so both sets always come from one snapshot.
        ''' </summary>
        Private Shared m_Messages_OUT As Integer = -1
        Private Shared m_Errors_OUT As Integer = -1
        Private Shared m_DestUnreachable_OUT As Integer = -1
        Private Shared m_TimeExceeds_OUT As Integer = -1
        Private Shared m_ParmProbs_OUT As Integer = -1
        Private Shared m_SourceQuenchs_OUT As Integer = -1
        Private Shared m_Redirects_OUT As Integer = -1
        Private Shared m_Echos_OUT As Integer = -1
        Private Shared m_EchoReps_OUT As Integer = -1
        Private Shared m_Timestamps_OUT As Integer = -1
        Private Shared m_TimestampReps_OUT As Integer = -1
        Private Shared m_AddrMasks_OUT As Integer = -1
        Private Shared m_AddrMasksReps_OUT As Integer = -1
        ''' <summary>
        ''' Out is accepted here only to match the other properties; both values return the same
        ''' single message, because inbound and outbound data share one Update.
        ''' </summary>
        Public ReadOnly Property LastError(Optional ByVal Out As Boolean = False) As String
            Get
                Return m_LastError
            End Get
        End Property
        ''' <summary>
        ''' Out = True returns the outbound counter, while the default False returns the inbound
        ''' one, so AddressMaskReplies() and AddressMaskReplies(True) read different fields.
        ''' </summary>
        Public ReadOnly Property AddressMaskReplies(Optional ByVal Out As Boolean = False) As Integer
            Get
                If Out = True Then
                    Return m_AddrMasksReps_OUT
                Else
                    Return m_AddrMasksReps
                End If
            End Get
        End Property
        Public ReadOnly Property AddressMasks(Optional ByVal Out As Boolean = False) As Integer
            Get
                If Out = True Then
                    Return m_AddrMasks_OUT
                Else
                    Return m_AddrMasks
                End If
            End Get
        End Property
        Public ReadOnly Property TimestampReplies(Optional ByVal Out As Boolean = False) As Integer
            Get
                If Out = True Then
                    Return m_TimestampReps_OUT
                Else
                    Return m_TimestampReps
                End If
            End Get
        End Property
        Public ReadOnly Property Timestamps(Optional ByVal Out As Boolean = False) As Integer
            Get
                If Out = True Then
                    Return m_Timestamps_OUT
                Else
                    Return m_Timestamps
                End If
            End Get
        End Property
        Public ReadOnly Property EchoReplies(Optional ByVal Out As Boolean = False) As Integer
            Get
                If Out = True Then
                    Return m_EchoReps_OUT
                Else
                    Return m_EchoReps
                End If
            End Get
        End Property
        Public ReadOnly Property Echos(Optional ByVal Out As Boolean = False) As Integer
            Get
                If Out = True Then
                    Return m_Echos_OUT
                Else
                    Return m_Echos
                End If
            End Get
        End Property
        Public ReadOnly Property Redirects(Optional ByVal Out As Boolean = False) As Integer
            Get
                If Out = True Then
                    Return m_Redirects_OUT
                Else
                    Return m_Redirects
                End If
            End Get
        End Property
        Public ReadOnly Property SourceQuenches(Optional ByVal Out As Boolean = False) As Integer
            Get
                If Out = True Then
                    Return m_SourceQuenchs_OUT
                Else
                    Return m_SourceQuenchs
                End If
            End Get
        End Property
        Public ReadOnly Property TimeExceeds(Optional ByVal Out As Boolean = False) As Integer
            Get
                If Out = True Then
                    Return m_TimeExceeds_OUT
                Else
                    Return m_TimeExceeds
                End If
            End Get
        End Property
        Public ReadOnly Property ParameterProblems(Optional ByVal Out As Boolean = False) As Integer
            Get
                If Out = True Then
                    Return m_ParmProbs_OUT
                Else
                    Return m_ParmProbs
                End If
            End Get
        End Property
        Public ReadOnly Property Messages(Optional ByVal Out As Boolean = False) As Integer
            Get
                If Out = True Then
                    Return m_Messages_OUT
                Else
                    Return m_Messages
                End If
            End Get
        End Property
        Public ReadOnly Property Errors(Optional ByVal Out As Boolean = False) As Integer
            Get
                If Out = True Then
                    Return m_Errors_OUT
                Else
                    Return m_Errors
                End If
            End Get
        End Property
        Public ReadOnly Property DestinationUnreachables(Optional ByVal Out As Boolean = False) As Integer
            Get
                If Out = True Then
                    Return m_DestUnreachable_OUT
                Else
                    Return m_DestUnreachable
                End If
            End Get
        End Property
        ''' <summary>
        ''' Unlike TCP and IP, this Update has no static part, so every successful call refreshes
        ''' all 26 counters.
        ''' </summary>
        Public Function Update() As Short
            Dim ICMPStats As Win32API.MIBICMPINFO
            Dim RetCode As Integer = Win32API.GetIcmpStatistics(ICMPStats)
            If RetCode = 0 Then
                Try
                    With ICMPStats
                        ' The inbound fields are all copied before the outbound ones, so an
                        ' exception during this copy can leave the inbound set new and the
                        ' outbound set old.
                        m_DestUnreachable = .icmpInStats.dwDestUnreachs
                        m_TimeExceeds = .icmpInStats.dwTimeExcds
                        m_ParmProbs = .icmpInStats.dwParmProbs
                        m_SourceQuenchs = .icmpInStats.dwSrcQuenchs
                        m_Redirects = .icmpInStats.dwRedirects
                        m_Echos = .icmpInStats.dwEchos
                        m_EchoReps = .icmpInStats.dwEchoReps
                        m_Timestamps = .icmpInStats.dwTimestamps
                        m_TimestampReps = .icmpInStats.dwTimestampReps
                        m_AddrMasks = .icmpInStats.dwAddrMasks
                        m_AddrMasksReps = .icmpInStats.dwAddrMaskReps
                        m_Messages = .icmpInStats.dwMsgs
                        m_Errors = .icmpInStats.dwErrors
                        m_Messages_OUT = .icmpOutStats.dwMsgs
                        m_Errors_OUT = .icmpOutStats.dwErrors
                        m_AddrMasksReps_OUT = .icmpOutStats.dwAddrMaskReps
                        m_AddrMasks_OUT = .icmpOutStats.dwAddrMasks
                        m_TimestampReps_OUT = .icmpOutStats.dwTimestampReps
                        m_Timestamps_OUT = .icmpOutStats.dwTimestamps
                        m_EchoReps_OUT = .icmpOutStats.dwEchoReps
                        m_Echos_OUT = .icmpOutStats.dwEchos
                        m_Redirects_OUT = .icmpOutStats.dwRedirects
                        m_SourceQuenchs_OUT = .icmpOutStats.dwSrcQuenchs
                        m_ParmProbs_OUT = .icmpOutStats.dwParmProbs
                        m_TimeExceeds_OUT = .icmpOutStats.dwTimeExcds
                        m_DestUnreachable_OUT = .icmpOutStats.dwDestUnreachs
                    End With
                    ' The size returned is that of the icmpInStats sub-structure alone, not of the
                    ' whole ICMPStats structure.
                    Update = Len(ICMPStats.icmpInStats)
                Catch ex1 As OverflowException
                    m_LastError = "Overflow in class ICMP"
                    Update = 0
                Catch ex2 As Exception
                    m_LastError = ex2.Message
                    Update = 0
                End Try
            Else
                m_LastError = New System.ComponentModel.Win32Exception(RetCode).Message
                Update = 0
            End If
        End Function
    End Class
    ''' <summary>
    ''' Unlike the other three classes, these fields belong to each instance, so two IP objects can
    ''' hold snapshots from different moments, and a new instance reads its starting values until
    ''' its own Update succeeds.
    ''' </summary>
    Public Class IP
        ''' <summary>
        ''' This field is a Byte that starts at 0, not -1, so IPForwarding cannot show that no
        ''' update has happened.
        ''' </summary>
        Private m_Forwarding As Byte = 0
        Private m_DefaultTTL As Integer = -1
        Private m_InReceives As Integer = -1
        Private m_InHeaderErrors As Integer = -1
        Private m_InAddressErrors As Integer = -1
        Private m_ForwardedDatagrams As Integer = -1
        Private m_InUnknownProtos As Integer = -1
        Private m_InDiscards As Integer = -1
        Private m_InDelivers As Integer = -1
        Private m_OutRequests As Integer = -1
        Private m_RoutingDiscards As Integer = -1
        Private m_OutDiscards As Integer = -1
        Private m_OutNoRoutes As Integer = -1
        Private m_ReassemblyTimeout As Integer = -1
        Private m_ReassemblyRequires As Integer = -1
        Private m_ReassemblyOks As Integer = -1
        Private m_ReassemblyFails As Integer = -1
        Private m_FragOks As Integer = -1
        Private m_FragFails As Integer = -1
        Private m_FragCreates As Integer = -1
        Private m_Interfaces As Integer = -1
        Private m_Addresses As Integer = -1
        Private m_Routes As Integer = -1
        Private m_LastError As String = Nothing
        Public ReadOnly Property LastError() As String
            Get
                Return m_LastError
            End Get
        End Property
        Public ReadOnly Property IPForwarding() As Byte
            Get
                Return m_Forwarding
            End Get
        End Property
        Public ReadOnly Property DefaultTTL() As Integer
            Get
                Return m_DefaultTTL
            End Get
        End Property
        Public ReadOnly Property InReceives() As Integer
            Get
                Return m_InReceives
            End Get
        End Property
        Public ReadOnly Property InHeadersErrors() As Integer
            Get
                Return m_InHeaderErrors
            End Get
        End Property
        Public ReadOnly Property InAddressErrors() As Integer
            Get
                Return m_InAddressErrors
            End Get
        End Property
        Public ReadOnly Property DatagramsForwarded() As Integer
            Get
                Return m_ForwardedDatagrams
            End Get
        End Property
        Public ReadOnly Property UnknownProtocolsReceived() As Integer
            Get
                Return m_InUnknownProtos
            End Get
        End Property
        Public ReadOnly Property InDiscards() As Integer
            Get
                Return m_InDiscards
            End Get
        End Property
        Public ReadOnly Property InDelivers() As Integer
            Get
                Return m_InDelivers
            End Get
        End Property
        Public ReadOnly Property OutRequests() As Integer
            Get
                Return m_OutRequests
            End Get
        End Property
        Public ReadOnly Property RoutingDiscards() As Integer
            Get
                Return m_RoutingDiscards
            End Get
        End Property
        Public ReadOnly Property OutDiscards() As Integer
            Get
                Return m_OutDiscards
            End Get
        End Property
        Public ReadOnly Property OutNoRoutes() As Integer
            Get
                Return m_OutNoRoutes
            End Get
        End Property
        Public ReadOnly Property ReassemblyTimeout() As Integer
            Get
                Return m_ReassemblyTimeout
            End Get
        End Property
        Public ReadOnly Property ReassemblyRequired() As Integer
            Get
                Return m_ReassemblyRequires
            End Get
        End Property
        Public ReadOnly Property ReassemblySuccess() As Integer
            Get
                Return m_ReassemblyOks
            End Get
        End Property
        Public ReadOnly Property ReassemblyFailures() As Integer
            Get
                Return m_ReassemblyFails
            End Get
        End Property
        Public ReadOnly Property FragSuccess() As Integer
            Get
                Return m_FragOks
            End Get
        End Property
        Public ReadOnly Property FragFailures() As Integer
            Get
                Return m_FragFails
            End Get
        End Property
        Public ReadOnly Property FragsCreated() As Integer
            Get
                Return m_FragCreates
            End Get
        End Property
        Public ReadOnly Property Interfaces() As Integer
            Get
                Return m_Interfaces
            End Get
        End Property
        Public ReadOnly Property Routes() As Integer
            Get
                Return m_Routes
            End Get
        End Property
        Public ReadOnly Property Addresses() As Integer
            Get
                Return m_Addresses
            End Get
        End Property
        ''' <summary>
        ''' UpdateStatic = True also copies the interface, address and route counts, the forwarding
        ''' flag, the default TTL and the reassembly timeout; without it only the traffic counters
        ''' are refreshed.
        ''' </summary>
        Public Function Update(Optional ByVal UpdateStatic As Boolean = False) As Short
            Dim IPStats As Win32API.MIB_IPSTATS
            Dim RetCode As Integer = Win32API.GetIpStatistics(IPStats)
            If RetCode = 0 Then
                Try
                    With IPStats
                        ' The static block runs before the traffic counters, so an exception
                        ' inside it stops the copy before any traffic counter is written.
                        If (UpdateStatic = True) Then
                            m_Interfaces = .dwNumIf
                            m_Addresses = .dwNumAddr
                            m_Routes = .dwNumRoutes
                            ' CByte raises OverflowException for any value outside 0 to 255. If
                            ' dwForwarding were 300, for example, Interfaces, Addresses and Routes
                            ' would already hold new values, while DefaultTTL, ReassemblyTimeout
                            ' and all the counters below would keep their old ones, and LastError
                            ' would read "Overflow in class IP".
                            m_Forwarding = CByte(.dwForwarding)
                            m_DefaultTTL = .dwDefaultTTL
                            m_ReassemblyTimeout = .dwReasmTimeout
                        End If
                        m_InReceives = .dwInReceives
                        m_InHeaderErrors = .dwInHdrErrors
                        m_InAddressErrors = .dwInAddrErrors
                        m_ForwardedDatagrams = .dwForwDatagrams
                        m_InUnknownProtos = .dwInUnknownProtos
                        m_InDiscards = .dwInDiscards
                        m_InDelivers = .dwInDelivers
                        m_OutRequests = .dwOutRequests
                        m_RoutingDiscards = .dwRoutingDiscards
                        m_OutDiscards = .dwOutDiscards
                        m_OutNoRoutes = .dwOutNoRoutes
                        m_ReassemblyRequires = .dwReasmReqds
                        m_ReassemblyOks = .dwReasmOks
                        m_ReassemblyFails = .dwReasmFails
                        m_FragOks = .dwFragOks
                        m_FragFails = .dwFragFails
                        m_FragCreates = .dwFragCreates
                    End With
                    ' The return value is the storage size of the whole IP structure, so as in the
                    ' other classes a nonzero result means the copy finished without an exception.
                    Update = Len(IPStats)
                Catch ex1 As OverflowException
                    m_LastError = "Overflow in class IP"
                    Update = 0
                Catch ex2 As Exception
                    m_LastError = ex2.Message
                    Update = 0
                End Try
            Else
                ' The message comes from Win32Exception, which turns the nonzero return code into
                ' the system's error text for that code.
                m_LastError = New System.ComponentModel.Win32Exception(RetCode).Message
                Update = 0
            End If
        End Function
    End Class
End Class
