Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Backup/Restore: the IE Favorites page zips the Favorites folder into archives/iefavbackups and puts a
''' backup back; the Restore Tweak Backups page lists the .reg backups of the tweak pages, imports one and
''' deletes files and folders.
''' </summary>
Public Class RestoreRepairTests
    Inherits UiTest

    ''' <summary>
    ''' NewFavorites writes its folder into the Favorites value here, and the page backs up and
    ''' restores whatever folder that value names.
    ''' </summary>
    Private Const ShellFolders As String = "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders"
    ''' <summary>
    ''' Holds MouseDataQueueSize, which the mouse buffer tweak writes and the restore test reads
    ''' back.
    ''' </summary>
    Private Const Mouclass As String = "SYSTEM\CurrentControlSet\Services\Mouclass\Parameters"

    <Fact> Public Sub BackupZipsTheFavoritesIntoTheDatedFolderShowingEachFile()
        ' Each call makes a new uniquely named folder, so no earlier run's files get into the
        ' archive.
        Dim favorites As String = NewFavorites()
        ' Set inside the UI run and read after it, so it is declared outside the lambda.
        Dim archive As String = Nothing
        Ui.Run(Sub()
                   Dim page As Control = OpenPage("IE Favorites Backup/Restore")
                   Dim shown As New List(Of String)
                   ' Records every status text as it is set, because each file's text is replaced
                   ' by the next one before the run ends.
                   AddHandler Ui.FindItem(page, "statusInfo").TextChanged, Sub(s, e) shown.Add(DirectCast(s, ToolStripItem).Text)
                   archive = BackUp(page, "backup-test.bbf", "secret")
                   Assert.True(Dialogs.Saw("Please make note of the password you are using"))
                   Assert.Contains("Backing Up:: " & Path.Combine(favorites, "Links", "Search.url"), shown)
                   ' The message names the archive root, not the dated folder the archive ends up
                   ' in.
                   Assert.True(Dialogs.Saw("have been successfully backed up." & vbNewLine & "Path: " & Application.StartupPath & "\archives\iefavbackups\"))
               End Sub)
        ' Strips the root and its separator and splits the rest. Two parts mean the archive sits
        ' two folder levels below the root.
        Dim folders() As String = Path.GetDirectoryName(archive).Substring(BackupRoot.Length + 1).Split(Path.DirectorySeparatorChar)
        ' The first level is the short date with its slashes removed.
        Assert.Equal(Replace(Date.Now.ToShortDateString(), "/", ""), folders(0))
        Assert.Equal(2, folders.Length)
        ' Entry names are relative to the Favorites folder and use forward slashes; sorting makes
        ' the check independent of the order the page added them.
        Using zip As New IO.Compression.ZipArchive(File.OpenRead(archive))
            Assert.Equal({"Links/Search.url", "News.url", "Notes.txt"}, zip.Entries.Select(Function(e) e.FullName).OrderBy(Function(n) n).ToArray())
        End Using
    End Sub

    <Fact> Public Sub RestorePutsTheFavoritesBackWithTheirPasswordOnly()
        Dim favorites As String = NewFavorites()
        Ui.Run(Sub()
                   Dim page As Control = OpenPage("IE Favorites Backup/Restore")
                   Dim archive As String = BackUp(page, "restore-test.bbf", "secret")
                   ' The folder is changed after the backup: one file removed and one rewritten,
                   ' so the restore must both recreate a file and overwrite one.
                   File.Delete(Path.Combine(favorites, "Links", "Search.url"))
                   File.WriteAllText(Path.Combine(favorites, "Notes.txt"), "changed")
                   Member(Of TabControl)(page, "tbcFavorites").SelectedTab = Member(Of TabPage)(page, "tpRestore")
                   ' Queues the archive as the answer to the open-file dialog that the browse
                   ' button shows.
                   Dialogs.ChooseFile(archive)
                   ' beBrowse holds a single button, and clicking it opens the file dialog.
                   Member(Of Control)(page, "beBrowse").Controls.OfType(Of Button)().Single().PerformClick()
                   Assert.Equal(archive, Member(Of Control)(page, "beBrowse").Text)

                   ' The wrong password restores nothing, as the still-missing file shows.
                   Restore(page, "wrong")
                   Assert.True(Dialogs.Saw("This backup file requires a password."))
                   Assert.False(File.Exists(Path.Combine(favorites, "Links", "Search.url")))
                   ' Cleared so that the next check sees exactly the messages of the restore with
                   ' the right password.
                   Dialogs.Messages.Clear()
                   Restore(page, "secret")
                   Assert.Equal({"Your backup of Internet Explorer Favorites has been restored."}, Dialogs.Messages)
               End Sub)
        ' Both files hold their backed-up text again: the deleted one is recreated, and "changed"
        ' is replaced by "kept".
        Assert.Equal("URL=http://localhost/search", File.ReadAllText(Path.Combine(favorites, "Links", "Search.url")))
        Assert.Equal("kept", File.ReadAllText(Path.Combine(favorites, "Notes.txt")))
    End Sub

    <Fact> Public Sub RestoreTweakBackupImportsTheRegFileAPageWrote()
        ' Starts at 100 so that the backup the save makes, holding 100, differs from the 50 the
        ' save writes.
        SetBufferSize(100)
        ' Emptied so that the save leaves exactly one stamp folder, which Single below requires.
        EmptyTweakFolder("MouseTweaks", "MouseBufferSize")
        Ui.Run(Sub()
                   ' Both pages are opened from the same started form, so the restore page lists
                   ' the backup just written.
                   Dim f As Form = BossApp.Start()
                   Dim tweaks As Control = BossApp.OpenPage(f, "Tweaks", "Hardware Tweaks", "Mouse Tweaks")
                   Dim tree As TreeView = Member(Of TreeView)(tweaks, "tvTweaks")
                   ' Nodes(0) is the tree's root, and the tweak is found by its text among the
                   ' root's children.
                   tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "Change mouse buffer size")
                   Member(Of NumericUpDown)(tweaks, "seSpace").Value = 50
                   Member(Of Button)(tweaks, "btnSave").PerformClick()
                   Assert.Equal(50, BufferSize())

                   Dim page As Control = BossApp.OpenPage(f, "Backup/Restore", "Restore Tweak Backups")
                   ' The backup sits in a single stamp folder below the tweak's node; selecting
                   ' that folder fills the list with its files.
                   Dim stamp As TreeNode = TweakNode(page, "MouseTweaks", "MouseBufferSize").Nodes.Cast(Of TreeNode)().Single()
                   Member(Of TreeView)(page, "tvTweaks").SelectedNode = stamp
                   Dim item As ListViewItem = Member(Of ListView)(page, "lvTweaks").Items.Cast(Of ListViewItem)().Single()
                   Assert.StartsWith("regBackup_", item.Text)
                   Choose(item)
                   Member(Of Button)(page, "btnRestore").PerformClick()
                   ' A successful import brings back the 100 the backup holds; the value is polled
                   ' up to the limit rather than read once.
                   Assert.True(WaitUntil(Function() BufferSize() = 100, 20000))
               End Sub)
    End Sub

    <Fact> Public Sub DeleteRemovesABackupFileAndABackupFolderAfterYes()
        ' Two stamp folders with one file each: one is emptied by deleting its file, and the other
        ' is removed as a folder.
        Dim tweak As String = EmptyTweakFolder("MouseTweaks", "MouseTrails")
        Dim kept As String = TweakBackupFile(tweak, "101010")
        Dim gone As String = TweakBackupFile(tweak, "202020")
        Ui.Run(Sub()
                   Dim page As Control = OpenPage("Restore Tweak Backups")
                   Dim node As TreeNode = TweakNode(page, "MouseTweaks", "MouseTrails")
                   Dim tree As TreeView = Member(Of TreeView)(page, "tvTweaks")
                   Dim list As ListView = Member(Of ListView)(page, "lvTweaks")
                   tree.SelectedNode = node.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "101010")
                   Choose(list.Items(0))
                   ' Deselecting turns Delete off, so Delete is on only while a file is selected.
                   list.Items(0).Selected = False
                   Assert.False(Member(Of Button)(page, "btnDelete").Enabled)
                   Choose(list.Items(0))
                   Member(Of Button)(page, "btnDelete").PerformClick()
                   Assert.True(Dialogs.Saw("You have indicated you want to dlete the selected tweak backup file."))
                   ' The question came first and then the success message, so the delete went
                   ' ahead.
                   Assert.True(Dialogs.Saw("The selected tweak file was successfully removed."))
                   ' With the file gone the list is empty, and Restore and Delete are off again.
                   Assert.Equal(0, list.Items.Count)
                   Assert.False(Member(Of Button)(page, "btnRestore").Enabled)
                   Assert.False(Member(Of Button)(page, "btnDelete").Enabled)

                   ' The other stamp folder; a file in it is chosen before the folder is deleted.
                   tree.SelectedNode = node.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "202020")
                   Choose(list.Items(0))
                   Member(Of Button)(page, "btnDeleteFolder").PerformClick()
                   Assert.True(Dialogs.Saw("The selected tweak backup folder; and contents, has been removed."))
                   ' Only the first stamp folder's node is left, even though its file was deleted.
                   Assert.Equal({"101010"}, node.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                   Assert.Equal({False, False, False}, {"btnDeleteFolder", "btnDelete", "btnRestore"}.Select(Function(b) Member(Of Button)(page, b).Enabled).ToArray())
                   Assert.Equal(0, list.Items.Count)
               End Sub)
        ' The first file is gone but its stamp folder stays, while the second stamp folder went
        ' with its file.
        Assert.False(File.Exists(kept))
        Assert.True(Directory.Exists(Path.GetDirectoryName(kept)))
        Assert.False(Directory.Exists(Path.GetDirectoryName(gone)))
    End Sub

    ''' <summary>
    ''' The page's first start makes the backup folder and leaves restoring off; with dated backups it is
    ''' on; an emptied name stops Backup; a backup file that is gone is told of and nothing restored.
    ''' </summary>
    <Fact> Public Sub FavoritesPageStartsFromItsBackupFolderAndToldOfAMissingFile()
        ' The returned path is not needed; only the registry pointing at a fresh folder matters.
        NewFavorites()
        ' Removes the backup root so that opening the page must create it.
        If Directory.Exists(BackupRoot) Then Directory.Delete(BackupRoot, True)
        Ui.Run(Sub()
                   Dim page As Control = OpenPage("IE Favorites Backup/Restore")
                   Assert.True(Directory.Exists(BackupRoot))
                   For Each name As String In {"beBrowse", "tRestorePassword", "btnRestore"}
                       ' With no dated folders, browsing, the restore password and Restore are all
                       ' off; the name is the assert's message, to tell which one failed.
                       Assert.False(Member(Of Control)(page, name).Enabled, name)
                   Next
                   ' Emptying the archive name turns Backup off, and a name turns it back on.
                   Member(Of Control)(page, "tArchiveName").Text = ""
                   Assert.False(Member(Of Button)(page, "btnBackup").Enabled)
                   Member(Of Control)(page, "tArchiveName").Text = "again.bbf"
                   Assert.True(Member(Of Button)(page, "btnBackup").Enabled)
               End Sub)
        ' Closes the page so that the next run opens it again and reads the new folders.
        Ui.CloseAll()
        ' Two folders under the root turn restoring on; only their existence matters.
        Directory.CreateDirectory(Path.Combine(BackupRoot, "1012026"))
        Directory.CreateDirectory(Path.Combine(BackupRoot, "1022026"))
        Ui.Run(Sub()
                   Dim page As Control = OpenPage("IE Favorites Backup/Restore")
                   For Each name As String In {"beBrowse", "tRestorePassword", "btnRestore"}
                       Assert.True(Member(Of Control)(page, name).Enabled, name)
                   Next
                   Member(Of TabControl)(page, "tbcFavorites").SelectedTab = Member(Of TabPage)(page, "tpRestore")
                   ' A path to a file that does not exist is typed in directly instead of chosen.
                   Member(Of Control)(page, "beBrowse").Text = Path.Combine(BackupRoot, "gone.bbf")
                   Dialogs.Messages.Clear()
                   Member(Of Button)(page, "btnRestore").PerformClick()
                   ' Exactly one message: the missing file is reported and no restore message
                   ' follows.
                   Assert.Equal(1, Dialogs.Messages.Count)
                   Assert.True(Dialogs.Saw("It appears for some reason that the file doesn't exit."))
               End Sub)
    End Sub

    ''' <summary>
    ''' With no backups the tree is empty; the buttons start off, the root turns them off, a folder waits for a file; No
    ''' keeps the file and the folder.
    ''' </summary>
    <Fact> Public Sub TweakBackupsPageWaitsForASelectionAndKeepsBackupsOnNo()
        ' Removes the whole tweak backup tree so that the first page opens with none.
        Dim root As String = Path.Combine(Application.StartupPath, "archives", "TweakRegistryBackups")
        If Directory.Exists(root) Then Directory.Delete(root, True)
        Ui.Run(Sub() Assert.Equal(0, Member(Of TreeView)(OpenPage("Restore Tweak Backups"), "tvTweaks").Nodes.Count))
        Ui.CloseAll()
        ' Made after the first page is closed: one backup file in one stamp folder.
        Dim file As String = TweakBackupFile(EmptyTweakFolder("MouseTweaks", "MouseTrails"), "303030")
        Ui.Run(Sub()
                   Dim page As Control = OpenPage("Restore Tweak Backups")
                   Dim tree As TreeView = Member(Of TreeView)(page, "tvTweaks")
                   ' Order: delete folder, delete file, restore, matching the Enabled arrays
                   ' below.
                   Dim buttons() As Button = {Member(Of Button)(page, "btnDeleteFolder"), Member(Of Button)(page, "btnDelete"), Member(Of Button)(page, "btnRestore")}
                   Assert.Equal({False, False, False}, buttons.Select(Function(b) b.Enabled).ToArray())
                   ' Selecting a stamp folder turns on only folder deletion; the file actions wait
                   ' for a file.
                   tree.SelectedNode = TweakNode(page, "MouseTweaks", "MouseTrails").Nodes(0)
                   Assert.Equal({True, False, False}, buttons.Select(Function(b) b.Enabled).ToArray())
                   Choose(Member(Of ListView)(page, "lvTweaks").Items(0))
                   Assert.Equal({True, True, True}, buttons.Select(Function(b) b.Enabled).ToArray())
                   ' Answers No to both delete questions, which are matched by part of their text.
                   Dialogs.Answer("dlete the selected tweak backup file", DialogResult.No)
                   Dialogs.Answer("delete a backup folder", DialogResult.No)
                   buttons(1).PerformClick()
                   buttons(0).PerformClick()
                   ' Neither No removed anything: the file is still listed, and after the run it
                   ' is still on disk.
                   Assert.Equal(1, Member(Of ListView)(page, "lvTweaks").Items.Count)
                   ' Selecting the root turns every button off again.
                   tree.SelectedNode = tree.Nodes(0)
                   Assert.Equal({False, False, False}, buttons.Select(Function(b) b.Enabled).ToArray())
               End Sub)
        Assert.True(IO.File.Exists(file))
    End Sub

    Private Shared ReadOnly Property BackupRoot() As String
        Get
            Return Path.Combine(Application.StartupPath, "archives", "iefavbackups")
        End Get
    End Property

    ''' <summary>A Favorites folder of the test's own with a few files, recorded where Windows keeps it.</summary>
    Private Shared Function NewFavorites() As String
        ' A GUID in the name keeps each test's folder separate.
        Dim folder As String = Path.Combine(Application.StartupPath, "Favorites-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "Links"))
        File.WriteAllText(Path.Combine(folder, "Links", "Search.url"), "URL=http://localhost/search")
        File.WriteAllText(Path.Combine(folder, "News.url"), "URL=http://localhost/news")
        File.WriteAllText(Path.Combine(folder, "Notes.txt"), "kept")
        ' Registry.SetValue takes the full key name, hive included, and creates the key if needed.
        Registry.SetValue(ShellFolders, "Favorites", folder)
        Return folder
    End Function

    Private Shared Function OpenPage(ByVal heading As String) As Control
        Return BossApp.OpenPage(BossApp.Start(), "Backup/Restore", heading)
    End Function

    ''' <summary>Backs the Favorites up from the Backup tab; returns the archive made.</summary>
    Private Shared Function BackUp(ByVal page As Control, ByVal name As String, ByVal password As String) As String
        Member(Of Control)(page, "tArchiveName").Text = name
        Member(Of Control)(page, "tPassword").Text = password
        Member(Of Button)(page, "btnBackup").PerformClick()
        ' The archive is found by name anywhere under the root because the page puts it in dated
        ' folders; Single fails if there is not exactly one match.
        Return Directory.GetFiles(BackupRoot, name, SearchOption.AllDirectories).Single()
    End Function

    ''' <summary>
    ''' Works on whichever tab the caller has already selected.
    ''' </summary>
    Private Shared Sub Restore(ByVal page As Control, ByVal password As String)
        Member(Of Control)(page, "tRestorePassword").Text = password
        Member(Of Button)(page, "btnRestore").PerformClick()
    End Sub

    ''' <summary>
    ''' The mouse buffer size, through a key closed again: Mono keeps a key's values as first read while
    ''' any handle on it is open, and regedit imports in another process.
    ''' </summary>
    Private Shared Function BufferSize() As Integer
        ' Using disposes the key after each read, so every call opens a new handle.
        Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(Mouclass)
            Return CInt(k.GetValue("MouseDataQueueSize"))
        End Using
    End Function

    Private Shared Sub SetBufferSize(ByVal size As Integer)
        ' CreateSubKey makes the key if it is missing, and an Integer is written as a DWORD.
        Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(Mouclass)
            k.SetValue("MouseDataQueueSize", size)
        End Using
    End Sub

    ''' <summary>The folder of a mouse or keyboard tweak's backups, emptied for the test.</summary>
    Private Shared Function EmptyTweakFolder(ByVal page As String, ByVal tweak As String) As String
        ' Deleted and recreated so that no earlier backups are listed; the path goes
        ' HardwareTweaks, page, tweak, as the tree shows it.
        Dim folder As String = Path.Combine(Application.StartupPath, "archives", "TweakRegistryBackups", "HardwareTweaks", page, tweak)
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>A backup file in a stamp folder of the tweak's folder, as the tweak pages name them.</summary>
    Private Shared Function TweakBackupFile(ByVal tweakFolder As String, ByVal stamp As String) As String
        ' The file name always uses MouseTrails, which matches the tweak every caller passes.
        Dim file As String = Path.Combine(tweakFolder, stamp, "regBackup_MouseTrails_" & stamp & ".reg")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        ' The file holds only the .reg header line and is never imported in these tests.
        IO.File.WriteAllText(file, "Windows Registry Editor Version 5.00" & vbCrLf)
        Return file
    End Function

    Private Shared Function TweakNode(ByVal page As Control, ByVal tweakPage As String, ByVal tweak As String) As TreeNode
        ' Walks down from the root through HardwareTweaks, the page and the tweak by text; First
        ' throws if a level is missing.
        Dim node As TreeNode = Member(Of TreeView)(page, "tvTweaks").Nodes(0)
        For Each text As String In {"HardwareTweaks", tweakPage, tweak}
            node = node.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = text)
        Next
        Return node
    End Function

    ''' <summary>Clicks the file in the list: it is focused and selected.</summary>
    Private Shared Sub Choose(ByVal item As ListViewItem)
        item.Focused = True
        item.Selected = True
    End Sub
End Class
