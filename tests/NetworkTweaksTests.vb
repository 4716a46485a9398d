Imports Microsoft.Win32

''' <summary>
''' Tweaks > Network Tweaks: each page shows a tweak's text and registry state, and Save writes the
''' values, after a .reg backup of the key under archives where the page makes one.
''' </summary>
Public Class NetworkTweaksTests
    Inherits UiTest

    ''' <summary>
    ''' Key under HKEY_LOCAL_MACHINE that holds the seven hardening values and SynAttackProtect,
    ''' which the SYN flood tweak also writes.
    ''' </summary>
    Private Const Tcpip As String = "SYSTEM\CurrentControlSet\Services\Tcpip\Parameters"
    ''' <summary>
    ''' The order matters: the starting and expected arrays in the first test line up with these
    ''' names by index, so SynAttackProtect is index 6.
    ''' </summary>
    Private Shared ReadOnly Hardening() As String = {"EnableDeadGWDetect", "EnableICMPRedirect", "EnablePMTUDiscovery", "KeepAliveTime", "NoNameReleaseOnDemand", "PerformRouterDiscovery", "SynAttackProtect"}

    ''' <summary>Hardening writes its seven values; the SYN flood tweak then reads as on and turns off.</summary>
    <Fact> Public Sub ProtocolHardensTcpIpAndTurnsSynFloodProtectionOff()
        ' Starting values, index for index with Hardening, each different from what hardening
        ' writes; SynAttackProtect starts at 0, so the SYN tweak can only read as on after the
        ' hardening save.
        Dim off() As Integer = {1, 1, 1, 7200000, 0, 1, 0}
        For i As Integer = 0 To 6
            SetValue(Registry.LocalMachine, Tcpip, Hardening(i), off(i))
        Next
        ' Folder for this tweak's backups, passed to OnlyBackup after the run, whose text must
        ' hold the value saved before the tweak is turned off.
        Dim backups As String = BackupFolder("NetworkTweaks", "NetworkTweaks", "SYNFloodProtect")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Network - Protocol Tweaks", "Harded TCP/IP stack for DoS attack")
                   Dim check As CheckBox = Member(Of CheckBox)(page, "chkTweak")
                   ' Unchecked because the seven values were set above to values other than the
                   ' hardened ones.
                   Assert.False(check.Checked)
                   check.Checked = True
                   Member(Of Button)(page, "btnSave").PerformClick()
                   Assert.Contains("Registry changes completed.", Member(Of RichTextBox)(page, "meInfo").Text)

                   ' PickTweak switches the tweak on the same page, so the checkbox and button
                   ' found above are reused.
                   PickTweak(page, "Protect against SYN flood attacks")
                   ' Checked because the hardening save just wrote SynAttackProtect.
                   Assert.True(check.Checked)
                   check.Checked = False
                   Member(Of Button)(page, "btnSave").PerformClick()
                   Assert.Contains("Registry key backed up to:", Member(Of RichTextBox)(page, "meInfo").Text)
                   Assert.Contains("Registry change completed.", Member(Of RichTextBox)(page, "meInfo").Text)
               End Sub)
        ' Worked case: hardening wrote SynAttackProtect as 2, the SYN save backed up the key while
        ' it was 2, and then wrote 0.
        Assert.Contains("""SynAttackProtect""=dword:00000002", OnlyBackup(backups))
        Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(Tcpip)
            ' Read back in Hardening's order. KeepAliveTime goes from 7200000 to 300000, and
            ' SynAttackProtect ends at 0 from the later SYN save.
            Assert.Equal({0, 0, 0, 300000, 1, 0, 0}, Hardening.Select(Function(n) CInt(k.GetValue(n))).ToArray())
        End Using
    End Sub

    <Fact> Public Sub ServerSavesTheServiceSizeFromTheList()
        SetValue(Registry.LocalMachine, "SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters", "Size", 1)
        Dim backups As String = BackupFolder("NetworkTweaks", "NetworkTweaks", "OptimizeService")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Network - Server Tweaks", "Optimize Windows Server Service")
                   Dim list As ComboBox = Member(Of ComboBox)(page, "cbItem")
                   ' With Size at 1 the list shows its first entry, so list index i stands for
                   ' Size i + 1.
                   Assert.Equal("1 - Minimize Memory", list.Text)
                   ' Index 2 is therefore Size 3, which is checked after the run.
                   list.SelectedIndex = 2
                   Save(page, "Registry key backed up to:", "regBackup_NetworkTweaks_", "Registry change completed.")
               End Sub)
        ' The backup holds the key as it was before the save, with Size 1.
        Assert.Contains("""Size""=dword:00000001", OnlyBackup(backups))
        Assert.Equal(3, Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters", "Size", Nothing))
    End Sub

    ''' <summary>
    ''' A timeout takes the whole DWORD range (4294967295 is stored as 0xffffffff) and is created when
    ''' missing; a tweak whose key is missing writes nothing and makes no backup.
    ''' </summary>
    <Fact> Public Sub TimeoutsTakeTheWholeDwordRangeAndMissingKeysAreLeftAlone()
        ' CreateSubKey opens or makes the key, and DeleteValue with False does not throw, so the
        ' value is gone either way.
        Using k As RegistryKey = Registry.LocalMachine.CreateSubKey("SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters")
            k.DeleteValue("Autodisconnect", False)
        End Using
        ' Removes the SSDP tweak's key, so its save finds nothing to write to.
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Microsoft\DirectPlayNATHelp", False)
        Dim ssdpBackups As String = BackupFolder("NetworkTweaks", "NetworkTweaks", "DisableSSDP")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Network - Server Tweaks", "Change LAN auto-disconnect timeout")
                   ' A missing value shows as 0.
                   Assert.Equal(0D, Member(Of NumericUpDown)(page, "seSpace").Value)
                   Member(Of NumericUpDown)(page, "seSpace").Value = 4294967295D
                   ' The message says created because the value was deleted above.
                   Save(page, "Registry value created and saved.")

                   page = OpenTweak("Network - Protocol Tweaks", "Disable SSDP discovery in Windows Messenger")
                   Member(Of CheckBox)(page, "chkTweak").Checked = True
                   Member(Of Button)(page, "btnSave").PerformClick()
                   ' After a save with the key missing, the info box holds only the tweak text and
                   ' no message is added.
                   Assert.Equal("Disable SSDP discovery in Windows Messenger", Member(Of RichTextBox)(page, "meInfo").Text)
               End Sub)
        ' 4294967295 is 0xFFFFFFFF, which reads back as the signed 32-bit -1, so the full range
        ' was stored.
        Assert.Equal(-1, Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters", "Autodisconnect", Nothing))
        Assert.Null(Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\DirectPlayNATHelp"))
        ' No .reg file anywhere under the folder, so the missing key was not backed up.
        Assert.Empty(IO.Directory.GetFiles(ssdpBackups, "*.reg", IO.SearchOption.AllDirectories))
    End Sub

    ''' <summary>
    ''' Every page here sits under Network Tweaks, so only the page and tweak names vary.
    ''' </summary>
    Private Shared Function OpenTweak(ByVal pageName As String, ByVal tweak As String) As Control
        Return TweakPages.OpenTweak("Network Tweaks", pageName, tweak)
    End Function
End Class
