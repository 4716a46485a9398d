Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Security: the Internet Explorer Restrictions and Windows Firewall Program List pages, and the two
''' Password Lockbox dialogs (sections and users, data/misc.vdb).
''' </summary>
Public Class SecurityTests
    Inherits UiTest

    ''' <summary>
    ''' Policy key under HKEY_CURRENT_USER; the test deletes it whole and builds only what it needs.
    ''' </summary>
    Private Const IeKey As String = "Software\Policies\Microsoft\Internet Explorer"

    <Fact> Public Sub IeRestrictionsShowTheirStateAndUpdateWritesTheTickedOnes()
        ' False keeps DeleteSubKeyTree from throwing when the key is absent.
        Registry.CurrentUser.DeleteSubKeyTree(IeKey, False)
        ' With HomePage at 1 the first restriction starts Enabled and ticked; every other value is
        ' unset after the delete above.
        Registry.CurrentUser.CreateSubKey(IeKey & "\Control Panel").SetValue("HomePage", 1)
        Ui.Run(Sub()
                   Dim page As Control = BossApp.OpenPage(BossApp.Start(), "Security", "Internet Explorer Restrictions")
                   Dim list As ListView = Member(Of ListView)(page, "lvRestrict")
                   ' Eight restrictions are listed whether or not their values exist.
                   Assert.Equal(8, list.Items.Count)
                   Assert.Equal({"Enabled", "Disabled"}, {list.Items(0).SubItems(1).Text, list.Items(3).SubItems(1).Text})
                   Assert.True(list.Items(0).Checked)
                   ' Ticking an unset item or unticking a set one marks it Changed; ticking item 1
                   ' and unticking it again brings back Disabled, its starting state.
                   list.Items(3).Checked = True
                   list.Items(0).Checked = False
                   list.Items(1).Checked = True
                   list.Items(1).Checked = False
                   Assert.Equal({"Changed", "Disabled", "Changed"}, {list.Items(0).SubItems(1).Text, list.Items(1).SubItems(1).Text, list.Items(3).SubItems(1).Text})
                   Member(Of Button)(page, "btnUpdate").PerformClick()
                   ' After Update the list shows the new state: unticked HomePage as Disabled, the
                   ' newly ticked item as Enabled.
                   Assert.Equal({"Disabled", "Enabled"}, {list.Items(0).SubItems(1).Text, list.Items(3).SubItems(1).Text})
                   Assert.StartsWith("You will need to close all open Internet Explorer", Member(Of RichTextBox)(page, "meInfo").Text)
               End Sub)
        ' HomePage is written as 0 when unticked, not deleted.
        Assert.Equal(0, Registry.GetValue("HKEY_CURRENT_USER\" & IeKey & "\Control Panel", "HomePage", Nothing))
        ' The newly ticked item writes RestGoMenu under Restrictions as 1.
        Assert.Equal(1, Registry.GetValue("HKEY_CURRENT_USER\" & IeKey & "\Restrictions", "RestGoMenu", Nothing))
        ' A value that was never set and is not ticked at Update is still not created.
        Assert.Null(Registry.GetValue("HKEY_CURRENT_USER\" & IeKey & "\Control Panel", "Connection Settings", Nothing))
    End Sub

    <Fact> Public Sub FirewallListAddsShowsAndRemovesPrograms()
        ' A new temp folder per run, so both program paths are unique to the run.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "firewall-" & Guid.NewGuid().ToString("N"))).FullName
        Dim tool As String = Path.Combine(folder, "tool.exe"), gone As String = Path.Combine(folder, "gone.exe")
        ' A copy of the application's own executable gives tool.exe version information for the
        ' info check; gone.exe is an empty file.
        File.Copy(Path.Combine(Application.StartupPath, "Bossman.exe"), tool)
        File.WriteAllText(gone, "")
        Ui.Run(Sub()
                   Dim page As Control = BossApp.OpenPage(BossApp.Start(), "Security", "Windows Firewall Program List")
                   Dim list As ListView = Member(Of ListView)(page, "lvExclude")
                   ' The list may already hold programs, so counts are checked relative to this
                   ' one.
                   Dim before As Integer = list.Items.Count
                   For Each program As String In {tool, gone}
                       ' Each file is queued as the answer to the open dialog that Add shows.
                       Dialogs.ChooseFile(program)
                       Member(Of Button)(page, "btnAdd").PerformClick()
                   Next
                   Assert.Equal("Number of programs: " & (before + 2), Member(Of Label)(page, "lNumber").Text)
                   Dim added As ListViewItem = Pick(list, "tool")
                   ' The item shows the name without its extension and keeps the full path in Tag.
                   Assert.Equal(tool, added.Tag)
                   Assert.InRange(added.ImageIndex, 0, list.SmallImageList.Images.Count - 1)
                   ' Each info row is its label text and value joined together, with rows
                   ' separated by |.
                   Dim info As String = String.Join("|", Member(Of ListView)(page, "lvInfo").Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & i.SubItems(1).Text))
                   Dim version As FileVersionInfo = FileVersionInfo.GetVersionInfo(tool)
                   ' The expected rows come from the same sources the page reads: the size
                   ' formatted by ReturnFormattedSize, the last access date, and the version
                   ' resource's company and file version.
                   Assert.Equal("Path: " & tool & "|Filename: tool.exe|Size: " & Boss.BossFunctions.ReturnFormattedSize(New FileInfo(tool).Length, False) & _
                                "|Last Accessed: " & File.GetLastAccessTime(tool).ToShortDateString() & "|Company: " & version.CompanyName & "|Version: " & version.FileVersion, info)

                   ' Once gone.exe is deleted, picking it asks whether to drop a program that does
                   ' not exist, and Yes removes it from the list.
                   File.Delete(gone)
                   Dialogs.Answer("does not exist", DialogResult.Yes)
                   Pick(list, "gone")
                   Assert.Equal(before + 1, list.Items.Count)
                   list.Items(0).Selected = True ' a box drawn over the reloaded list, with no item focused
                   ' Delete removes the checked item, not the selected one, so the count falls
                   ' back to before.
                   list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "tool").Checked = True
                   Member(Of Button)(page, "btnDelete").PerformClick()
                   Assert.True(Dialogs.Saw("The selected items have been removed."))
                   Assert.Equal("Number of programs: " & before, Member(Of Label)(page, "lNumber").Text)
                   Assert.DoesNotContain(list.Items.Cast(Of ListViewItem)(), Function(i) i.Text = "tool" OrElse i.Text = "gone")
               End Sub)
    End Sub

    <Fact> Public Sub LockboxSectionsListsAddsAndDeletesAUsersSections()
        ' Owner 0 marks a global section. The dialog below opens as user 2, so owner 3's section
        ' must not show.
        Sections((0, "Banking"), (2, "Mine"), (3, "Someone else's"))
        Ui.Run(Sub()
                   Dim dialog As Form = OpenLockbox("ManageLockboxSectionsForm", 2, False)
                   Dim list As ListView = Member(Of ListView)(dialog, "lvSections")
                   ' Each row is the section name and its kind: Global for owner 0, Personal for
                   ' the user's own.
                   Assert.Equal({"Banking Global", "Mine Personal"}, Rows(list))
                   NewSection(dialog, "Email", False)
                   Assert.True(Dialogs.Saw("New Lockbox section has been added."))
                   Assert.Equal({"Banking Global", "Mine Personal", "Email Personal"}, Rows(list))
                   DeleteSection(dialog, "Mine", "You have selected to delete one of your Lockbox sections")
                   Assert.Equal({"Banking Global", "Email Personal"}, Rows(list))
               End Sub)
        ' A section added by a user who is not an admin is owned by that user.
        Assert.Equal(2L, Data.Scalar("misc.vdb", "SELECT ownerID FROM boxSections WHERE name = 'Email'"))
    End Sub

    ''' <summary>Only an admin makes a global section or deletes one (with a warning for all users).</summary>
    <Fact> Public Sub GlobalSectionsAreForAdminsOnly()
        Sections((0, "Banking"), (2, "Mine"))
        Ui.Run(Sub()
                   Dim dialog As Form = OpenLockbox("ManageLockboxSectionsForm", 2, False)
                   ' Picking a Personal section and then a Global one checks that Delete follows
                   ' the current pick.
                   Pick(Member(Of ListView)(dialog, "lvSections"), "Mine")
                   Pick(Member(Of ListView)(dialog, "lvSections"), "Banking")
                   ' A user who is not an admin cannot delete a Global section.
                   Assert.False(Member(Of Button)(dialog, "btnDelete").Enabled)
                   dialog.Close()

                   dialog = OpenLockbox("ManageLockboxSectionsForm", 1, True)
                   Dim list As ListView = Member(Of ListView)(dialog, "lvSections")
                   NewSection(dialog, "Shared", True)
                   ' Set before the delete: the admin is warned, answers No, and Banking stays.
                   Dialogs.Answer("Global Lockbox section", DialogResult.No)
                   DeleteSection(dialog, "Banking", "This will affect Lockbox information for all users.")
                   Assert.Equal({"Banking Global", "Shared Global"}, Rows(list))
               End Sub)
        ' A Global section is stored with owner 0.
        Assert.Equal(0L, Data.Scalar("misc.vdb", "SELECT ownerID FROM boxSections WHERE name = 'Shared'"))
    End Sub

    <Fact> Public Sub LockboxUsersAddsEditsChangesAPasswordAndDeletes()
        Users("admin", "bob")
        Ui.Run(Sub()
                   Dim dialog As Form = OpenLockbox("ManageLockboxUsers", 1, True)
                   Dim list As ListView = Member(Of ListView)(dialog, "lvUsers")
                   Assert.Equal({"admin", "bob"}, Rows(list))
                   NewUser(dialog, "carol", "Secret", "Secret")
                   Assert.True(Dialogs.Saw("New Lockbox user has been added."))

                   Pick(list, "bob")
                   ' Picking a user fills the password box with the stored password, which Users
                   ' made as the name plus -pw.
                   Assert.Equal("bob-pw", Member(Of TextBox)(dialog, "tUserPass").Text)
                   ' Edit is pressed twice here: once to start editing and once to save.
                   Member(Of Button)(dialog, "btnEdit").PerformClick()
                   Member(Of TextBox)(dialog, "tUserName").Text = "robert"
                   Member(Of CheckBox)(dialog, "chkAdmin").Checked = True
                   Member(Of Button)(dialog, "btnEdit").PerformClick()
                   Assert.Equal({"admin", "carol", "robert"}, Rows(list))

                   Pick(list, "carol")
                   Dim link As LinkLabel = Member(Of LinkLabel)(dialog, "lnkChange")
                   ' LinkLabel has no public click method, so its protected OnLinkClicked is
                   ' called with the first link, as a click would do.
                   CallMember(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
                   Member(Of TextBox)(dialog, "tUserPass").Text = "Other"
                   ' Differs only by case and is refused, so the comparison is case-sensitive.
                   Member(Of TextBox)(dialog, "tVerify").Text = "other"
                   Member(Of Button)(dialog, "btnEdit").PerformClick()
                   Assert.True(Dialogs.Saw("Please double check your password change as there is a verify error."))
                   Member(Of TextBox)(dialog, "tVerify").Text = "Other"
                   Member(Of Button)(dialog, "btnEdit").PerformClick()
                   Assert.True(Dialogs.Saw("User password has been changed."))

                   Pick(list, "admin")
                   Member(Of Button)(dialog, "BtnDelete").PerformClick()
                   Assert.True(Dialogs.Saw("User information has been deleted."))
                   Assert.Equal({"carol", "robert"}, Rows(list))
               End Sub)
        ' The rename also made robert an admin, and he keeps bob's password because only the name
        ' and the flag were edited.
        Assert.Equal(1L, Data.Scalar("misc.vdb", "SELECT isAdmin FROM users WHERE name = 'robert'"))
        Assert.Equal("bob-pw", Data.Scalar("misc.vdb", "SELECT password FROM users WHERE name = 'robert'"))
        ' carol's password is the second, matching entry.
        Assert.Equal("Other", Data.Scalar("misc.vdb", "SELECT password FROM users WHERE name = 'carol'"))
    End Sub

    ''' <summary>A new user needs an unused name and the password twice; a user who is no admin sees only themselves.</summary>
    <Fact> Public Sub NewUsersNeedAnUnusedNameAndAVerifiedPassword()
        Users("admin", "bob")
        Ui.Run(Sub()
                   Dim dialog As Form = OpenLockbox("ManageLockboxUsers", 1, True)
                   ' The name is taken, so the user is refused.
                   NewUser(dialog, "bob", "x", "x")
                   Assert.True(Dialogs.Saw("This username is already in use."))
                   ' Empty verify, so the user is refused; neither attempt adds a row.
                   NewUser(dialog, "carol", "x", "")
                   Assert.True(Dialogs.Saw("There is a password mismatch."))
                   Assert.Equal({"admin", "bob"}, Rows(Member(Of ListView)(dialog, "lvUsers")))
                   dialog.Close()

                   ' bob's userID is read from the database, which assigned it on insert.
                   dialog = OpenLockbox("ManageLockboxUsers", CInt(Data.Scalar("misc.vdb", "SELECT userID FROM users WHERE name = 'bob'")), False)
                   Assert.Equal({"bob"}, Rows(Member(Of ListView)(dialog, "lvUsers")))
                   ' A user who is not an admin sees only their own row and no New button.
                   Assert.False(Member(Of Button)(dialog, "btnNew").Visible)
               End Sub)
    End Sub

    <Fact> Public Sub DeletingTheLastUserRecreatesAdmin()
        Users("bob")
        Ui.Run(Sub()
                   Dim dialog As Form = OpenLockbox("ManageLockboxUsers", 1, True)
                   Pick(Member(Of ListView)(dialog, "lvUsers"), "bob")
                   Member(Of Button)(dialog, "BtnDelete").PerformClick()
                   ' Deleting the last user recreates admin with password admin and shows those
                   ' details.
                   Assert.True(Dialogs.Saw("Username: admin" & vbCrLf & "Password: admin"))
                   Assert.Equal({"admin"}, Rows(Member(Of ListView)(dialog, "lvUsers")))
               End Sub)
        Assert.Equal(1L, Data.Scalar("misc.vdb", "SELECT isAdmin FROM users WHERE name = 'admin' AND password = 'admin'"))
    End Sub

    ''' <summary>Opens a Lockbox dialog of Plugins/Security.dll as its caller does: user and admin flag set, then shown.</summary>
    Private Shared Function OpenLockbox(ByVal name As String, ByVal userID As Integer, ByVal isAdmin As Boolean) As Form
        ' The dialog type is loaded by name from the plugin assembly and handled late-bound as
        ' Object, so UserID and IsAdmin are set without referencing the type.
        Dim dialog As Object = Activator.CreateInstance([Assembly].LoadFrom(Path.Combine(Application.StartupPath, "Plugins", "Security.dll")).GetType("Security." & name))
        dialog.UserID = userID
        dialog.IsAdmin = isAdmin
        dialog.Show()
        ' Returned as Form through an implicit conversion of the Object.
        Return dialog
    End Function

    ''' <summary>New, the name, Global ticked when the dialog offers it (to an admin only), Save.</summary>
    Private Shared Sub NewSection(ByVal dialog As Form, ByVal name As String, ByVal isAdmin As Boolean)
        Member(Of Button)(dialog, "btnNew").PerformClick()
        ' Global is enabled only for an admin, so the caller's flag is also the expected state.
        Assert.Equal(isAdmin, Member(Of CheckBox)(dialog, "chkGlobal").Enabled)
        Member(Of TextBox)(dialog, "tSection").Text = name
        Member(Of CheckBox)(dialog, "chkGlobal").Checked = isAdmin
        ' The second press of New saves the entered section.
        Member(Of Button)(dialog, "btnNew").PerformClick()
    End Sub

    ''' <summary>Picks the section and presses Delete; the question holds the text asked.</summary>
    Private Shared Sub DeleteSection(ByVal dialog As Form, ByVal name As String, ByVal asked As String)
        Pick(Member(Of ListView)(dialog, "lvSections"), name)
        Member(Of Button)(dialog, "btnDelete").PerformClick()
        Assert.True(Dialogs.Saw(asked))
    End Sub

    Private Shared Sub NewUser(ByVal dialog As Form, ByVal name As String, ByVal password As String, ByVal verify As String)
        Member(Of Button)(dialog, "btnNew").PerformClick()
        Member(Of TextBox)(dialog, "tUserName").Text = name
        Member(Of TextBox)(dialog, "tUserPass").Text = password
        Member(Of TextBox)(dialog, "tVerify").Text = verify
        ' Edit, not New, saves the new user.
        Member(Of Button)(dialog, "btnEdit").PerformClick()
    End Sub

    Private Shared Sub Sections(ByVal ParamArray rows() As (Owner As Integer, Name As String))
        ' Clears the table so that each test sees only its own rows.
        Data.Exec("misc.vdb", "DELETE FROM boxSections")
        For Each r As (Owner As Integer, Name As String) In rows
            ' @p0 and @p1 take the arguments in order.
            Data.Exec("misc.vdb", "INSERT INTO boxSections (ownerID, name) VALUES (@p0, @p1)", r.Owner, r.Name)
        Next
    End Sub

    Private Shared Sub Users(ByVal ParamArray names() As String)
        Data.Exec("misc.vdb", "DELETE FROM users")
        For Each n As String In names
            ' The password is the name plus -pw, and isAdmin is true only for the name admin.
            Data.Exec("misc.vdb", "INSERT INTO users (name, password, isAdmin) VALUES (@p0, @p1, @p2)", n, n & "-pw", n = "admin")
        Next
    End Sub
End Class
