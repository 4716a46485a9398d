Imports System.IO
Imports DevExpress.XtraEditors
Imports Microsoft.Win32

''' <summary>
''' The dialogs nothing in the program opens, each opened by the example program (examples/OpenDialog) as
''' its caller would: 001's editors and registry backup, 013's search filters, and the plugin dialogs of
''' other parts; and the example's CRC-32 of a file.
''' </summary>
Public Class DialogsTests
    Inherits UiTest

    <Fact> Public Sub TweakEditorBrowsesAndAddsSectionsPagesAndItemsAndEditsAnItem()
        ' Items go first, then the page, then the section, so that rows left by an earlier run are
        ' cleared. The section and page names can then be added again, and the new page starts
        ' with no items.
        Data.Exec("tweakInfo.vdb", "DELETE FROM tweakInfo WHERE tweakSection = 'Dialog Tests'")
        Data.Exec("tweakInfo.vdb", "DELETE FROM pages WHERE pageName = 'Dialog Page'")
        Data.Exec("tweakInfo.vdb", "DELETE FROM tweakSection WHERE section = 'Dialog Tests'")
        Ui.Run(Sub()
                   ' Open builds the dialog from the example's argument list and shows it
                   ' modelessly, so the steps below drive its controls directly.
                   Dim dialog As Form = Open("TweakEditorForm")
                   Dim list As ListView = Member(Of ListView)(dialog, "lvTitle")
                   ' Choosing a section and then a page fills lvTitle with that page's items. Each
                   ' row's text is the item's ID, and Rows gives it followed by the title.
                   Choose(dialog, "Network Tweaks", "Network - Server Tweaks")
                   Assert.Equal("115 Optimize Windows Server Service", Rows(list)(0))

                   ' The name handler must be registered before the menu click, because clicking
                   ' mNewSection opens the SectionPageForm that the handler fills in and saves.
                   NameIt("Dialog Tests")
                   Ui.ClickItem(dialog, "mNewSection")
                   Assert.True(Dialogs.Saw("New section name added."))
                   ' The new section is selected first, so that the page added next is filed under
                   ' it and not under the section that was showing.
                   Member(Of ComboBox)(dialog, "cboSectionName").SelectedItem = "Dialog Tests"
                   NameIt("Dialog Page")
                   Ui.ClickItem(dialog, "mNewPage")
                   Assert.True(Dialogs.Saw("New page name added."))
                   Choose(dialog, "Dialog Tests", "Dialog Page")
                   ' A freshly added page has no items, which shows the list was reloaded for the
                   ' chosen page.
                   Assert.Empty(list.Items)

                   ' btnNew clears the fields for a new entry, and Item then types and saves it.
                   ' This is done twice, so the page holds two items in insertion order.
                   Member(Of Button)(dialog, "btnNew").PerformClick()
                   Item(dialog, "First", "One")
                   Member(Of Button)(dialog, "btnNew").PerformClick()
                   Item(dialog, "Other", "Kept")
                   ' Splitting the first row on spaces keeps only its ID. For a row "115
                   ' Optimize…" that gives "115", and Pick selects the row whose text is that ID.
                   Dim added As ListViewItem = Pick(list, Rows(list)(0).Split(" "c)(0))
                   Member(Of Button)(dialog, "btnEditItem").PerformClick()
                   ' Edit copies the picked item's stored title and text back into the fields.
                   ' This confirms the first saved item is the one being edited.
                   Assert.Equal({"First", "One"}, {Member(Of TextBox)(dialog, "teTitle").Text, Member(Of RichTextBox)(dialog, "meInfo").Text})
                   ' Another item clicked while editing: Save still updates the item Edit opened.
                   Pick(list, Rows(list)(1).Split(" "c)(0))
                   ' The saved title and text should land on the item Edit opened, not on the row
                   ' picked afterwards.
                   Item(dialog, "Second", "Two")
                   ' The edited row keeps its ID as its text and shows only the new title.
                   Assert.Equal(added.Text & " Second", Rows(list)(0))
               End Sub)
        ' The subquery orders by tweakID before group_concat, so the string has a fixed order.
        ' "Two|Kept" means the first item now holds "Two", the second is untouched, and no third
        ' row was added.
        Assert.Equal("Two|Kept", Data.Scalar("tweakInfo.vdb", "SELECT group_concat(tweak, '|') FROM (SELECT tweak FROM tweakInfo WHERE tweakSection = 'Dialog Tests' AND tweakPage = 'Dialog Page' ORDER BY tweakID)"))
    End Sub

    <Fact> Public Sub GlossaryEditorBrowsesByLetterAndAddsUpdatesAndDeletesATerm()
        ' This clears the term the test adds, so a rerun does not find it already stored.
        Data.Exec("ipnetinfo.vdb", "DELETE FROM ipInfo WHERE item = 'DSL'")
        Ui.Run(Sub()
                   Dim dialog As Form = Open("IpNetworkInfoEditorForm")
                   Dim list As ListView = Member(Of ListView)(dialog, "lvItems")
                   ' The glossary opens on the letter A, where the seeded data has only ARP.
                   Assert.Equal({"ARP"}, Rows(list))
                   ' Changing the cboIndex letter reloads the list with the terms filed under that
                   ' letter.
                   Member(Of ComboBoxEdit)(dialog, "cboIndex").EditValue = "D"
                   Assert.Equal({"DHCP", "DNS"}, Rows(list))

                   ' btnNew readies the fields for a new term, and btnEdit then acts as the save
                   ' for it.
                   Member(Of Button)(dialog, "btnNew").PerformClick()
                   Member(Of TextBox)(dialog, "tItemTitle").Text = "DSL"
                   Member(Of TextBox)(dialog, "meInfo").Text = "Digital Subscriber Line"
                   Member(Of Button)(dialog, "btnEdit").PerformClick()
                   Assert.True(Dialogs.Saw("Your new glossary item has been saved."))
                   ' The new term appears in the list in alphabetical order after DNS.
                   Assert.Equal({"DHCP", "DNS", "DSL"}, Rows(list))

                   ' Picking a row loads its stored description into meInfo.
                   Pick(list, "DSL")
                   Assert.Equal("Digital Subscriber Line", Member(Of TextBox)(dialog, "meInfo").Text)
                   ' The first btnEdit click opens the picked term for editing, and the second
                   ' saves the changed description.
                   Member(Of Button)(dialog, "btnEdit").PerformClick()
                   Member(Of TextBox)(dialog, "meInfo").Text = "Internet over telephone lines"
                   Member(Of Button)(dialog, "btnEdit").PerformClick()
                   Assert.True(Dialogs.Saw("The selected glossary term has been updated."))
                   ' index is double-quoted because it is an SQL keyword. The term is stored under
                   ' 'D', the letter that was showing when it was added.
                   Assert.Equal("Internet over telephone lines", Data.Scalar("ipnetinfo.vdb", "SELECT description FROM ipInfo WHERE item = 'DSL' AND ""index"" = 'D'"))

                   Pick(list, "DSL")
                   Member(Of Button)(dialog, "btnDelete").PerformClick()
                   ' Only the end of the deletion message is matched.
                   Assert.True(Dialogs.Saw("has been deleted."))
               End Sub)
        ' This check runs after Ui.Run returns and reads the database itself, so the deletion is
        ' shown to be stored and not only removed from the list.
        Assert.Equal(0L, Data.Scalar("ipnetinfo.vdb", "SELECT COUNT(*) FROM ipInfo WHERE item = 'DSL'"))
    End Sub

    <Fact> Public Sub PortEditorShowsRegistersAddsAndDeletesAPortsUsers()
        ' Removing port 8080 makes it an unknown port, so choosing it shows the add-new panel.
        Data.Exec("rports.vdb", "DELETE FROM general WHERE portNum = '8080'")
        Ui.Run(Sub()
                   Dim dialog As Form = Open("PortInfoForm")
                   Dim list As ListView = Member(Of ListView)(dialog, "lvNames")
                   ' The SpinEdit takes a Decimal value. Choosing port 53 lists each user by name
                   ' and protocol, one row per protocol.
                   Member(Of SpinEdit)(dialog, "sePort").EditValue = 53D
                   Assert.Equal({"Domain Name Server tcp", "Domain Name Server udp"}, Rows(list))

                   Member(Of SpinEdit)(dialog, "sePort").EditValue = 8080D
                   ' A port with no entry shows pnlAddNew, offering the link that adds the port
                   ' number.
                   Assert.True(Member(Of Panel)(dialog, "pnlAddNew").Visible)
                   ' ClickLink raises the link's click handler directly, which stores the port
                   ' number before any user can be added to it.
                   ClickLink(dialog)
                   Assert.True(Dialogs.Saw("New port number added."))
                   Member(Of TextBox)(dialog, "tName").Text = "HTTP Alternate"
                   Member(Of TextBox)(dialog, "tKeyword").Text = "http-alt"
                   ' Both protocols are ticked, so one saved user should give two rows, one for
                   ' tcp and one for udp.
                   Member(Of CheckBox)(dialog, "chkTcp").Checked = True
                   Member(Of CheckBox)(dialog, "chkUdp").Checked = True
                   Member(Of Button)(dialog, "btnNew").PerformClick()
                   Assert.True(Dialogs.Saw("New port user description and information added."))
                   ' The leading single-space row is the entry the link added, which has no name
                   ' or protocol. The new user's two rows sort after it.
                   Assert.Equal({" ", "HTTP Alternate tcp", "HTTP Alternate udp"}, Rows(list))

                   ' Both Focused and Selected are set, so the row counts as chosen whichever of
                   ' the two the delete reads.
                   list.Items(2).Focused = True
                   list.Items(2).Selected = True
                   Member(Of Button)(dialog, "btnDelete").PerformClick()
                   Assert.True(Dialogs.Saw("Port description and information has been deleted."))
                   ' Only the udp row was deleted, and the tcp row for the same name remains.
                   Assert.Equal({" ", "HTTP Alternate tcp"}, Rows(list))

                   ' The tcp row is selected and then the port is switched to 53 before Delete is
                   ' pressed. The list reloads for port 53 and keeps both of its rows.
                   list.Items(1).Focused = True
                   list.Items(1).Selected = True
                   Member(Of SpinEdit)(dialog, "sePort").EditValue = 53D
                   Member(Of Button)(dialog, "btnDelete").PerformClick()
                   Assert.Equal({"Domain Name Server tcp", "Domain Name Server udp"}, Rows(list))
               End Sub)
        ' The tcp row of port 8080 still holds its keyword, so the delete after switching ports
        ' removed nothing from 8080 either.
        Assert.Equal("http-alt", Data.Scalar("rports.vdb", "SELECT keyword FROM general WHERE portNum = '8080' AND protocol = 'tcp'"))
    End Sub

    <Fact> Public Sub ServicesEditorListsAddsEditsAndDeletesAService()
        ' The LIKE pattern also removes the renamed 'Themes Service' row from an earlier run.
        Data.Exec("services.vdb", "DELETE FROM services WHERE name LIKE 'Themes%'")
        Ui.Run(Sub()
                   Dim dialog As Form = Open("ServicesEditorForm")
                   Dim list As ListView = Member(Of ListView)(dialog, "lvNames")
                   ' These are the three services seeded in services.vdb.
                   Assert.Equal({"DHCP Client", "DNS Client", "Event Log"}, Rows(list))

                   ' The first btnNew click readies the fields, and the second saves them as a new
                   ' service.
                   Member(Of Button)(dialog, "btnNew").PerformClick()
                   Member(Of TextBox)(dialog, "tName").Text = "Themes"
                   Member(Of RichTextBox)(dialog, "meInfo").Text = "Manages visual styles."
                   Member(Of Button)(dialog, "btnNew").PerformClick()
                   Assert.True(Dialogs.Saw("New service information added to database."))
                   Assert.Equal({"DHCP Client", "DNS Client", "Event Log", "Themes"}, Rows(list))

                   Pick(list, "Themes")
                   ' btnEdit loads the picked service, and btnNew then saves it as an update
                   ' rather than a new row.
                   Member(Of Button)(dialog, "btnEdit").PerformClick()
                   Member(Of TextBox)(dialog, "tName").Text = "Themes Service"
                   Member(Of Button)(dialog, "btnNew").PerformClick()
                   Assert.True(Dialogs.Saw("Service information has been updated."))
                   ' Exactly one row has the new name and the original info, so the rename kept
                   ' the info and did not insert a copy.
                   Assert.Equal(1L, Data.Scalar("services.vdb", "SELECT COUNT(*) FROM services WHERE name = 'Themes Service' AND info = 'Manages visual styles.'"))

                   Pick(list, "Themes Service")
                   Member(Of Button)(dialog, "btnDelete").PerformClick()
                   Assert.True(Dialogs.Saw("Service information has been deleted."))
                   ' After the delete the list is back to the three seeded services.
                   Assert.Equal({"DHCP Client", "DNS Client", "Event Log"}, Rows(list))
               End Sub)
        Assert.Equal(0L, Data.Scalar("services.vdb", "SELECT COUNT(*) FROM services WHERE name LIKE 'Themes%'"))
    End Sub

    <Fact> Public Sub TrojanEditorListsRegistersAddsNamesSavesInfoAndDeletes()
        ' This clears port 1999, so the test can first try a name before the port exists.
        Data.Exec("tports.vdb", "DELETE FROM trojTable WHERE portNum = '1999'")
        Ui.Run(Sub()
                   Dim dialog As Form = Open("TorjanPortEditor")
                   Dim list As ListView = Member(Of ListView)(dialog, "lvNames")
                   ' Port 31337 lists the trojan names stored for it, and picking a name loads its
                   ' info into meInfo.
                   Member(Of SpinEdit)(dialog, "sePort").EditValue = 31337D
                   Pick(list, "Back Orifice")
                   Assert.Equal("A remote administration trojan.", Member(Of RichTextBox)(dialog, "meInfo").Text)

                   Member(Of SpinEdit)(dialog, "sePort").EditValue = 1999D
                   ' A name for a port not yet added is refused, not said to be added.
                   Member(Of TextBox)(dialog, "tName").Text = "Early"
                   Member(Of Button)(dialog, "btnNew").PerformClick()
                   ' The refusal appears and the added message does not, so no name was stored for
                   ' a port without an entry.
                   Assert.True(Dialogs.Saw("This port number has no entry"))
                   Assert.False(Dialogs.Saw("New trojan name added"))
                   ' The link adds port 1999, after which names can be added to it.
                   ClickLink(dialog)
                   Assert.True(Dialogs.Saw("New trojan port number added."))
                   ' Each pass types a name and presses btnNew, adding both names to the same
                   ' port.
                   For Each name As String In {"First", "Second"}
                       Member(Of TextBox)(dialog, "tName").Text = name
                       Member(Of Button)(dialog, "btnNew").PerformClick()
                   Next
                   ' Only item text is compared here, because these rows are names alone.
                   Assert.Equal({"First", "Second"}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))

                   Pick(list, "Second")
                   Member(Of RichTextBox)(dialog, "meInfo").Text = "Its info"
                   ' btnSave stores meInfo against the picked name.
                   Member(Of Button)(dialog, "btnSave").PerformClick()
                   Assert.True(Dialogs.Saw("Trojan name information has been saved."))
                   Pick(list, "First")
                   ' Deleting "First" removes the name together with its info.
                   Member(Of Button)(dialog, "btnDelete").PerformClick()
                   Assert.True(Dialogs.Saw("Trojan name and information has been deleted."))
               End Sub)
        ' SQLite's || joins name and info inside each row. A single "Second|Its info" means the
        ' deleted name is gone and the saved info is stored with the remaining one.
        Assert.Equal("Second|Its info", Data.Scalar("tports.vdb", "SELECT group_concat(trojName || '|' || info) FROM trojTable WHERE portNum = '1999'"))
    End Sub

    <Fact> Public Sub RegistryBackupWritesTheTickedHivesToRegFiles()
        ' This is the folder the backup writes to: archives/RegistryBackup under the startup path,
        ' named from the short date with its slashes removed. It is deleted first, so GetFiles
        ' sees only this run's files.
        Dim folder As String = Path.Combine(Application.StartupPath, "archives", "RegistryBackup", Date.Now.ToShortDateString().Replace("/", ""))
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        ' A known value is written under each hive, so each .reg file must contain a recognisable
        ' line.
        Registry.CurrentUser.CreateSubKey("Software\DialogsTests").SetValue("User", "one")
        Registry.LocalMachine.CreateSubKey("Software\DialogsTests").SetValue("Machine", "two")
        Ui.Run(Sub()
                   Dim dialog As Form = Open("RegistryBackupForm")
                   ' Only chkMachine is ticked here, yet both hive files are expected, so the user
                   ' hive is backed up without a tick in this test.
                   Member(Of CheckBox)(dialog, "chkMachine").Checked = True
                   Member(Of Button)(dialog, "btnBackup").PerformClick()
                   ' The cancel button is relabelled Exit once the backup has run.
                   Assert.Equal("Exit", Member(Of Button)(dialog, "btnCancel").Text)
               End Sub)
        Dim stamp As String = Path.GetFileName(folder)
        ' OrderBy on Contains("hkcu") puts False first, so the hklm file sorts before the hkcu
        ' one. The files are named after the machine or the user, then the hive, then the same
        ' stamp.
        Assert.Equal({Environment.MachineName & "_hklmKey_backup_" & stamp & ".reg", Environment.UserName & "_hkcuKey_backup_" & stamp & ".reg"},
                     Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f.Contains("hkcu")).ToArray())
        ' Values appear in .reg text as "name"="value".
        Assert.Contains("""User""=""one""", File.ReadAllText(Path.Combine(folder, Environment.UserName & "_hkcuKey_backup_" & stamp & ".reg")))
        Assert.Contains("""Machine""=""two""", File.ReadAllText(Path.Combine(folder, Environment.MachineName & "_hklmKey_backup_" & stamp & ".reg")))
    End Sub

    <Fact> Public Sub IndexFiltersAddEditAndDeleteAnExtension()
        ' Only the two extensions this test adds are removed, leaving the five seeded ones.
        Data.Exec("boss.vdb", "DELETE FROM filterExtensions WHERE extension IN ('.pdf', '.ps')")
        Ui.Run(Sub()
                   Dim dialog As Form = Open("IndexFilters")
                   Dim list As ListView = Member(Of ListView)(dialog, "lvExtensions")
                   ' "PDF" is typed without a dot and in capitals, and the list shows ".pdf". The
                   ' entry is lowered and given a leading dot.
                   Extension(dialog, "PDF")
                   Assert.Equal({".doc", ".htm", ".html", ".pdf", ".rtf", ".txt"}, Rows(list))

                   Pick(list, ".pdf")
                   Member(Of Button)(dialog, "btnEdit").PerformClick()
                   ' Edit loads the picked extension, with its dot, into teExtension.
                   Assert.Equal(".pdf", Member(Of TextBox)(dialog, "teExtension").Text)
                   Member(Of TextBox)(dialog, "teExtension").Text = "ps"
                   ' btnAdd saves the edit. "ps" replaces ".pdf" in place and also gains a dot.
                   Member(Of Button)(dialog, "btnAdd").PerformClick()
                   Assert.Equal({".doc", ".htm", ".html", ".ps", ".rtf", ".txt"}, Rows(list))

                   Pick(list, ".ps")
                   Member(Of Button)(dialog, "btnDelete").PerformClick()
                   ' After deleting ".ps" only the five seeded extensions remain.
                   Assert.Equal({".doc", ".htm", ".html", ".rtf", ".txt"}, Rows(list))
               End Sub)
        ' This counts the whole table, so 5 shows that no extra row was left behind by the add,
        ' edit or delete.
        Assert.Equal(5L, Data.Scalar("boss.vdb", "SELECT COUNT(*) FROM filterExtensions"))
    End Sub

    <Fact> Public Sub DriveFiltersAddABrowsedFolderAndDeleteIt()
        ' All drive filters are cleared, so the list starts empty and holds only what this test
        ' adds.
        Data.Exec("boss.vdb", "DELETE FROM tSearchDriveFilter")
        Dim folder As String = Path.GetTempPath()
        Ui.Run(Sub()
                   Dim dialog As Form = Open("DriveFilterForm")
                   Dim list As ListView = Member(Of ListView)(dialog, "lvFilters")
                   ' Add stays disabled until a folder has been chosen.
                   Assert.False(Member(Of Button)(dialog, "btnAdd").Enabled)
                   ' The folder choice is queued before the ButtonEdit's own button is clicked,
                   ' because that button opens the folder browser.
                   Dialogs.ChooseFolder(folder)
                   Member(Of ButtonEdit)(dialog, "beBrowse").Controls.OfType(Of Button)().Single().PerformClick()
                   Member(Of Button)(dialog, "btnAdd").PerformClick()
                   Assert.True(Dialogs.Saw("New drive filter has been added."))
                   ' The list shows the chosen path exactly as the browser returned it.
                   Assert.Equal({folder}, Rows(list))

                   Pick(list, folder)
                   Member(Of Button)(dialog, "btnDelete").PerformClick()
                   Assert.True(Dialogs.Saw("Selected folder filter has been removed."))
                   Assert.Empty(list.Items)
               End Sub)
        Assert.Equal(0L, Data.Scalar("boss.vdb", "SELECT COUNT(*) FROM tSearchDriveFilter"))
    End Sub

    ''' <summary>A section, page, extension or drive filter that is already there is not added again.</summary>
    <Fact> Public Sub NamesAlreadyThereAreRefused()
        Data.Exec("boss.vdb", "DELETE FROM tSearchDriveFilter")
        ' One filter for /tmp is stored for this user, so adding /tmp again must be refused.
        Data.Exec("boss.vdb", "INSERT INTO tSearchDriveFilter (user, folder) VALUES (@p0, '/tmp')", Environment.UserName)
        ' The section count is kept so that, after the run, it can show the refused name added
        ' nothing.
        Dim sections As Object = Data.Scalar("tweakInfo.vdb", "SELECT COUNT(*) FROM tweakSection")
        Ui.Run(Sub()
                   Dim dialog As Form = Open("TweakEditorForm")
                   ' "Hardware Tweaks" is a section that already exists.
                   NameIt("Hardware Tweaks")
                   Ui.ClickItem(dialog, "mNewSection")
                   Assert.True(Dialogs.Saw("There already exists a section by that name."))
                   ' Passing Nothing for the page selects only the section, and "Mouse Tweaks" is
                   ' an existing page under it.
                   Choose(dialog, "Windows Shell", Nothing)
                   NameIt("Mouse Tweaks")
                   Ui.ClickItem(dialog, "mNewPage")
                   Assert.True(Dialogs.Saw("There already exists a page by that name."))

                   dialog = Open("IndexFilters")
                   ' ".TXT" differs from the stored ".txt" only in case, and it is still refused.
                   Extension(dialog, ".TXT")
                   ' Assert.Single with a value requires exactly one row equal to ".txt".
                   Assert.Single(Rows(Member(Of ListView)(dialog, "lvExtensions")), ".txt")

                   dialog = Open("DriveFilterForm")
                   ' The path is typed into the ButtonEdit directly instead of being browsed to.
                   ' It matches the seeded /tmp filter.
                   Member(Of ButtonEdit)(dialog, "beBrowse").Text = "/tmp"
                   Member(Of Button)(dialog, "btnAdd").PerformClick()
                   Assert.True(Dialogs.Saw("You already have a drive filter for the selected folder."))
               End Sub)
        Assert.Equal(sections, Data.Scalar("tweakInfo.vdb", "SELECT COUNT(*) FROM tweakSection"))
        ' The page count stays at 1, so the refused duplicate page was not stored.
        Assert.Equal(1L, Data.Scalar("tweakInfo.vdb", "SELECT COUNT(*) FROM pages WHERE pageName = 'Mouse Tweaks'"))
        Assert.Equal(1L, Data.Scalar("boss.vdb", "SELECT COUNT(*) FROM tSearchDriveFilter"))
    End Sub

    ''' <summary>An editor saves nothing empty, and a delete answered No keeps the row.</summary>
    <Fact> Public Sub EditorsSaveNothingEmptyAndDeleteOnlyWhenAnsweredYes()
        Ui.Run(Sub()
                   Dim dialog As Form = Open("ServicesEditorForm")
                   ' A name with no information is refused.
                   Member(Of Button)(dialog, "btnNew").PerformClick()
                   Member(Of TextBox)(dialog, "tName").Text = "Nameless"
                   Member(Of Button)(dialog, "btnNew").PerformClick()
                   Assert.True(Dialogs.Saw("You need to have both name and information to save"))
                   ' btnEdit is clicked before another row is picked.
                   Member(Of Button)(dialog, "btnEdit").PerformClick()
                   Pick(Member(Of ListView)(dialog, "lvNames"), "Event Log")
                   ' The No answer is registered before Delete is clicked, so the confirmation it
                   ' raises is answered No and the row stays.
                   Dialogs.Answer("delete this service", DialogResult.No)
                   Member(Of Button)(dialog, "btnDelete").PerformClick()
                   Assert.Contains("Event Log", Rows(Member(Of ListView)(dialog, "lvNames")))

                   dialog = Open("TorjanPortEditor")
                   Member(Of SpinEdit)(dialog, "sePort").EditValue = 12345D
                   Pick(Member(Of ListView)(dialog, "lvNames"), "NetBus")
                   ' Info made only of spaces counts as no information and is not saved.
                   Member(Of RichTextBox)(dialog, "meInfo").Text = "   "
                   Member(Of Button)(dialog, "btnSave").PerformClick()
                   Assert.True(Dialogs.Saw("trying to save no information"))

                   ' Port editor: btnNew stays disabled with a name alone. It becomes enabled once
                   ' a protocol is ticked as well.
                   dialog = Open("PortInfoForm")
                   Member(Of TextBox)(dialog, "tName").Text = "A user"
                   Assert.False(Member(Of Button)(dialog, "btnNew").Enabled)
                   Member(Of CheckBox)(dialog, "chkUdp").Checked = True
                   Assert.True(Member(Of Button)(dialog, "btnNew").Enabled)
               End Sub)
        Assert.Equal(0L, Data.Scalar("services.vdb", "SELECT COUNT(*) FROM services WHERE name = 'Nameless'"))
        Assert.Equal(1L, Data.Scalar("services.vdb", "SELECT COUNT(*) FROM services WHERE name = 'Event Log'"))
        ' NetBus's stored info is unchanged, so the blank save wrote nothing.
        Assert.Equal("A remote administration trojan that lets another computer control this one.", Data.Scalar("tports.vdb", "SELECT info FROM trojTable WHERE trojName = 'NetBus'"))
    End Sub

    ''' <summary>Their own issues test these dialogs' jobs: here, that the example opens each as its caller would.</summary>
    <Fact> Public Sub TheExampleOpensTheDialogsOfOtherParts()
        ' These boxSections rows have owners 0, 2 and 3. Opened for user "2", the form lists the
        ' owner-0 row as Global and the owner-2 row as Personal, and leaves out owner 3.
        Data.Exec("misc.vdb", "DELETE FROM boxSections")
        Data.Exec("misc.vdb", "INSERT INTO boxSections (ownerID, name) VALUES (0, 'Banking'), (2, 'Mine'), (3, 'Other')")
        ' A uniquely named temp folder holding one empty cookie file gives the cookie form exactly
        ' one existing cookie.
        Dim cookies As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "cookies-" & Guid.NewGuid().ToString("N"))).FullName
        File.WriteAllText(Path.Combine(cookies, "user@site.txt"), "")
        ' The Cookies entry under Shell Folders is pointed at that folder, which the cookie
        ' exclusion form lists.
        Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Cookies", cookies)
        Data.Exec("boss.vdb", "DELETE FROM cookieExclude")
        ' One exclusion is stored for this user, so lvExcludes should show only it.
        Data.Exec("boss.vdb", "INSERT INTO cookieExclude (username, cookie) VALUES (@p0, 'user@kept.txt')", Environment.UserName)
        Data.Exec("boss.vdb", "DELETE FROM deleteExtensions")
        Data.Exec("boss.vdb", "INSERT INTO deleteExtensions (extension) VALUES ('.tmp')")
        Data.Exec("boss.vdb", "DELETE FROM drives")
        ' A single stored folder for this user is what folderFilterForm should list.
        Data.Exec("boss.vdb", "INSERT INTO drives (owner, drive) VALUES (@p0, '/old')", Environment.UserName)
        Ui.Run(Sub()
                   Dim exe As String = Path.Combine(Application.StartupPath, "Bossman.exe")
                   Dim dialog As Form = Open("moduleInformationForm", exe)
                   ' The module form shows the path it was given and that file's version as read
                   ' by FileVersionInfo.
                   Assert.Equal({exe, FileVersionInfo.GetVersionInfo(exe).FileVersion}, {Member(Of Label)(dialog, "lModFileName").Text, Member(Of Label)(dialog, "lModVersion").Text})
                   dialog = Open("ManageLockboxSectionsForm", "2", "False")
                   Assert.Equal({"Banking Global", "Mine Personal"}, Rows(Member(Of ListView)(dialog, "lvSections")))
                   ' Opened with "1" and "True", the users form shows its New button.
                   dialog = Open("ManageLockboxUsers", "1", "True")
                   Assert.True(Member(Of Button)(dialog, "btnNew").Visible)
                   dialog = Open("CookieExclusionForm")
                   Assert.Equal({"user@site.txt", "user@kept.txt"}, {Rows(Member(Of ListView)(dialog, "lvExisting")).Single(), Rows(Member(Of ListView)(dialog, "lvExcludes")).Single()})
                   dialog = Open("addExtensions")
                   Dim extensions As ListBox = Member(Of ListBox)(dialog, "lstExtensions")
                   ' GetItemText is used so the item shows as the form displays it, whatever
                   ' object the list holds.
                   Assert.Equal(".tmp", extensions.GetItemText(extensions.Items.Cast(Of Object)().Single()))
                   dialog = Open("folderFilterForm")
                   Assert.Equal({"/old"}, Rows(Member(Of ListView)(dialog, "lvFolders")))
               End Sub)
    End Sub

    <Fact> Public Sub TheExamplePrintsAFilesCrc32()
        Dim file As String = Path.GetTempFileName()
        ' Console output is redirected to a StringWriter, so the lines the example prints can be
        ' compared.
        Dim printed As New StringWriter
        Dim stdout As TextWriter = Console.Out
        Console.SetOut(printed)
        Try
            ' There are two inputs. CBF43926 is the standard CRC-32 check value for "123456789",
            ' and the second input repeats it 334 times, giving 3006 characters.
            For Each text As String In {"123456789", String.Concat(Enumerable.Repeat("123456789", 334))}
                IO.File.WriteAllText(file, text)
                OpenDialog.Program.Main({"CRC32", file})
            Next
        Finally
            ' Restoring stdout in Finally keeps later code printing to the real console even if
            ' Main throws.
            Console.SetOut(stdout)
        End Try
        ' Splitting on both CR and LF with empties removed yields one entry per printed line,
        ' whichever newline was used.
        Assert.Equal({"CBF43926", "DD1A74E8"}, printed.ToString().Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries))
    End Sub

    ''' <summary>Shows the dialog the example makes from these command line arguments.</summary>
    Private Shared Function Open(ByVal ParamArray args() As String) As Form
        ' The example's Dialog function builds the form named by the arguments, and Show opens it
        ' without blocking, so the caller can drive it.
        Dim dialog As Form = OpenDialog.Program.Dialog(args)
        dialog.Show()
        Return dialog
    End Function

    ''' <summary>Picks the section and (unless Nothing) the page in the tweak editor.</summary>
    Private Shared Sub Choose(ByVal dialog As Form, ByVal section As String, ByVal page As String)
        Member(Of ComboBox)(dialog, "cboSectionName").SelectedItem = section
        ' With page Nothing, only the section is selected and the page list is left as that
        ' selection made it.
        If page IsNot Nothing Then Member(Of ComboBox)(dialog, "cboPageName").SelectedItem = page
    End Sub

    ''' <summary>Types the title and text of the tweak editor's item and saves it.</summary>
    Private Shared Sub Item(ByVal dialog As Form, ByVal title As String, ByVal text As String)
        Member(Of TextBox)(dialog, "teTitle").Text = title
        Member(Of RichTextBox)(dialog, "meInfo").Text = text
        ' This saves whichever item is being edited or added, depending on whether Edit or New was
        ' pressed before.
        Member(Of Button)(dialog, "btnSaveItem").PerformClick()
    End Sub

    ''' <summary>Answers the next name dialog (SectionPageForm): types the name, saves, and cancels it if it stays open.</summary>
    Private Shared Sub NameIt(ByVal name As String)
        ' The handler returns False for any other form, so a form it does not recognise is left to
        ' other handlers.
        Dialogs.Handle(Function(f As Form)
                           If f.GetType().Name <> "SectionPageForm" Then Return False
                           Member(Of TextBox)(f, "tName").Text = name
                           ' The save is posted to the form's message queue, so it runs after the
                           ' handler returns and the dialog is already running.
                           f.BeginInvoke(New MethodInvoker(Sub()
                                                               Member(Of Button)(f, "btnSave").PerformClick()
                                                               ' If a refused name leaves the dialog open, closing
                                                               ' it ends the modal call, so the click that opened
                                                               ' it returns.
                                                               If f.DialogResult <> DialogResult.OK Then f.Close()
                                                           End Sub))
                           Return True
                       End Function)
    End Sub

    ''' <summary>New, the extension, Save.</summary>
    Private Shared Sub Extension(ByVal dialog As Form, ByVal text As String)
        ' The first btnAdd click starts a new entry, and the second saves the typed extension.
        Member(Of Button)(dialog, "btnAdd").PerformClick()
        Member(Of TextBox)(dialog, "teExtension").Text = text
        Member(Of Button)(dialog, "btnAdd").PerformClick()
    End Sub

    Private Shared Sub ClickLink(ByVal dialog As Form)
        Dim link As LinkLabel = Member(Of LinkLabel)(dialog, "lnkAddPort")
        ' OnLinkClicked is protected, so CallMember invokes it with the label's first link. This
        ' runs the same handler a real click would.
        CallMember(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
    End Sub
End Class
