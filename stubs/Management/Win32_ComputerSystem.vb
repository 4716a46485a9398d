' Stand-in for WMI (System.Management; see ManagementScope.vb): the Win32_ComputerSystem class, answered
' from this machine.
Imports System.IO
Imports System.Net.NetworkInformation

Namespace System.Management.Cimv2

    ''' <summary>
    ''' This computer, one instance: its name; the user (owner: the account's full name); the DNS domain, or
    ''' where there is none the SMB workgroup (Samba's setting, else its default WORKGROUP) as Domain and
    ''' Workgroup; maker and model from /sys/class/dmi/id; processors; architecture as "&lt;arch&gt;-based PC";
    ''' memory in bytes from /proc/meminfo; whether it restarts after a kernel panic; whether its time zone
    ''' keeps daylight saving time; and the boot menu's wait in seconds (GRUB_TIMEOUT).
    ''' </summary>
    Friend Class Win32_ComputerSystem
        Inherits WmiClass

        Friend Overrides Function Instances() As List(Of Dictionary(Of String, Object))
            Dim cs As New Dictionary(Of String, Object)
            cs("Name") = Environment.MachineName
            cs("PrimaryOwnerName") = FullName(Environment.UserName)
            cs("UserName") = Environment.UserDomainName & "\" & Environment.UserName
            Dim dnsDomain As String = IPGlobalProperties.GetIPGlobalProperties().DomainName
            Dim workgroup As String = If(FileValue("/etc/samba/smb.conf", "workgroup"), "WORKGROUP")
            If dnsDomain <> "" AndAlso dnsDomain <> "(none)" Then
                cs("Domain") = dnsDomain
                cs("Workgroup") = Nothing
            Else
                cs("Domain") = workgroup
                cs("Workgroup") = workgroup
            End If
            cs("Manufacturer") = FirstLine("/sys/class/dmi/id/sys_vendor")
            cs("Model") = FirstLine("/sys/class/dmi/id/product_name")
            cs("NumberOfProcessors") = Environment.ProcessorCount
            Dim arch As String = FirstLine("/proc/sys/kernel/arch")
            cs("SystemType") = If(arch Is Nothing, Nothing, arch & "-based PC")
            Dim memKB As String = FileValue("/proc/meminfo", "MemTotal")
            cs("TotalPhysicalMemory") = If(memKB Is Nothing, Nothing, CObj(CLng(memKB.Split(" "c)(0)) * 1024))
            Dim panicWait As String = FirstLine("/proc/sys/kernel/panic")
            cs("AutomaticResetBootOption") = If(panicWait Is Nothing, Nothing, CObj(CInt(panicWait) <> 0))
            cs("EnableDaylightSavingsTime") = TimeZoneInfo.Local.SupportsDaylightSavingTime
            Dim bootWait As String = FileValue("/etc/default/grub", "GRUB_TIMEOUT")
            cs("SystemStartupDelay") = If(bootWait Is Nothing, Nothing, CObj(CInt(bootWait)))
            Return New List(Of Dictionary(Of String, Object)) From {cs}
        End Function

        ''' <summary>The full name of an account (its /etc/passwd comment), else the account name.</summary>
        Private Shared Function FullName(ByVal user As String) As String
            Try
                For Each line As String In File.ReadAllLines("/etc/passwd")
                    Dim fields() As String = line.Split(":"c)
                    If fields.Length > 4 AndAlso fields(0) = user AndAlso fields(4).Split(","c)(0) <> "" Then Return fields(4).Split(","c)(0)
                Next
            Catch ex As IOException
            End Try
            Return user
        End Function
    End Class

End Namespace
