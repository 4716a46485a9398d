Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Tweaks > Hardware Tweaks: each page shows a tweak's text and registry state, and Save backs up the key
''' to a .reg file under archives before it writes the value.
''' </summary>
Public Class HardwareTweaksTests
    Inherits UiTest

    ''' <summary>
    ''' Paths relative to HKEY_LOCAL_MACHINE, used with Registry.LocalMachine calls. Where
    ''' Registry.GetValue needs a full path, the hive name is prefixed, as in the buffer-size test.
    ''' </summary>
    Private Const Kbdclass As String = "SYSTEM\CurrentControlSet\Services\Kbdclass\Parameters"
    Private Const Mouclass As String = "SYSTEM\CurrentControlSet\Services\Mouclass\Parameters"

    ''' <summary>
    ''' Both values are seeded before the UI opens because the pages read the registry when a tweak
    ''' is shown. The threshold 15 appears in seSpace, is raised to 20, and the old 15 must survive
    ''' in the backup.
    ''' </summary>
    <Fact> Public Sub DiskDrivesSaveTheSpaceWarningAfterBackingUpItsKey()
        Const key As String = "SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters"
        SetValue(Registry.LocalMachine, key, "DiskSpaceThreshold", 15)
        SetValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoCDBurning", 1)
        ' The archive folder for this page and tweak. Its .reg file is read back through
        ' OnlyBackup after Ui.Run returns.
        Dim backups As String = BackupFolder("DiskDrives", "HardDiskSpaceWarning")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Disk Drive Tweaks", "Hard Disk space warning")
                   Assert.Equal(15D, Member(Of NumericUpDown)(page, "seSpace").Value)
                   Member(Of NumericUpDown)(page, "seSpace").Value = 20
                   ' The strings passed to Save are this page's own wording. The keyboard page
                   ' says "is backed up" and "changed completed", so each call must use the exact
                   ' text of the page it saves.
                   Save(page, "Registry key backed up to:", "regBackup_HardDiskSpaceWarning_", "Registry change completed.")
                   ' NoCDBurning = 1 is CD burning disabled, which the box shows checked.
                   PickTweak(page, "Disable CD burning")
                   ' The box is read after switching tweaks, so it shows the NoCDBurning value
                   ' seeded before the page opened.
                   Assert.True(Member(Of CheckBox)(page, "chkTweak").Checked)
               End Sub)
        ' The backup holds the pre-save value, so 15 appears as dword:0000000f. The key header and
        ' the value line end in CRLF. The live value read afterwards is the new 20.
        Assert.Contains("[HKEY_LOCAL_MACHINE\" & key & "]" & vbCrLf & """DiskSpaceThreshold""=dword:0000000f" & vbCrLf, OnlyBackup(backups))
        Assert.Equal(20, Registry.GetValue("HKEY_LOCAL_MACHINE\" & key, "DiskSpaceThreshold", Nothing))
    End Sub

    ''' <summary>
    ''' KeyboardDelay is a string value ("1"), not a DWORD. The page shows it as the number 1, and
    ''' the final check compares against the string "3".
    ''' </summary>
    <Fact> Public Sub KeyboardSavesTheDelayAsText()
        SetValue(Registry.CurrentUser, "Control Panel\Keyboard", "KeyboardDelay", "1")
        Dim backups As String = BackupFolder("KeyboardTweaks", "KeyboardDelay")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Keyboard Tweaks", "Keyboard delay")
                   Assert.Equal("Delay:", Member(Of Label)(page, "lText").Text)
                   Assert.Equal(1D, Member(Of NumericUpDown)(page, "seSpace").Value)
                   ' The digit is typed into the NumericUpDown's inner TextBox rather than set
                   ' through Value. The saved "3" shows the page takes the typed text.
                   Member(Of NumericUpDown)(page, "seSpace").Controls.OfType(Of TextBox)().Single().Text = "3"
                   Save(page, "Registry key is backed up to:", "regBackup_KeyboardDelay_", "Registry changed completed.")
               End Sub)
        ' In a string value the backup keeps the quotes ("1"), unlike the dword form in the disk
        ' test.
        Assert.Contains("[HKEY_CURRENT_USER\Control Panel\Keyboard]" & vbCrLf & """KeyboardDelay""=""1""" & vbCrLf, OnlyBackup(backups))
        Assert.Equal("3", Registry.GetValue("HKEY_CURRENT_USER\Control Panel\Keyboard", "KeyboardDelay", Nothing))
    End Sub

    ''' <summary>
    ''' MouseTrails is text: "0" reads as unchecked, and checking the box writes "1".
    ''' </summary>
    <Fact> Public Sub MouseSavesPointerTrailsFromTheCheckBox()
        SetValue(Registry.CurrentUser, "Control Panel\Mouse", "MouseTrails", "0")
        Dim backups As String = BackupFolder("MouseTweaks", "MouseTrails")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Mouse Tweaks", "Display mouse pointer trails")
                   Dim check As CheckBox = Member(Of CheckBox)(page, "chkTweak")
                   Assert.False(check.Checked)
                   check.Checked = True
                   Save(page, "Registry key is backed up to:", "regBackup_MouseTrails_", "Registry change completed.")
                   ' The caption turns to "Uncheck to disable" once the on state is saved.
                   Assert.Equal("Uncheck to disable", check.Text)
               End Sub)
        Assert.Contains("""MouseTrails""=""0""", OnlyBackup(backups))
        Assert.Equal("1", Registry.GetValue("HKEY_CURRENT_USER\Control Panel\Mouse", "MouseTrails", Nothing))
    End Sub

    ''' <summary>
    ''' A value is one value whatever the case of its name (the mouse page writes MouseDataQueuesize over
    ''' MouseDataQueueSize); a missing value is created; a missing key is left alone; an unreadable value
    ''' shows the page's error.
    ''' </summary>
    <Fact> Public Sub ValuesAreFoundWhateverTheCaseCreatedWhenMissingAndReadErrorsShown()
        ' Four starting states. An existing MouseDataQueueSize of 100. A non-numeric KeyboardDelay
        ' ("fast") that cannot be read as a number. A deleted KeyboardDataQueueSize that the save
        ' has to create. A deleted CDRom key that the save must not create.
        SetValue(Registry.LocalMachine, Mouclass, "MouseDataQueueSize", 100)
        SetValue(Registry.CurrentUser, "Control Panel\Keyboard", "KeyboardDelay", "fast")
        ' CreateSubKey opens the key or makes it, so DeleteValue has a key to work on. The False
        ' argument keeps it from throwing when the value is already absent.
        Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(Kbdclass)
            k.DeleteValue("KeyboardDataQueueSize", False)
        End Using
        Registry.LocalMachine.DeleteSubKeyTree("SYSTEM\CurrentControlSet\Services\CDRom", False)
        Dim cdBackups As String = BackupFolder("DiskDrives", "CdRomAutoRun")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Mouse Tweaks", "Change mouse buffer size")
                   Member(Of NumericUpDown)(page, "seSpace").Value = 50
                   Save(page, "Registry change completed.")

                   page = OpenTweak("Keyboard Tweaks", "Change keyboard buffer size")
                   ' The keyboard buffer value was deleted, yet the spinner shows 100 rather than
                   ' zero.
                   Assert.Equal(100D, Member(Of NumericUpDown)(page, "seSpace").Value)
                   Member(Of NumericUpDown)(page, "seSpace").Value = 150
                   ' This message differs from the one for an existing value, confirming the
                   ' create path was taken.
                   Save(page, "Registry value created and saved.")
                   PickTweak(page, "Keyboard delay")
                   ' A failed read puts the page's error text in meInfo and disables seSpace.
                   Assert.Equal("There has been an error trying to access the registry setting for:  Keyboard Delay", Member(Of RichTextBox)(page, "meInfo").Text)
                   Assert.False(Member(Of NumericUpDown)(page, "seSpace").Enabled)

                   page = OpenTweak("Disk Drive Tweaks", "CD-ROM auto run")
                   Member(Of CheckBox)(page, "chkTweak").Checked = True
                   ' btnSave is clicked directly because no success message follows. meInfo keeps
                   ' just the tweak's title.
                   Member(Of Button)(page, "btnSave").PerformClick()
                   Assert.Equal("CD-ROM auto run", Member(Of RichTextBox)(page, "meInfo").Text)
               End Sub)
        Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(Mouclass)
            ' Comparing whole arrays checks two things: exactly one name remains, and it keeps its
            ' original casing after the write.
            Assert.Equal({"MouseDataQueueSize"}, k.GetValueNames())
            Assert.Equal(50, k.GetValue("MouseDataQueueSize"))
        End Using
        Assert.Equal(150, Registry.GetValue("HKEY_LOCAL_MACHINE\" & Kbdclass, "KeyboardDataQueueSize", Nothing))
        ' The CDRom key is still absent, and no .reg file exists anywhere below its archive
        ' folder, so the failed save wrote no backup either.
        Assert.Null(Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\CDRom"))
        Assert.Empty(Directory.GetFiles(cdBackups, "*.reg", SearchOption.AllDirectories))
    End Sub

    ''' <summary>
    ''' Supplies the section name so each test names only the page and tweak. BackupFolder below
    ''' does the same with "HardwareTweaks".
    ''' </summary>
    Private Shared Function OpenTweak(ByVal pageName As String, ByVal tweak As String) As Control
        Return TweakPages.OpenTweak("Hardware Tweaks", pageName, tweak)
    End Function

    Private Shared Function BackupFolder(ByVal page As String, ByVal tweak As String) As String
        Return TweakPages.BackupFolder("HardwareTweaks", page, tweak)
    End Function
End Class
