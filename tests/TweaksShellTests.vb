Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Tweaks > Windows Shell: each page shows a tweak's text and registry state, and Save backs up the key to
''' a .reg file under archives before it writes the value.
''' </summary>
Public Class TweaksShellTests
    Inherits UiTest

    ''' <summary>
    ''' Written as HKLM's path with upper-case SOFTWARE, because the backup assertions build the
    ''' expected .reg key header from this text and Assert.Contains compares it case by case.
    ''' </summary>
    Private Const Winlogon As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon"
    Private Const Explorer As String = "Software\Microsoft\Windows\CurrentVersion\Explorer"
    Private Const Policies As String = "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer"

    ''' <summary>
    ''' The grace period starts at "5"; one up-click makes it 6, and the value must come back as the
    ''' string "6", not a number.
    ''' </summary>
    <Fact> Public Sub DesktopSavesTheGracePeriodAsText()
        SetValue(Registry.LocalMachine, Winlogon, "ScreenSaverGracePeriod", "5")
        ' The backup folder is resolved before the page opens, so OnlyBackup can read the .reg
        ' file that Save writes there.
        Dim backups As String = BackupFolder("desktopTweaks", "ScreenSaverGracePeriod")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Windows Desktop", "Change screen saver password grace period")
                   Member(Of NumericUpDown)(page, "seGracePeriod").UpButton()
                   Save(page)
               End Sub)
        ' The backup must hold the old "5" right under the key header, which proves the key was
        ' exported before the new value was written.
        Assert.Contains("[HKEY_LOCAL_MACHINE\" & Winlogon & "]" & vbCrLf & """ScreenSaverGracePeriod""=""5""" & vbCrLf, OnlyBackup(backups))
        Assert.Equal("6", Registry.GetValue("HKEY_LOCAL_MACHINE\" & Winlogon, "ScreenSaverGracePeriod", Nothing))
    End Sub

    ''' <summary>
    ''' Active window tracking sets the lowest bit of UserPreferencesMask and keeps the others, and shows as
    ''' saved; the focus settings write both numbers; the desktop name writes an expandable name.
    ''' </summary>
    <Fact> Public Sub DesktopSavesWindowTrackingFocusAndTheComputerName()
        Const MyComputer As String = "CLSID\{20D04FE0-3AEA-1069-A2D8-08002B30309D}"
        Using k As RegistryKey = Registry.CurrentUser.CreateSubKey("Control Panel\Desktop")
            ' 0x9E has its lowest bit clear. Setting it gives 0x9F, and the other three bytes must
            ' come back unchanged.
            k.SetValue("UserPreferencesMask", New Byte() {&H9E, &H3E, 7, &H80}, RegistryValueKind.Binary)
        End Using
        Using k As RegistryKey = Registry.ClassesRoot.CreateSubKey(MyComputer)
            k.SetValue("LocalizedString", "@%SystemRoot%\system32\shell32.dll,-9216", RegistryValueKind.ExpandString)
        End Using
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Windows Desktop", "Enable Active Window Tracking")
                   Member(Of CheckBox)(page, "chkTweak").Checked = True
                   Save(page)
                   PickTweak(page, "Change application focus settings")
                   ' Both focus numbers are changed before a single Save, so that one Save must
                   ' write ForegroundLockTimeout and ForegroundFlashCount together.
                   Member(Of NumericUpDown)(page, "seForeGroundLock").Value = 200000
                   Member(Of NumericUpDown)(page, "seFlashCount").Value = 3
                   Save(page)
                   PickTweak(page, "Show username and computer name on the desktop")
                   Member(Of CheckBox)(page, "chkTweak").Checked = True
                   Save(page)
                   ' Going back to the first tweak makes the page read the mask again; the box
                   ' reads checked only if the saved lowest bit is seen.
                   PickTweak(page, "Enable Active Window Tracking")
                   Assert.True(Member(Of CheckBox)(page, "chkTweak").Checked)
               End Sub)
        Assert.Equal(New Byte() {&H9F, &H3E, 7, &H80}, CType(Registry.GetValue("HKEY_CURRENT_USER\Control Panel\Desktop", "UserPreferencesMask", Nothing), Byte()))
        ' Both values are read as DWORDs, so CInt turns the boxed Integers into an array that
        ' compares with {200000, 3}.
        Assert.Equal({200000, 3}, {"ForegroundLockTimeout", "ForegroundFlashCount"}.Select(Function(n) CInt(Registry.GetValue("HKEY_CURRENT_USER\Control Panel\Desktop", n, Nothing))).ToArray())
        Using k As RegistryKey = Registry.ClassesRoot.OpenSubKey(MyComputer)
            Assert.Equal(RegistryValueKind.ExpandString, k.GetValueKind("LocalizedString"))
            ' DoNotExpandEnvironmentNames returns the stored text with %USERNAME% and
            ' %COMPUTERNAME% still in it, instead of the current user's and machine's names.
            Assert.Equal("%USERNAME% on %COMPUTERNAME%", k.GetValue("LocalizedString", Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames))
        End Using
    End Sub

    <Fact> Public Sub StartMenuSavesTheMenuDelayAndTheRecentDocumentsCount()
        SetValue(Registry.CurrentUser, "Control Panel\Desktop", "MenuShowDelay", "400")
        Dim backups As String = BackupFolder("StartMenuTweaks", "MenuShowDelay")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Start Menu Tweaks", "Speed up the Start Menu")
                   Dim delay As TextBox = Member(Of TextBox)(page, "teSpeedMenu")
                   Assert.Equal("400", delay.Text)
                   ' The box refuses non-numeric text, so setting "fast" must leave the loaded
                   ' "400" in place.
                   delay.Text = "fast"
                   Assert.Equal("400", delay.Text)
                   delay.Text = "100"
                   Save(page)

                   PickTweak(page, "Set number of recent documents to display")
                   Member(Of NumericUpDown)(page, "seRecentDocCount").Value = 25
                   Save(page)
               End Sub)
        ' The backup holds 400, not 100, because it is taken before the write.
        Assert.Contains("""MenuShowDelay""=""400""", OnlyBackup(backups))
        Assert.Equal("100", Registry.GetValue("HKEY_CURRENT_USER\Control Panel\Desktop", "MenuShowDelay", Nothing))
        ' Compared with the Integer 25, so MaxRecentDocs must be written as a DWORD under the
        ' Explorer policies key.
        Assert.Equal(25, Registry.GetValue("HKEY_CURRENT_USER\" & Policies, "MaxRecentDocs", Nothing))
    End Sub

    <Fact> Public Sub TaskbarSavesTheGroupSizeAndClearsPastTrayIcons()
        SetValue(Registry.CurrentUser, Explorer & "\Advanced", "TaskbarGroupSize", 3)
        SetValue(Registry.CurrentUser, Explorer & "\TrayNotify", "IconStreams", New Byte() {1, 2})
        SetValue(Registry.CurrentUser, Explorer & "\TrayNotify", "PastIconsStream", New Byte() {3})
        ' Seeded as 0, so checking the box is a real change and the test can expect 1 afterward.
        SetValue(Registry.CurrentUser, Policies, "NoTrayContextMenu", 0)
        Dim backups As String = BackupFolder("TaskbarTweaks", "TaskbarGroupSize")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Windows Taskbar", "Set taskbar button group size")
                   ' NumericUpDown.Value is a Decimal, hence the 3D literal; it shows that the
                   ' page loaded the seeded DWORD 3.
                   Assert.Equal(3D, Member(Of NumericUpDown)(page, "seCount").Value)
                   Member(Of NumericUpDown)(page, "seCount").UpButton()
                   Save(page)

                   PickTweak(page, "Clear past icons from notification tray")
                   Dim check As CheckBox = Member(Of CheckBox)(page, "chkTweak")
                   Assert.Equal("Clear icons", check.Text)
                   check.Checked = True
                   Save(page)

                   ' The same chkTweak box serves every tweak on the page, so the reference taken
                   ' above still works after PickTweak.
                   PickTweak(page, "Disable taskbar context menu")
                   check.Checked = True
                   Save(page)
                   ' Checked before the node is reselected, so this shows what Save wrote, not
                   ' what a re-read shows.
                   Assert.Equal(1, Registry.GetValue("HKEY_CURRENT_USER\" & Policies, "NoTrayContextMenu", Nothing))
                   Dim tree As TreeView = Member(Of TreeView)(page, "tvTweaks")
                   ' Selecting the tweak's first child node makes the page read the state again;
                   ' the box must then show the saved 1 as checked.
                   tree.SelectedNode = tree.SelectedNode.Nodes(0)
                   Assert.True(check.Checked)
               End Sub)
        ' The old group size appears in .reg DWORD form, eight hex digits, before the up-click
        ' raised it to 4.
        Assert.Contains("""TaskbarGroupSize""=dword:00000003", OnlyBackup(backups))
        Assert.Equal(4, Registry.GetValue("HKEY_CURRENT_USER\" & Explorer & "\Advanced", "TaskbarGroupSize", Nothing))
        ' OpenSubKey must still find TrayNotify: clearing the icons removes both values but keeps
        ' the key.
        Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(Explorer & "\TrayNotify")
            Assert.Empty(k.GetValueNames())
        End Using
    End Sub

    <Fact> Public Sub ShutdownSavesShutdownLoggingInANewKey()
        Const reliability As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Reliability"
        ' Passing False lets the delete go ahead when the key is already absent, so the tweak
        ' starts with no Reliability key at all.
        Registry.LocalMachine.DeleteSubKeyTree(reliability, False)
        Dim backups As String = BackupFolder("WindowsShutdownTweaks", "ShutdownReasonUI")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Windows Shutdown", "Enable system shutdown logging")
                   Dim check As CheckBox = Member(Of CheckBox)(page, "chkTweak")
                   Assert.Equal("Check to enable", check.Text)
                   check.Checked = True
                   Save(page)
                   ' After a successful save the box's label switches to the opposite action.
                   Assert.Equal("Uncheck to disable", check.Text)
               End Sub)
        ' Backing up a key that did not exist yields the header followed straight by a blank line,
        ' with no values.
        Assert.Contains("[HKEY_LOCAL_MACHINE\" & reliability & "]" & vbCrLf & vbCrLf, OnlyBackup(backups))
        Assert.Equal(1, Registry.GetValue("HKEY_LOCAL_MACHINE\" & reliability, "ShutdownReasonUI", Nothing))
    End Sub

    <Fact> Public Sub StartupSavesThePrefetcherAndTheLogonColour()
        Const prefetch As String = "SYSTEM\CurrentControlSet\Control\Session Manager\Memory Management\PrefetchParameters"
        SetValue(Registry.LocalMachine, prefetch, "EnablePrefetcher", 3)
        ' The colour is kept as "R G B" decimal text, and the page loads it into its colour
        ' control.
        SetValue(Registry.Users, ".DEFAULT\Control Panel\Colors", "Background", "0 78 152")
        Dim backups As String = BackupFolder("WindowsStartupTweaks", "Background")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Windows Startup", "Window Prefetch settings")
                   Dim combo As ComboBox = Member(Of ComboBox)(page, "cboPrefetcher")
                   Assert.Equal("3 - Both Types", combo.Text)
                   ' Index 1 is written as EnablePrefetcher 1, replacing the seeded 3 shown as "3
                   ' - Both Types".
                   combo.SelectedIndex = 1
                   Save(page)

                   PickTweak(page, "Select logon screen background color")
                   ' Typed as Object so that Color is reached by late binding, without naming the
                   ' control's own type.
                   Dim colour As Object = Member(Of Control)(page, "ceLogonScreen")
                   ' Colours are compared through ToArgb, so only the channel values count, not
                   ' how each Color was built.
                   Assert.Equal(Color.FromArgb(0, 78, 152).ToArgb(), colour.Color.ToArgb())
                   colour.Color = Color.FromArgb(10, 20, 30)
                   Save(page)
               End Sub)
        Assert.Equal(1, Registry.GetValue("HKEY_LOCAL_MACHINE\" & prefetch, "EnablePrefetcher", Nothing))
        Assert.Contains("[HKEY_USERS\.DEFAULT\Control Panel\Colors]" & vbCrLf & """Background""=""0 78 152""", OnlyBackup(backups))
        ' The new colour is written back as space-separated decimal text.
        Assert.Equal("10 20 30", Registry.GetValue("HKEY_USERS\.DEFAULT\Control Panel\Colors", "Background", Nothing))
    End Sub

    ''' <summary>
    ''' The classic Start Menu (NoSimpleStartMenu = 1 when the page loads) keeps its settings as policies,
    ''' the XP menu in Explorer\Advanced; each tweak saved checked reads back checked.
    ''' </summary>
    <Fact> Public Sub StartMenuWritesTheClassicOrTheXPMenusValue()
        Const NonEnum As String = "Software\Microsoft\Windows\CurrentVersion\Policies\NonEnum"
        Const MyComputer As String = "{20D04FE0-3AEA-1069-A2D8-08002B30309D}"
        ' A seed of 2 makes the XP-menu pass's write of 0 visible.
        SetValue(Registry.CurrentUser, Explorer & "\Advanced", "Start_ShowRecentDocs", 2)
        ' Removing NonEnum means its My Computer value can only come from the classic pass.
        Registry.CurrentUser.DeleteSubKeyTree(NonEnum, False)
        ' Pass 0 uses the XP menu, pass 1 the classic one. Each pass checks three tweaks, so after
        ' both passes the Explorer\Advanced values read 0 and the policy values read 1.
        For Each classic As Integer In {0, 1}
            SetValue(Registry.CurrentUser, Policies, "NoSimpleStartMenu", classic)
            Ui.Run(Sub()
                       Dim page As Control = OpenTweak("Start Menu Tweaks", "Remove recent documents from the Start Menu")
                       Dim check As CheckBox = Member(Of CheckBox)(page, "chkTweak")
                       Dim tree As TreeView = Member(Of TreeView)(page, "tvTweaks")
                       check.Checked = True
                       Save(page)
                       For Each tweak As String In {"Remove My Computer from Desktop and Start Menu", "Remove Set Program Access and Defaiults from Start Menu"}
                           PickTweak(page, tweak)
                           check.Checked = True
                           Save(page)
                           tree.SelectedNode = tree.SelectedNode.Nodes(0)
                           Assert.True(check.Checked, tweak)
                       Next
                       ' The pinned items' note for the XP menu shows the pinned items' tweak.
                       PickTweak(page, "Remove pinned items from the Start Menu")
                       ' The second child node holds the XP menu's note for pinned items;
                       ' selecting it fills meInfo with that tweak's text.
                       tree.SelectedNode = tree.SelectedNode.Nodes(1)
                       Assert.Equal("Remove pinned items from the Start Menu", Member(Of RichTextBox)(page, "meInfo").Text)
                   End Sub)
            ' The page reads NoSimpleStartMenu when it loads, so the second pass must start from a
            ' page opened afresh.
            Ui.CloseAll()
        Next
        Assert.Equal(0, Registry.GetValue("HKEY_CURRENT_USER\" & Explorer & "\Advanced", "Start_ShowRecentDocs", Nothing))
        Assert.Equal(1, Registry.GetValue("HKEY_CURRENT_USER\" & Policies, "NoRecentDocsMenu", Nothing))
        ' The first two come from the XP pass, written as 0 in Explorer\Advanced. The last two
        ' come from the classic pass, written as 1 under NonEnum and the policies key.
        Assert.Equal(New Object() {0, 0, 1, 1}, New Object() {Registry.GetValue("HKEY_CURRENT_USER\" & Explorer & "\Advanced", "Start_ShowMyComputer", Nothing), Registry.GetValue("HKEY_CURRENT_USER\" & Explorer & "\Advanced", "Start_ShowSetProgramAccessAndDefaults", Nothing), Registry.GetValue("HKEY_CURRENT_USER\" & NonEnum, MyComputer, Nothing), Registry.GetValue("HKEY_CURRENT_USER\" & Policies, "NoSMConfigurePrograms", Nothing)})
    End Sub

    ''' <summary>
    ''' A count spun below 0 stays 0; a value that cannot be read, or a key the page does not make, shows
    ''' the page's error and changes nothing.
    ''' </summary>
    <Fact> Public Sub CountsStayAtZeroAndUnreadableOrMissingKeysShowThePageError()
        ' Starting at 0 means a down-click cannot go lower. It still counts as a change, so Save
        ' is enabled and writes 0 again.
        SetValue(Registry.CurrentUser, Explorer & "\Advanced", "TaskbarGroupSize", 0)
        SetValue(Registry.Users, ".DEFAULT\Control Panel\Colors", "Background", "blue")
        ' With Winlogon gone, saving the grace period has no key to write to, because this page
        ' does not create it.
        Registry.LocalMachine.DeleteSubKeyTree(Winlogon, False)
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Windows Taskbar", "Set taskbar button group size")
                   Dim count As NumericUpDown = Member(Of NumericUpDown)(page, "seCount")
                   count.DownButton()
                   Assert.Equal(0D, count.Value)
                   Save(page)

                   ' The Startup page is opened through BossApp with the main form, and PickTweak
                   ' then selects the colour, which fails to load.
                   page = BossApp.OpenPage(Application.OpenForms.OfType(Of Bossman.BossmanForm)().First(), "Tweaks", "Windows Shell", "Windows Startup")
                   PickTweak(page, "Select logon screen background color")
                   ' "blue" is not three numbers, so loading Background shows the page's read
                   ' error instead of a colour.
                   Assert.Equal("There has been an error trying to access the registry setting for: Background", Member(Of RichTextBox)(page, "meInfo").Text)

                   page = OpenTweak("Windows Desktop", "Change screen saver password grace period")
                   Member(Of NumericUpDown)(page, "seGracePeriod").UpButton()
                   ' The button is pressed directly because the Save helper would fail here: the
                   ' page does report something.
                   Member(Of Button)(page, "btnSave").PerformClick()
                   Assert.Equal("There has been an error trying to save the new registry setting for: Screen Saver Grace Period", Member(Of RichTextBox)(page, "meInfo").Text)
               End Sub)
        Assert.Equal(0, Registry.GetValue("HKEY_CURRENT_USER\" & Explorer & "\Advanced", "TaskbarGroupSize", Nothing))
        ' The failed save must not have created the Winlogon key.
        Assert.Null(Registry.LocalMachine.OpenSubKey(Winlogon))
    End Sub

    ''' <summary>Presses Save; the pages tell nothing when it works, and Save waits for the next change.</summary>
    Private Shared Sub Save(ByVal page As Control)
        ' Save is only enabled after a change, so this also checks that the preceding edit
        ' registered.
        Dim save As Button = Member(Of Button)(page, "btnSave")
        Assert.True(save.Enabled)
        ' Captured so that any message after the click, success text or error, fails the
        ' comparison below.
        Dim told As String = Member(Of RichTextBox)(page, "meInfo").Text
        save.PerformClick()
        Assert.Equal(told, Member(Of RichTextBox)(page, "meInfo").Text)
        ' Save goes back to disabled until the next edit, which shows the click was handled.
        Assert.False(save.Enabled)
    End Sub

    ''' <summary>
    ''' Fixes the section to Windows Shell, so each test names only the page and the tweak text in
    ''' the tree.
    ''' </summary>
    Private Shared Function OpenTweak(ByVal pageName As String, ByVal tweak As String) As Control
        Return TweakPages.OpenTweak("Windows Shell", pageName, tweak)
    End Function

    ''' <summary>
    ''' Scopes the backup path to the TweaksShell archive together with the page and the registry
    ''' value being backed up.
    ''' </summary>
    Private Shared Function BackupFolder(ByVal page As String, ByVal tweak As String) As String
        Return TweakPages.BackupFolder("TweaksShell", page, tweak)
    End Function
End Class
