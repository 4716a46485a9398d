Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Maintenance: the Startup Cleaner page (the Run keys of HKLM and HKCU and the shortcuts of both Startup
''' folders; details and delete with a backup), and the cookie exclusion, cleanup extension and folder
''' filter dialogs (data/boss.vdb).
''' </summary>
Public Class MaintenanceTests
    Inherits UiTest

    ''' <summary>
    ''' Registry path shared by the Run, RunOnce and RunOnceEx keys of both roots; callers append
    ''' the key name, and the page is expected to show this path plus the name, without the root, as
    ''' the registry path.
    ''' </summary>
    Private Const RunKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\"
    ''' <summary>
    ''' Shell Folders key where StartupFolders records each test's own Startup folders and where the
    ''' cookie tests record the cookies folder.
    ''' </summary>
    Private Const ShellFolders As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders"

    <Fact> Public Sub StartupCleanerListsEveryStartupEntryAndShowsItsDetails()
        Dim tool As String = NewTool()
        ' Both Startup folders are pointed at new empty folders, so the tree lists only the two
        ' shortcuts written below.
        Dim common As String = StartupFolders(Registry.LocalMachine, "Common Startup")
        Dim own As String = StartupFolders(Registry.CurrentUser, "Startup")
        RunValues(Registry.LocalMachine, "Run", "MachineTool", """" & tool & """")
        RunValues(Registry.LocalMachine, "RunOnce", "OnceTool", "once.exe")
        ' Resets RunOnceEx before its 0001 subkey is made. Run the other way round, the
        ' DeleteSubKeyTree in RunValues would remove 0001 again, and ExTool would vanish from the
        ' tree.
        RunValues(Registry.LocalMachine, "RunOnceEx")
        RunValues(Registry.LocalMachine, "RunOnceEx\0001", "ExTool", "ex.exe")
        RunValues(Registry.CurrentUser, "Run", "UserTool", "user.exe")
        RunValues(Registry.CurrentUser, "RunOnce", "UserOnce", "user-once.exe")
        ' Hotkey &H654 is low byte &H54 ("T") with modifier byte 6 (Ctrl 2 plus Alt 4), which the
        ' link tab must show as "Ctrl+Alt+T". The icon path is the tool with index 0.
        WriteLink(Path.Combine(common, "Common Tool.lnk"), tool, "A common tool", Path.GetDirectoryName(tool), "-q", tool & ",0", &H654)
        ' A link with only a target: WriteLink leaves out every string, so its flags are just
        ' &H83.
        WriteLink(Path.Combine(own, "My Tool.lnk"), tool, "", "", "", "", 0)
        Ui.Run(Sub()
                   Dim page As Control = OpenCleaner()
                   ' Indentation is the node level from TreeLines. Each root has the same groups
                   ' in the same order, and each entry sits one level below its group. Under All
                   ' Users, RunOnceEx's subkey value ExTool appears as "Run Once Extended".
                   Assert.Equal({"Registry Startup Settings", " All Users Settings", "  Run Everytime", "   MachineTool", "  Run Once", "   OnceTool",
                                 "  Run Once Extended", "   ExTool", "  Start Menu - Startup", "   Common Tool", " Current User Settings",
                                 "  Run Everytime", "   UserTool", "  Run Once", "   UserOnce", "  Start Menu - Startup", "   My Tool"}, TreeLines(page))
                   ' No node is selected yet, so Delete starts disabled.
                   Assert.False(Ui.FindItem(page, "tbDelete").Enabled)

                   Pick(page, "MachineTool")
                   Dim version As FileVersionInfo = FileVersionInfo.GetVersionInfo(tool)
                   ' The raw value keeps its quotes in teRegFileName, while teFileName and
                   ' teFilePath come from the path without them. The size uses the program's own
                   ' ReturnFormattedSize, so the expected text matches whatever unit it picks.
                   Assert.Equal({"MachineTool", "HKEY_LOCAL_MACHINE", RunKey & "Run", """" & tool & """", "tool.exe", Path.GetDirectoryName(tool),
                                 Boss.BossFunctions.ReturnFormattedSize(New FileInfo(tool).Length, False), version.ProductVersion, version.CompanyName},
                                Texts(page, "teRegName", "teRegRoot", "teRegPath", "teRegFileName", "teFileName", "teFilePath", "teFileSize", "teVersion", "teCompany"))
                   Assert.Same(Member(Of TabPage)(page, "tpRegistry"), Member(Of TabControl)(page, "tbcInfo").SelectedTab)
                   ' A registry entry's suggested backup name is its value name followed by
                   ' "_backup_reg_file.reg".
                   Assert.Equal("MachineTool_backup_reg_file.reg", Member(Of Control)(page, "teName").Text)
                   Assert.True(Ui.FindItem(page, "tbDelete").Enabled)

                   Pick(page, "Common Tool")
                   Assert.Equal({tool, Path.GetDirectoryName(tool), "-q", "A common tool", tool & ",0", "Ctrl+Alt+T", "tool.exe", version.ProductVersion},
                                Texts(page, "teLinkTarget", "teWorkingFolder", "teLinkArguments", "teDescription", "teIconPath", "teHotKey", "teLinkFileName", "teLinkFileVersion"))
                   Assert.Same(Member(Of TabPage)(page, "tpLink"), Member(Of TabControl)(page, "tbcInfo").SelectedTab)
                   ' A shortcut's backup name drops ".lnk" from the node text and adds
                   ' "_backup_file.zip". Choosing it also switches the details to the link tab.
                   Assert.Equal("Common Tool_backup_file.zip", Member(Of Control)(page, "teName").Text)
               End Sub)
    End Sub

    <Fact> Public Sub DeleteRemovesEntriesBackingThemUpWhenTicked()
        Dim tool As String = NewTool()
        Dim own As String = StartupFolders(Registry.CurrentUser, "Startup")
        ' Only the common folder's location matters here: an empty folder, so no shortcut of the
        ' machine ends up in the tree.
        StartupFolders(Registry.LocalMachine, "Common Startup")
        ' Three values cover a quoted path with a space ("Kept"), an unquoted path ("Bare") and
        ' one deleted without a backup ("Gone").
        RunValues(Registry.CurrentUser, "Run", "Kept", """C:\Program Files\Tool\tool.exe""", "Bare", "C:\Tools\bare.exe", "Gone", "gone.exe")
        WriteLink(Path.Combine(own, "Zipped.lnk"), tool, "", "", "", "", 0)
        WriteLink(Path.Combine(own, "Dropped.lnk"), tool, "", "", "", "", 0)
        Dim archives As String = Path.Combine(Application.StartupPath, "archives", "StartupCleaner")
        ' The archive folder is emptied first, so the exact file list checked after the run holds
        ' only this run's backups.
        If Directory.Exists(archives) Then Directory.Delete(archives, True)
        Ui.Run(Sub()
                   Dim page As Control = OpenCleaner()
                   Dim backup As CheckBox = Member(Of CheckBox)(page, "chkBackup")
                   Dialogs.Messages.Clear()
                   For Each entry As String In {"Kept", "Bare", "Gone", "Zipped", "Dropped"}
                       Pick(page, entry)
                       ' Backup is set before each click: on for Kept, Bare and Zipped, off for
                       ' Gone and Dropped. The expected messages follow this order, two backed-up
                       ' registry deletions, one plain, then the zipped and the dropped shortcut.
                       backup.Checked = entry <> "Gone" AndAlso entry <> "Dropped"
                       Ui.ClickItem(page, "tbDelete")
                       ' Deleting leaves no entry selected, so Delete turns off again after every
                       ' click.
                       Assert.False(Ui.FindItem(page, "tbDelete").Enabled)
                   Next
                   Assert.Equal({"Registry setting successfully backed up and entry was deleted.", "Registry setting successfully backed up and entry was deleted.",
                                 "Registry entry successfully deleted.",
                                 "Startup shortcut has been backed up and deleted.", "Startup shortcut has been deleted."}, Dialogs.Messages)
                   ' Intersect with the entries at their three-space level shows that none of the
                   ' five nodes remain after the deletes.
                   Assert.Empty(TreeLines(page).Intersect({"   Kept", "   Bare", "   Gone", "   Zipped", "   Dropped"}))
               End Sub)
        Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(RunKey & "Run")
            Assert.Empty(k.GetValueNames())
        End Using
        Assert.Empty(Directory.GetFiles(own))
        ' Only the three ticked entries left a backup. Names are sorted because GetFiles gives no
        ' order.
        Assert.Equal({"Bare_backup_reg_file.reg", "Kept_backup_reg_file.reg", "Zipped_backup_file.zip"}, Directory.GetFiles(archives).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
        ' The .reg file is the editor header, a blank line, the key line and the one value line,
        ' with no newline at its end. Backslashes are doubled and quotes are escaped, so the
        ' quoted value "C:\Program Files\Tool\tool.exe" is written as "\"C:\\Program
        ' Files\\Tool\\tool.exe\"".
        Assert.Equal("Windows Registry Editor Version 5.00" & vbCrLf & vbCrLf & "[HKEY_CURRENT_USER\" & RunKey & "Run]" & vbCrLf &
                     """Kept""=""\""C:\\Program Files\\Tool\\tool.exe\""""", File.ReadAllText(Path.Combine(archives, "Kept_backup_reg_file.reg")))
        Assert.EndsWith("""Bare""=""C:\\Tools\\bare.exe""", File.ReadAllText(Path.Combine(archives, "Bare_backup_reg_file.reg")))
        Using zip As New IO.Compression.ZipArchive(File.OpenRead(Path.Combine(archives, "Zipped_backup_file.zip")))
            ' The zip holds the shortcut file alone, stored under its file name at the archive
            ' root.
            Assert.Equal({"Zipped.lnk"}, zip.Entries.Select(Function(e) e.FullName).ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' Without Run keys or shortcuts every group is still listed, empty; a group turns Backup and Delete off,
    ''' an entry on; unticking Backup turns the name off and ticking it again names the backup anew.
    ''' </summary>
    <Fact> Public Sub StartupCleanerActsOnEntriesOnlyAndRenamesTheBackupWhenTicked()
        ' Both Startup folders are empty, and every Run key of HKLM is emptied, along with HKCU's
        ' RunOnce. That leaves a single value, "Only", in HKCU's Run key.
        StartupFolders(Registry.LocalMachine, "Common Startup")
        StartupFolders(Registry.CurrentUser, "Startup")
        RunValues(Registry.LocalMachine, "Run")
        RunValues(Registry.LocalMachine, "RunOnce")
        RunValues(Registry.LocalMachine, "RunOnceEx")
        RunValues(Registry.CurrentUser, "RunOnce")
        RunValues(Registry.CurrentUser, "Run", "Only", "only.exe")
        Ui.Run(Sub()
                   Dim page As Control = OpenCleaner()
                   ' The eleven lines are two headings, two roots each with four groups, and the
                   ' one entry "Only".
                   Assert.Equal(11, TreeLines(page).Length)
                   Dim backup As CheckBox = Member(Of CheckBox)(page, "chkBackup")
                   Dim name As Control = Member(Of Control)(page, "teName")
                   Pick(page, "Only")
                   Assert.True(backup.Enabled AndAlso name.Enabled AndAlso Ui.FindItem(page, "tbDelete").Enabled)
                   backup.Checked = False
                   Assert.False(name.Enabled)
                   ' The name box is off now, but its text is set anyway. Ticking Backup again
                   ' must throw this text away and rebuild the name from the entry.
                   name.Text = "typed.reg"
                   backup.Checked = True
                   Assert.Equal("Only_backup_reg_file.reg", name.Text)
                   ' The last node named "Current User Settings" is a root heading, not an entry,
                   ' so Backup, name and Delete all turn off.
                   Pick(page, "Current User Settings")
                   Assert.False(backup.Enabled OrElse name.Enabled OrElse Ui.FindItem(page, "tbDelete").Enabled)
               End Sub)
    End Sub

    <Fact> Public Sub CookieExclusionsAreAddedAndRemoved()
        Dim cookies As String = NewFolder("cookies")
        ' index.dat sits among the cookie files but must not be listed as a cookie.
        For Each f As String In {"user@a.txt", "user@b.txt", "index.dat"}
            File.WriteAllText(Path.Combine(cookies, f), "")
        Next
        Registry.SetValue("HKEY_CURRENT_USER\" & ShellFolders, "Cookies", cookies)
        Data.Exec("boss.vdb", "DELETE FROM cookieExclude")
        Data.Exec("boss.vdb", "INSERT INTO cookieExclude (username, cookie) VALUES (@p0, 'user@b.txt'), ('someone', 'user@a.txt')", Environment.UserName)
        Ui.Run(Sub()
                   Dim dialog As Form = OpenDialog("CookieExclusionForm")
                   Dim existing As ListView = Member(Of ListView)(dialog, "lvExisting"), excludes As ListView = Member(Of ListView)(dialog, "lvExcludes")
                   Assert.Equal({"user@a.txt"}, Rows(existing))
                   Assert.Equal({"user@b.txt"}, Rows(excludes))
                   Pick(existing, "user@a.txt")
                   Member(Of Button)(dialog, "btnAdd").PerformClick()
                   ' Adding appends to the exclusions after the row that was already there.
                   Assert.Equal({"user@b.txt", "user@a.txt"}, Rows(excludes))
                   Pick(excludes, "user@b.txt")
                   Member(Of Button)(dialog, "btnDelete").PerformClick()
                   Assert.True(Dialogs.Saw("Selected cookie removed from your exclusion list."))
                   ' A removed exclusion goes back to the list of existing cookies, since its file
                   ' is still in the folder.
                   Assert.Equal({"user@b.txt"}, Rows(existing))
                   Assert.Equal({"user@a.txt"}, Rows(excludes))
               End Sub)
        ' Two rows: the other user's row, which stays untouched, and the one added for this user.
        Assert.Equal(2L, Data.Scalar("boss.vdb", "SELECT count(*) FROM cookieExclude WHERE cookie = 'user@a.txt'"))
        Assert.Equal(0L, Data.Scalar("boss.vdb", "SELECT count(*) FROM cookieExclude WHERE cookie = 'user@b.txt'"))
    End Sub

    <Fact> Public Sub CleanupExtensionsAreAddedOnceAndDeleted()
        Data.Exec("boss.vdb", "DELETE FROM deleteExtensions")
        Data.Exec("boss.vdb", "INSERT INTO deleteExtensions (extension) VALUES ('.tmp')")
        Ui.Run(Sub()
                   Dim dialog As Form = OpenDialog("addExtensions")
                   Dim list As ListBox = Member(Of ListBox)(dialog, "lstExtensions")
                   ' "log" is stored as ".log". "*.tmp" becomes ".tmp", which matches the seeded
                   ' row, so it is refused with a message instead of added twice.
                   AddExtension(dialog, "log")
                   AddExtension(dialog, "*.tmp")
                   Assert.True(Dialogs.Saw("The extension you are trying to add already exists."))
                   Assert.Equal({".tmp", ".log"}, Extensions(list))
                   ' Index 0 is the seeded ".tmp", so only ".log" is left, in the list and in the
                   ' table.
                   list.SelectedIndex = 0
                   Member(Of Button)(dialog, "btnDeleteExt").PerformClick()
                   Assert.Equal({".log"}, Extensions(list))
               End Sub)
        Assert.Equal(".log", Data.Scalar("boss.vdb", "SELECT group_concat(extension) FROM deleteExtensions"))
    End Sub

    <Fact> Public Sub FolderFiltersAreBrowsedSavedAndDeleted()
        Dim folder As String = NewFolder("filter")
        Data.Exec("boss.vdb", "DELETE FROM drives")
        ' The dialog lists only rows owned by the current user. Another owner already holds the
        ' test folder, and that must not block this user from saving it.
        Data.Exec("boss.vdb", "INSERT INTO drives (owner, drive) VALUES (@p0, '/old'), ('someone', '/theirs'), ('someone', @p1)", Environment.UserName, folder)
        Ui.Run(Sub()
                   Dim dialog As Form = OpenDialog("folderFilterForm")
                   Dim list As ListView = Member(Of ListView)(dialog, "lvFolders")
                   Assert.Equal({"/old"}, Rows(list))
                   Browse(dialog, folder)
                   Member(Of Button)(dialog, "btnSave").PerformClick()
                   ' The browsed folder is saved for this user and appended after "/old".
                   Assert.Equal({"/old", folder}, Rows(list))
                   Pick(list, "/old")
                   ' With the row deselected again, Delete must turn off, even though a row was
                   ' focused a moment earlier.
                   list.Items(0).Selected = False
                   Assert.False(Member(Of Button)(dialog, "btnDelete").Enabled)
                   Pick(list, "/old")
                   Member(Of Button)(dialog, "btnDelete").PerformClick()
                   Assert.True(Dialogs.Saw("Filter information has been deleted."))
                   Assert.Equal({folder}, Rows(list))
               End Sub)
        ' The other owner's two rows are untouched. The folder now appears twice, once for each
        ' owner, and "/old" is gone.
        Assert.Equal("/theirs," & folder & "," & folder, Data.Scalar("boss.vdb", "SELECT group_concat(drive) FROM drives"))
    End Sub

    ''' <summary>
    ''' The dialogs' guards: No keeps an exclusion and a filter; a folder already saved is not saved again
    ''' and a cancelled browse saves nothing; an extension typed with its dot is kept as typed.
    ''' </summary>
    <Fact> Public Sub DialogsKeepWhatIsRefused()
        ' The cookies folder is empty, so the dialog only has the seeded exclusion to show.
        Registry.SetValue("HKEY_CURRENT_USER\" & ShellFolders, "Cookies", NewFolder("cookies"))
        Data.Exec("boss.vdb", "DELETE FROM cookieExclude")
        Data.Exec("boss.vdb", "INSERT INTO cookieExclude (username, cookie) VALUES (@p0, 'user@b.txt')", Environment.UserName)
        Data.Exec("boss.vdb", "DELETE FROM drives")
        Data.Exec("boss.vdb", "INSERT INTO drives (owner, drive) VALUES (@p0, '/old')", Environment.UserName)
        Data.Exec("boss.vdb", "DELETE FROM deleteExtensions")
        Ui.Run(Sub()
                   Dim dialog As Form = OpenDialog("CookieExclusionForm")
                   Pick(Member(Of ListView)(dialog, "lvExcludes"), "user@b.txt")
                   ' The answer is registered before the click. Declining the confirmation must
                   ' leave the exclusion in the list and in the table.
                   Dialogs.Answer("delete the selected cookie", DialogResult.No)
                   Member(Of Button)(dialog, "btnDelete").PerformClick()
                   Assert.Equal({"user@b.txt"}, Rows(Member(Of ListView)(dialog, "lvExcludes")))

                   dialog = OpenDialog("folderFilterForm")
                   Dim list As ListView = Member(Of ListView)(dialog, "lvFolders")
                   ' A cancelled browse sets no folder, so Save stays off.
                   Browse(dialog, Nothing)
                   Assert.False(Member(Of Button)(dialog, "btnSave").Enabled)
                   ' "/old" is already saved for this user, so saving it again must add nothing.
                   ' The count of one row checked after the run depends on this.
                   Browse(dialog, "/old")
                   Member(Of Button)(dialog, "btnSave").PerformClick()
                   Pick(list, "/old")
                   ' Declining this confirmation keeps the filter, in the list and in the table.
                   Dialogs.Answer("delete an existing folder filter", DialogResult.No)
                   Member(Of Button)(dialog, "btnDelete").PerformClick()
                   Assert.Equal({"/old"}, Rows(list))

                   dialog = OpenDialog("addExtensions")
                   ' A name that already starts with a dot is kept as typed, with its case and
                   ' both of its dots.
                   AddExtension(dialog, ".Tar.gz")
                   Assert.Equal({".Tar.gz"}, Extensions(Member(Of ListBox)(dialog, "lstExtensions")))
               End Sub)
        Assert.Equal(1L, Data.Scalar("boss.vdb", "SELECT count(*) FROM cookieExclude"))
        Assert.Equal(1L, Data.Scalar("boss.vdb", "SELECT count(*) FROM drives"))
    End Sub

    Private Shared Function OpenCleaner() As Control
        ' Starts the application and opens the Startup Cleaner page of the Maintenance group.
        ' Every test gets a fresh window.
        Return BossApp.OpenPage(BossApp.Start(), "Maintenance", "Startup Cleaner")
    End Function

    ''' <summary>Opens a dialog of Plugins/Maintenance.dll as its caller does: made with New and shown.</summary>
    Private Shared Function OpenDialog(ByVal name As String) As Form
        ' Loads the plugin from the program's Plugins folder and creates the type by its name in
        ' the Maintenance namespace. Earlier dialogs are not closed, so several may stay open in
        ' one test.
        Dim dialog As Form = DirectCast(Activator.CreateInstance([Assembly].LoadFrom(Path.Combine(Application.StartupPath, "Plugins", "Maintenance.dll")).GetType("Maintenance." & name)), Form)
        dialog.Show()
        Return dialog
    End Function

    Private Shared Function NewFolder(ByVal name As String) As String
        ' The GUID in "N" form (32 hex digits, no dashes) makes each folder new under the
        ' program's folder, so tests never share one.
        Return Directory.CreateDirectory(Path.Combine(Application.StartupPath, name & "-" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>A program to start: a copy of Bossman.exe (it has a version and a company).</summary>
    Private Shared Function NewTool() As String
        Dim tool As String = Path.Combine(NewFolder("tool"), "tool.exe")
        ' A copy of the program itself gives a file with version information, which the details
        ' pane is checked against.
        File.Copy(Path.Combine(Application.StartupPath, "Bossman.exe"), tool)
        Return tool
    End Function

    ''' <summary>An empty Startup folder of the test's own, recorded under root's Shell Folders as name.</summary>
    Private Shared Function StartupFolders(ByVal root As RegistryKey, ByVal name As String) As String
        Dim folder As String = NewFolder("startup")
        Using k As RegistryKey = root.CreateSubKey(ShellFolders)
            ' The value is written under root's Shell Folders. HKLM takes the "Common Startup"
            ' name and HKCU the "Startup" one.
            k.SetValue(name, folder)
        End Using
        Return folder
    End Function

    ''' <summary>The Run key (Run, RunOnce, RunOnceEx) of root made anew, holding the name and value pairs given.</summary>
    Private Shared Sub RunValues(ByVal root As RegistryKey, ByVal key As String, ByVal ParamArray pairs() As String)
        ' Passing False lets DeleteSubKeyTree skip a key that does not exist. Each call drops the
        ' key with all its subkeys before making it anew, so values left from earlier tests
        ' disappear.
        root.DeleteSubKeyTree(RunKey & key, False)
        Using k As RegistryKey = root.CreateSubKey(RunKey & key)
            ' Pairs are name then value. An odd count would make pairs(i + 1) run past the array.
            For i As Integer = 0 To pairs.Length - 1 Step 2
                k.SetValue(pairs(i), pairs(i + 1))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Writes a shell link (.lnk) to target: the 76-byte header (flags, hotkey), an empty LinkTargetIDList,
    ''' a LinkInfo with the target as local base path, and the string data in Unicode (an empty one left out).
    ''' </summary>
    Private Shared Sub WriteLink(ByVal file As String, ByVal target As String, ByVal description As String, ByVal workDir As String, ByVal arguments As String, ByVal icon As String, ByVal hotkey As Short)
        ' The order is the shell link's string data order: name (description), relative path
        ' (always empty), working folder, arguments, icon location.
        Dim strings() As String = {description, "", workDir, arguments, icon}
        ' Bits &H1 and &H2 say an ID list and a LinkInfo follow, and &H80 that the strings are
        ' Unicode.
        Dim flags As Integer = &H1 Or &H2 Or &H80
        For i As Integer = 0 To 4
            ' Each string present sets its own flag, from &H4 for the description up to &H40 for
            ' the icon. The common tool, with all but the relative path, gets &H83 Or &H4 Or &H10
            ' Or &H20 Or &H40 = &HF7.
            If strings(i) <> "" Then flags = flags Or (&H4 << i)
        Next
        ' The base path is written in ASCII with its terminating zero, which the LinkInfo sizes
        ' below count.
        Dim base() As Byte = Text.Encoding.ASCII.GetBytes(target & ChrW(0))
        Using w As New BinaryWriter(IO.File.Create(file))
            ' &H4C is an Integer, so it goes out as the 4-byte header size 76. The class
            ' identifier follows it.
            w.Write(&H4C)
            w.Write(New Guid("00021401-0000-0000-C000-000000000046").ToByteArray())
            w.Write(flags)
            ' Forty zero bytes: attributes, the three file times, file size, icon index and show
            ' command.
            w.Write(New Byte(39) {})
            ' Writing a Short keeps the hotkey to the 2 bytes the header holds. Ten reserved zero
            ' bytes then close the 76-byte header.
            w.Write(hotkey)
            w.Write(New Byte(9) {})
            ' An ID list of size 2 holding only its 2-byte terminator.
            w.Write(CShort(2))
            w.Write(CShort(0))
            ' LinkInfo: size, header size, flags (local path), VolumeID, LocalBasePath, no network link, suffix
            w.Write(&H1C + 17 + base.Length + 1)
            ' Header size, flag 1 (volume and local base path), VolumeID offset, base path offset,
            ' no network link, suffix offset. Then the VolumeID's own size 17, drive type, serial
            ' 0, and label offset 16.
            For Each value As Integer In {&H1C, 1, &H1C, &H1C + 17, 0, &H1C + 17 + base.Length, 17, 3, 0, 16}
                w.Write(value)
            Next
            ' Empty volume label: its zero byte brings the VolumeID from 16 to 17 bytes.
            w.Write(CByte(0))
            w.Write(base)
            w.Write(CByte(0))
            For Each s As String In strings.Where(Function(t) t <> "")
                ' Each string is a 2-byte character count and then its UTF-16 code units, with no
                ' terminator. Empty ones are skipped to match the flags set above.
                w.Write(CShort(s.Length))
                w.Write(Text.Encoding.Unicode.GetBytes(s))
            Next
        End Using
    End Sub

    ''' <summary>The startup tree's nodes in order, each indented one space per level.</summary>
    Private Shared Function TreeLines(ByVal page As Control) As String()
        Dim lines As New List(Of String)
        ' The lambda is declared before it is assigned so its body can call itself for child
        ' nodes.
        Dim add As Action(Of TreeNodeCollection) = Nothing
        add = Sub(nodes As TreeNodeCollection)
                  For Each n As TreeNode In nodes
                      ' Root nodes have Level 0, so a group under a root gets two spaces and its
                      ' entries three.
                      lines.Add(New String(" "c, n.Level) & n.Text)
                      add(n.Nodes)
                  Next
              End Sub
        add(Member(Of TreeView)(page, "tvRegStartup").Nodes)
        Return lines.ToArray()
    End Function

    ''' <summary>Selects the (last) startup tree node of that text.</summary>
    Private Shared Sub Pick(ByVal page As Control, ByVal text As String)
        Dim tree As TreeView = Member(Of TreeView)(page, "tvRegStartup")
        Dim found As TreeNode = Nothing
        Dim look As Action(Of TreeNodeCollection) = Nothing
        look = Sub(nodes As TreeNodeCollection)
                   For Each n As TreeNode In nodes
                       ' Every match overwrites found, so the deepest last match wins. "Run
                       ' Everytime" picks the Current User group, and a missing text sets the
                       ' selection to Nothing.
                       If n.Text = text Then found = n
                       look(n.Nodes)
                   Next
               End Sub
        look(tree.Nodes)
        ' Setting SelectedNode lets the page react as it does to a click, filling in the details
        ' and the buttons.
        tree.SelectedNode = found
    End Sub

    Private Shared Function Texts(ByVal owner As Control, ByVal ParamArray names() As String) As String()
        ' Reads the named members by reflection, in the order given, so the expected arrays line
        ' up with the names.
        Return names.Select(Function(n) Member(Of Control)(owner, n).Text).ToArray()
    End Function

    ''' <summary>Focuses and selects the row of that text, as a click does.</summary>
    Private Shared Sub Pick(ByVal list As ListView, ByVal text As String)
        ' First throws if no row has that text, which fails the test at the missing row.
        Dim item As ListViewItem = list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = text)
        ' The row is focused as well as selected, as a mouse click would do.
        item.Focused = True
        item.Selected = True
    End Sub

    Private Shared Function Rows(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    Private Shared Function Extensions(ByVal list As ListBox) As String()
        ' GetItemText gives the text the list box shows for each item, whatever type the item is.
        Return list.Items.Cast(Of Object)().Select(Function(i) list.GetItemText(i)).ToArray()
    End Function

    Private Shared Sub AddExtension(ByVal dialog As Form, ByVal text As String)
        ' The text goes into the named box before the add button is clicked, so the dialog reads
        ' it in its click handler.
        Member(Of Control)(dialog, "teExtension").Text = text
        Member(Of Button)(dialog, "btnAddExt").PerformClick()
    End Sub

    ''' <summary>Clicks the folder box's button and chooses path in the folder dialog (cancels it for Nothing).</summary>
    Private Shared Sub Browse(ByVal dialog As Form, ByVal path As String)
        ' The folder answer is queued before the click so the dialog opened by the click receives
        ' it. The box is expected to hold exactly one button, the one that browses.
        Dialogs.ChooseFolder(path)
        Member(Of Control)(dialog, "beBrowse").Controls.OfType(Of Button)().Single().PerformClick()
    End Sub
End Class
