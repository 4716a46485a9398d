' Stand-in for WMI (System.Management), whose Mono build throws NotImplementedException. This assembly has
' another name (BossManagement), so Mono's own System.Management does not clash with it. It answers the
' root\cimv2 namespace from /proc, /sys and the machine itself.
Imports System.IO

Namespace System.Management

    Public Class ManagementScope
        Private mPath As String
        Private mConnected As Boolean

        Public Sub New(ByVal path As String)
            mPath = path
        End Sub

        Public Sub New(ByVal path As String, ByVal options As ConnectionOptions)
            mPath = path
        End Sub

        ''' <summary>Connects to root\cimv2, the namespace this stand-in serves, where /proc can be read.</summary>
        Public Sub Connect()
            If Not mPath.EndsWith("root\cimv2", StringComparison.OrdinalIgnoreCase) Then
                Throw New ManagementException("Invalid namespace " & mPath)
            End If
            If Not Directory.Exists("/proc") Then Throw New ManagementException("The WMI service is not running.")
            mConnected = True
        End Sub

        Public ReadOnly Property IsConnected() As Boolean
            Get
                Return mConnected
            End Get
        End Property
    End Class

    ''' <summary>How to connect (user, password...); the local namespace needs none of it.</summary>
    Public Class ConnectionOptions
    End Class

    Public Class ManagementException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
