Imports Microsoft.Win32

''' <summary>
''' Tweaks > Windows OS Apps: each Explorer page shows a tweak's text and registry state, and Save backs up
''' the key to a .reg file under archives before it writes the value, key or key name.
''' </summary>
Public Class WindowsOSAppsTests
    Inherits UiTest

    Private Const Avi As String = "{87D62D94-71B3-4b9a-9489-5FE6850DC73E}"
    Private Const Handlers As String = "AllFilesystemObjects\shellex\ContextMenuHandlers"
    Private Const Folder As String = "{C2FBB630-2971-11d1-A18C-00C04FD75D13}"
    Private Const MoveFolder As String = "{C2FBB631-2971-11d1-A18C-00C04FD75D13}"

    ''' <summary>On renames the AVI key to -{...} with what it holds; the page reads that as on, and off renames it back.</summary>
    <Fact> Public Sub FilesRenamesTheAviKeyAndBack()
        Registry.ClassesRoot.DeleteSubKeyTree("CLSID\-" & Avi, False)
        SetValue(Registry.ClassesRoot, "CLSID\" & Avi & "\InProcServer32", "", "quartz.dll")
        Dim backups As String = BackupFolder("WindowsOSApps", "ExplorerFileTweaks", "FasterAVI")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Explorer - Files", "Speed up access to AVI media files")
                   Dim check As CheckBox = Member(Of CheckBox)(page, "chkTweak")
                   Assert.False(check.Checked)
                   Assert.True(check.Enabled)
                   check.Checked = True
                   Save(page)
                   Assert.Contains("[HKEY_CLASSES_ROOT\CLSID\" & Avi & "]", OnlyBackup(backups))
                   Assert.Null(Registry.ClassesRoot.OpenSubKey("CLSID\" & Avi))
                   Assert.Equal("quartz.dll", Registry.GetValue("HKEY_CLASSES_ROOT\CLSID\-" & Avi & "\InProcServer32", "", Nothing))

                   ReadAgain(page)
                   Assert.True(check.Checked And check.Enabled)
                   check.Checked = False
                   Save(page)
               End Sub)
        Assert.Null(Registry.ClassesRoot.OpenSubKey("CLSID\-" & Avi))
        Assert.Equal("quartz.dll", Registry.GetValue("HKEY_CLASSES_ROOT\CLSID\" & Avi & "\InProcServer32", "", Nothing))
    End Sub

    ''' <summary>
    ''' The Copy To and Move To subkeys are made with their folder handlers, read back as on, and removed;
    ''' Send To and Open With read back as saved, and auto complete makes its missing key.
    ''' </summary>
    <Fact> Public Sub FilesAddsAndRemovesCopyToAndMoveTo()
        Registry.ClassesRoot.DeleteSubKeyTree(Handlers, False)
        Registry.ClassesRoot.CreateSubKey(Handlers & "\Send To").Close()
        Using k As RegistryKey = Registry.ClassesRoot.CreateSubKey("Unknown\shell\openas\command")
            k.SetValue("", "%SystemRoot%\system32\rundll32.exe %SystemRoot%\system32\shell32.dll,OpenAs_RunDLL %1 %2", RegistryValueKind.ExpandString)
        End Using
        Registry.CurrentUser.DeleteSubKeyTree("Software\Microsoft\Windows\CurrentVersion\Explorer\AutoComplete", False)
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Explorer - Files", "Add menu option to Move or Copy To as folder")
                   Dim check As CheckBox = Member(Of CheckBox)(page, "chkTweak")
                   check.Checked = True
                   Save(page)
                   Assert.Equal(Folder, Registry.GetValue("HKEY_CLASSES_ROOT\" & Handlers & "\Copy To", "", Nothing))
                   Assert.Equal(MoveFolder, Registry.GetValue("HKEY_CLASSES_ROOT\" & Handlers & "\Move To", "", Nothing))

                   ReadAgain(page)
                   Assert.True(check.Checked And check.Enabled)
                   check.Checked = False
                   Save(page)

                   For Each tweak As String In {"Show Send To context menu", "Show 'Open With' program checkbox"}
                       For Each state As Boolean In {True, False}
                           PickTweak(page, tweak)
                           Assert.True(check.Enabled, tweak)
                           check.Checked = state
                           Save(page)
                           ReadAgain(page)
                           Assert.Equal(state, check.Checked)
                       Next
                   Next
                   PickTweak(page, "Change auto complete mode")
                   check.Checked = True
                   Save(page)
               End Sub)
        Assert.Equal("Yes", Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\AutoComplete", "Append Completion", Nothing))
        Using k As RegistryKey = Registry.ClassesRoot.OpenSubKey(Handlers)
            Assert.Equal({"send to"}, k.GetSubKeyNames().Select(Function(n) n.ToLowerInvariant()).ToArray())
        End Using
    End Sub

    ''' <summary>The four search options are read and all written; the case box counts a click.</summary>
    <Fact> Public Sub SearchSavesTheFourDefaultSearchOptions()
        Const Explorer As String = "Software\Microsoft\Windows\CurrentVersion\Explorer"
        Dim values() As String = {"CaseSensitive", "IncludeSubFolders", "SearchHidden", "SearchSystemDirs"}
        For i As Integer = 0 To 3
            SetValue(Registry.CurrentUser, Explorer, values(i), i Mod 2)
        Next
        Dim backups As String = BackupFolder("WindowsOSApps", "ExplorerSearchTweaks", "SearchOptions")
        Ui.Run(Sub()
                   Dim page As Control = OpenTweak("Explorer - Search", "Change default search options")
                   Dim boxes() As String = {"chkCaseSensitive", "chkIncludeSubfolders", "chkSearchHidden", "chkSearchSystem"}
                   Assert.Equal({False, True, False, True}, boxes.Select(Function(b) Member(Of CheckBox)(page, b).Checked).ToArray())
                   CallMember(Member(Of CheckBox)(page, "chkCaseSensitive"), "OnClick", EventArgs.Empty)
                   Member(Of CheckBox)(page, "chkSearchHidden").Checked = True
                   Save(page)
               End Sub)
        Assert.Contains("""CaseSensitive""=dword:00000000", OnlyBackup(backups))
        Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(Explorer)
            Assert.Equal({1, 1, 1, 1}, values.Select(Function(n) CInt(k.GetValue(n))).ToArray())
        End Using
    End Sub

    ''' <summary>Selects the tweak's Windows version line, which reads the tweak's state again.</summary>
    Private Shared Sub ReadAgain(ByVal page As Control)
        Dim tree As TreeView = Member(Of TreeView)(page, "tvTweaks")
        tree.SelectedNode = tree.SelectedNode.Nodes(0)
    End Sub

    Private Shared Function OpenTweak(ByVal pageName As String, ByVal tweak As String) As Control
        Return TweakPages.OpenTweak("Windows OS Apps", pageName, tweak)
    End Function
End Class
