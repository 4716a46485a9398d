Imports System.IO
Imports System.Runtime.ExceptionServices
Imports stBossFolderGuard
Imports FolderGuard = stBossFolderGuard.stBossFolderGuard

''' <summary>
''' Folder Guard (stBossFolderGuard.exe): its tray icon and notice, the watched folders kept in Options, the
''' monitor's list of what happens in them, its display colours, log and window.
''' </summary>
Public Class FolderGuardTests
    Inherits UiTest

    Private Shared Function NewFolder() As String
        ' Each call makes a new, uniquely named folder, so no two tests watch the same files.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "guard-" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>A new user of the program watching these folders (no subfolders); the first-run question about logging is answered.</summary>
    Private Shared Sub Reset(ByVal logging As Boolean, ByVal ParamArray folders() As String)
        ' Every user's folders, settings and log are cleared, so the next start is a first run,
        ' asking the logging question and having no saved preferences.
        Data.Exec("fone.vdb", "DELETE FROM folders; DELETE FROM settings; DELETE FROM log")
        For Each folder As String In folders
            ' Each folder is stored for the current user with includeSubfolders 0, so only its top
            ' level is watched.
            Data.Exec("fone.vdb", "INSERT INTO folders (username, path, includeSubfolders) VALUES (@p0, @p1, 0)", Environment.UserName, folder)
        Next
        ' The answer is registered before the program starts, because it asks the first-run
        ' logging question while starting.
        Dialogs.Answer("maintain a log of events", If(logging, DialogResult.Yes, DialogResult.No))
    End Sub

    Private Shared Function Start(ByVal logging As Boolean, ByVal ParamArray folders() As String) As FolderGuard
        Reset(logging, folders)
        Return Restart()
    End Function

    ''' <summary>Starts the program as its Sub Main does; returns the tray once the monitor shows.</summary>
    Private Shared Function Restart() As FolderGuard
        Dim g As New FolderGuard
        ' Creating the tray object starts the program. WaitUntil returns once its mon field holds
        ' a monitor that is visible.
        Assert.True(WaitUntil(Function() Monitor(g) IsNot Nothing AndAlso Monitor(g).Visible))
        Return g
    End Function

    Private Shared Function Monitor(ByVal g As FolderGuard) As FolderMonitorForm
        Return Member(Of FolderMonitorForm)(g, "mon")
    End Function

    ''' <summary>The monitor's rows, newest first: path and action.</summary>
    Private Shared Function Rows(ByVal g As FolderGuard) As String()
        ' SubItems 1 and 2 are the path and the action, and the item's own text is the time.
        Return Member(Of ListView)(Monitor(g), "lvActions").Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(2).Text).ToArray()
    End Function

    Private Shared Function LogCount(ByVal user As String) As Long
        Return CLng(Data.Scalar("fone.vdb", "SELECT COUNT(*) FROM log WHERE username = @p0", user))
    End Function

    ''' <summary>Opens the Options dialog by open and runs the steps in it (they end by closing it).</summary>
    Private Shared Sub InOptions(ByVal open As Action, ByVal steps As Action(Of OptionsForm))
        ' failure and done are shared with the posted steps. A failure is kept instead of thrown
        ' so the Options form can still be closed and its modal call can return.
        Dim failure As Exception = Nothing
        Dim done As Boolean = False
        Dialogs.Handle(Function(f As Form)
                           Dim opt As OptionsForm = TryCast(f, OptionsForm)
                           If opt Is Nothing Then Return False
                           ' The steps are posted to the form's message queue, so they run after
                           ' the handler returns and the dialog is already running.
                           opt.BeginInvoke(New MethodInvoker(Sub()
                                                                 Try
                                                                     steps(opt)
                                                                 Catch ex As Exception
                                                                     failure = ex
                                                                     ' Closing the form on failure lets open() return
                                                                     ' instead of leaving the modal dialog waiting.
                                                                     opt.Close()
                                                                 End Try
                                                                 ' done is set whether or not the steps failed, so
                                                                 ' the wait below never depends on the outcome.
                                                                 done = True
                                                             End Sub))
                           Return True
                       End Function)
        ' open is the action that shows Options. It returns only once the dialog has closed.
        open()
        Assert.True(WaitUntil(Function() done))
        ' Capture and Throw rethrow the failure with its original stack, so the report points at
        ' the failing step.
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    <Fact> Public Sub StartShowsTheTrayIconAndNoticeAndWithNoWatchesOptionsFirst()
        Ui.Run(Sub()
                   ' With no watched folders, starting shows Options before any monitor.
                   Reset(False)
                   Dim monitorFirst As Boolean = True
                   Dialogs.Handle(Function(f As Form)
                                      If TypeOf f IsNot OptionsForm Then Return False
                                      ' This records whether a live monitor already exists when
                                      ' Options appears. False means Options came first.
                                      monitorFirst = Application.OpenForms.OfType(Of FolderMonitorForm)().Any(Function(m) Not m.IsDisposed)
                                      f.Close()
                                      Return True
                                  End Function)
                   Dim g As FolderGuard = Restart()
                   Assert.False(monitorFirst)
                   Assert.True(Member(Of NotifyIcon)(g, "NotifyIcon").Visible)
                   Dim notice As Form = Member(Of Form)(g, "notify")
                   ' Title is read as a member of the notice form, and the notice's Text holds its
                   ' message.
                   Assert.Equal("Folder Guard Filters", Member(Of String)(notice, "Title"))
                   Assert.Equal("There are no folder guard filters at this time.", notice.Text)
                   Assert.True(Dialogs.Saw("There are no folders listed with the Folder Guard to watch."))
                   g.Dispose()
               End Sub)
    End Sub

    <Fact> Public Sub TheFirstOptionsOfANewUserSaveTheLoggingChoice()
        Ui.Run(Sub()
                   Reset(False)
                   Dim g As FolderGuard = Nothing
                   ' Restart runs inside open because, with no folders, the program itself opens
                   ' Options while starting.
                   InOptions(Sub() g = Restart(),
                             Sub(opt As OptionsForm)
                                 Ui.ClickItem(opt, "btnLog")
                                 Member(Of CheckBox)(opt, "chkLogging").Checked = True
                                 Member(Of Button)(opt, "btnSaveLog").PerformClick()
                                 Assert.True(Dialogs.Saw("Your updated logging preference has saved."))
                                 Member(Of Button)(opt, "btnClose3").PerformClick()
                             End Sub)
                   ' doLogging is 1 even though the first-run answer was No, so saving in Options
                   ' overrode it.
                   Assert.Equal(1L, Data.Scalar("fone.vdb", "SELECT doLogging FROM settings WHERE username = @p0", Environment.UserName))
                   g.Dispose()
               End Sub)
    End Sub

    <Fact> Public Sub OptionsEditsDeletesAndAddsWatchedFolders()
        Ui.Run(Sub()
                   Dim kept As String = NewFolder(), added As String = NewFolder()
                   Dim g As FolderGuard = Start(False, kept)
                   ' The first monitor is kept, to show later that closing Options replaced it.
                   Dim first As FolderMonitorForm = Monitor(g)
                   InOptions(Sub() Member(Of MenuItem)(g, "mOptions").PerformClick(),
                             Sub(opt As OptionsForm)
                                 Dim list As ListView = Member(Of ListView)(opt, "lvFolders")
                                 ' Each row shows the path and its subfolder choice as Yes or No.
                                 Dim shown As Func(Of String()) = Function() list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.SubItems(1).Text).ToArray()
                                 list.Items(0).Focused = True
                                 list.Items(0).Selected = True
                                 ' The delete is answered No, and the row stays for the edit that
                                 ' follows.
                                 Dialogs.Answer("delete the active folder information", DialogResult.No)
                                 Member(Of Button)(opt, "BtnDelete").PerformClick()
                                 Assert.True(Dialogs.Saw("delete the active folder information"))
                                 ' The first btnEdit click opens the row for editing, and the
                                 ' second saves the subfolder change.
                                 Member(Of Button)(opt, "btnEdit").PerformClick()
                                 Member(Of CheckBox)(opt, "chkSubfolder").Checked = True
                                 Member(Of Button)(opt, "btnEdit").PerformClick()
                                 Assert.True(Dialogs.Saw("Selected folder information has been updated."))
                                 Assert.Equal({kept & " Yes"}, shown())

                                 ' New readies an empty entry, the browse button takes the queued
                                 ' folder, and btnEdit saves it as a new watch.
                                 Member(Of Button)(opt, "btnNew").PerformClick()
                                 Dialogs.ChooseFolder(added)
                                 Member(Of Control)(opt, "beFolder").Controls.OfType(Of Button)().First().PerformClick()
                                 Member(Of Button)(opt, "btnEdit").PerformClick()
                                 Assert.True(Dialogs.Saw("New folder added to Folder Guard listing"))
                                 Assert.Equal({kept & " Yes", added & " No"}, shown())

                                 list.Items(0).Focused = True
                                 list.Items(0).Selected = True
                                 ' No answer is registered this time, and the first row is
                                 ' deleted.
                                 Member(Of Button)(opt, "BtnDelete").PerformClick()
                                 Assert.True(Dialogs.Saw("Folder information has been deleted."))
                                 Assert.Equal({added & " No"}, shown())
                                 Member(Of Button)(opt, "btnClose").PerformClick()
                             End Sub)
                   Assert.Equal(added, CStr(Data.Scalar("fone.vdb", "SELECT path FROM folders")))
                   ' Closing Options disposed the monitor it started with and shows a new one.
                   Assert.True(first.IsDisposed)
                   Assert.True(WaitUntil(Function() Monitor(g).Visible))
                   g.Dispose()
               End Sub)
    End Sub

    <Fact> Public Sub CreatingRenamingAndDeletingAFileAddRowsAtTheTop()
        Ui.Run(Sub()
                   Dim folder As String = NewFolder()
                   Dim g As FolderGuard = Start(False, folder)
                   ' With one watch the notice uses the singular "1 folder guard watch".
                   Assert.Equal("There is currently 1 folder guard watch in place. Showing monitor display.", Member(Of Form)(g, "notify").Text)
                   Dim first As String = Path.Combine(folder, "one.txt")
                   Dim second As String = Path.Combine(folder, "two.txt")
                   File.WriteAllText(first, "x")
                   Assert.True(WaitUntil(Function() Rows(g).Length = 1))
                   ' The file is renamed through the mv process. A rename adds two rows, one for
                   ' the old path and one for the new.
                   Process.Start("mv", first & " " & second).WaitForExit()
                   Assert.True(WaitUntil(Function() Rows(g).Length = 3))
                   File.Delete(second)
                   Assert.True(WaitUntil(Function() Rows(g).Length = 4))
                   ' Rows are listed newest first, so the creation is last and the delete first.
                   Assert.Equal({second & " Deleted", second & " Renamed - New", first & " Renamed - Old", first & " Created"}, Rows(g))
                   Dim time As String = Member(Of ListView)(Monitor(g), "lvActions").Items(0).Text
                   ' Parsing the time and reformatting it as a short time gives back the same
                   ' text, so the column holds short times.
                   Assert.Equal(Date.Parse(time).ToShortTimeString(), time)
                   g.Dispose()
               End Sub)
    End Sub

    <Fact> Public Sub DisplayColoursAreSavedAndUsedByTheListAndDefaultsPutsThemBack()
        Ui.Run(Sub()
                   Dim folder As String = NewFolder()
                   Dim g As FolderGuard = Start(False, folder)
                   InOptions(Sub() Ui.ClickItem(Monitor(g), "mShowOptions"),
                             Sub(opt As OptionsForm)
                                 ' mDisplay swaps the visible panel from the folder list to the
                                 ' display settings.
                                 Ui.ClickItem(opt, "mDisplay")
                                 Assert.True(Member(Of Panel)(opt, "pnlDisplay").Visible)
                                 Assert.False(Member(Of Panel)(opt, "pnlFolders").Visible)
                                 Dim save As Button = Member(Of Button)(opt, "btnSaveColor")
                                 ' Save stays disabled until a display setting changes.
                                 Assert.False(save.Enabled)
                                 Member(Of DevExpress.XtraEditors.ColorEdit)(opt, "ceList").EditValue = Color.LightYellow
                                 Member(Of DevExpress.XtraEditors.ColorEdit)(opt, "ceTime").EditValue = Color.Red
                                 Member(Of CheckBox)(opt, "chkPath").Checked = True
                                 save.PerformClick()
                                 Assert.True(Dialogs.Saw("Your display preferences have been updated."))
                                 ' The time colour is stored as its ARGB integer.
                                 Assert.Equal(CLng(Color.Red.ToArgb()), CLng(Data.Scalar("fone.vdb", "SELECT timeColor FROM settings")))

                                 ' Defaults puts the time colour back to ControlText and clears
                                 ' the bold-path tick, and it enables Save. It does not save them,
                                 ' so the list below still uses the saved colours.
                                 Member(Of Button)(opt, "btnDefaults").PerformClick()
                                 Assert.Equal(SystemColors.ControlText.ToArgb(), CType(Member(Of DevExpress.XtraEditors.ColorEdit)(opt, "ceTime").EditValue, Color).ToArgb())
                                 Assert.False(Member(Of CheckBox)(opt, "chkPath").Checked)
                                 Assert.True(save.Enabled)
                                 Member(Of Button)(opt, "btnClose2").PerformClick()
                             End Sub)
                   File.WriteAllText(Path.Combine(folder, "one.txt"), "x")
                   Assert.True(WaitUntil(Function() Rows(g).Length > 0))
                   Dim row As ListViewItem = Member(Of ListView)(Monitor(g), "lvActions").Items(0)
                   ' The row's text colour is the saved time colour. The path is bold and the
                   ' action is not, and the list background is the saved list colour.
                   Assert.Equal(Color.Red.ToArgb(), row.ForeColor.ToArgb())
                   Assert.True(row.SubItems(1).Font.Bold)
                   Assert.False(row.SubItems(2).Font.Bold)
                   Assert.Equal(Color.LightYellow.ToArgb(), Member(Of ListView)(Monitor(g), "lvActions").BackColor.ToArgb())
                   g.Dispose()
               End Sub)
    End Sub

    <Fact> Public Sub FirstRunLoggingWritesEachEventAndTheLogWindowListsAndClearsThem()
        Ui.Run(Sub()
                   Dim folder As String = NewFolder()
                   Dim g As FolderGuard = Start(True, folder)
                   ' The file names are single digits, so sorting the strings gives the same order
                   ' as 1 to 8.
                   Dim created() As String = Enumerable.Range(1, 8).Select(Function(i) Path.Combine(folder, i & ".txt") & " Created").ToArray()
                   For i As Integer = 1 To 8
                       File.WriteAllText(Path.Combine(folder, i & ".txt"), "x")
                   Next
                   ' All eight events must reach both the log table and the list before the log
                   ' window opens.
                   Assert.True(WaitUntil(Function() LogCount(Environment.UserName) = 8 AndAlso Rows(g).Length = 8))
                   Dim left As Integer
                   ' The log window's listed rows are returned along with how many rows were left
                   ' after clearing.
                   Dim listed() As String = LogWindow.ListedThenCleared(Sub() Ui.ClickItem(Monitor(g), "mViewLog"), 2, left)
                   ' Sorting makes the comparison independent of the order the window lists events
                   ' in.
                   Array.Sort(listed)
                   Assert.Equal(created, listed)
                   Assert.True(Dialogs.Saw("The logging information has been deleted."))
                   Assert.Equal(0, left)
                   Assert.Equal(0L, LogCount(Environment.UserName))
                   g.Dispose()
               End Sub)
    End Sub

    <Fact> Public Sub OptionsTurnsLoggingOnAndClearLogDeletesOnlyThisUsersRowsWhenAnsweredYes()
        Ui.Run(Sub()
                   Dim folder As String = NewFolder()
                   Dim g As FolderGuard = Start(False, folder)
                   InOptions(Sub() Ui.ClickItem(Monitor(g), "mShowOptions"),
                             Sub(opt As OptionsForm)
                                 Ui.ClickItem(opt, "btnLog")
                                 ' Clear Log stays disabled until logging is turned on.
                                 Assert.False(Member(Of Button)(opt, "btnClearLog").Enabled)
                                 Member(Of CheckBox)(opt, "chkLogging").Checked = True
                                 Member(Of Button)(opt, "btnSaveLog").PerformClick()
                                 Assert.True(Dialogs.Saw("Your updated logging preference has saved."))
                                 Member(Of Button)(opt, "btnClose3").PerformClick()
                             End Sub)
                   File.WriteAllText(Path.Combine(folder, "one.txt"), "x")
                   Assert.True(WaitUntil(Function() LogCount(Environment.UserName) > 0))
                   ' A row for another user is inserted directly, to show that clearing keeps it.
                   Data.Exec("fone.vdb", "INSERT INTO log VALUES ('someone-else', '/tmp/x', 'Created', '2024-03-01 09:00:00')")

                   InOptions(Sub() Ui.ClickItem(Monitor(g), "mShowOptions"),
                             Sub(opt As OptionsForm)
                                 Ui.ClickItem(opt, "btnLog")
                                 ' The Options Clear Log deletes this user's rows here with no
                                 ' answer registered, then disables itself.
                                 Member(Of Button)(opt, "btnClearLog").PerformClick()
                                 Assert.False(Member(Of Button)(opt, "btnClearLog").Enabled)
                                 Member(Of Button)(opt, "btnClose3").PerformClick()
                             End Sub)
                   Assert.Equal(0L, LogCount(Environment.UserName))
                   Assert.Equal(1L, LogCount("someone-else"))

                   Data.Exec("fone.vdb", "INSERT INTO log VALUES (@p0, '/tmp/x', 'Created', '2024-03-01 09:00:00')", Environment.UserName)
                   ' The menu's Clear Log asks first. Answered No, it keeps the row, and the
                   ' second click, with no No registered, deletes it.
                   Dialogs.Answer("clear the logging database", DialogResult.No)
                   Ui.ClickItem(Monitor(g), "mClearLog")
                   Assert.Equal(1L, LogCount(Environment.UserName))
                   Ui.ClickItem(Monitor(g), "mClearLog")
                   Assert.Equal(0L, LogCount(Environment.UserName))
                   Assert.Equal(1L, LogCount("someone-else"))
                   g.Dispose()
               End Sub)
    End Sub

    <Fact> Public Sub AFileCreatedAfterOptionsWasClosedTwiceIsListedAndLoggedOnce()
        Ui.Run(Sub()
                   Dim folder As String = NewFolder()
                   Dim g As FolderGuard = Start(True, folder)
                   For i As Integer = 1 To 2
                       ' Options is opened and closed twice, and each close replaces the monitor.
                       InOptions(Sub() Ui.ClickItem(Monitor(g), "mShowOptions"), Sub(opt As OptionsForm) Member(Of Button)(opt, "btnClose").PerformClick())
                   Next
                   File.WriteAllText(Path.Combine(folder, "one.txt"), "x")
                   Assert.True(WaitUntil(Function() Rows(g).Length > 0))
                   ' Pumping for 500 ms gives any second copy of the event time to arrive before
                   ' rows and log entries are counted.
                   Ui.Pump(500)
                   ' One row and one log entry mean only one watch handles the folder after the
                   ' two closes.
                   Assert.Equal(1, Rows(g).Length)
                   Assert.Equal(1L, LogCount(Environment.UserName))
                   g.Dispose()
               End Sub)
    End Sub

    <Fact> Public Sub AlwaysOnTopIsKeptDragMovesAndUnloadFromTheMenuEnds()
        Dim folder As String = NewFolder()
        Ui.Run(Sub()
                   Dim g As FolderGuard = Start(False, folder)
                   Dim mon As FolderMonitorForm = Monitor(g)
                   Ui.ClickItem(mon, "mAlwayOnTop")
                   Assert.True(mon.TopMost)
                   Dim before As Point = mon.Location
                   ' Dragging the title picture from (10,5) to (40,25) should move the window by
                   ' (30,20).
                   Ui.Drag(Member(Of PictureBox)(mon, "picTitle"), New Point(10, 5), New Point(40, 25))
                   Assert.Equal(New Point(before.X + 30, before.Y + 20), mon.Location)
                   ' Unloading from the monitor menu hides the tray icon and disposes the monitor.
                   Ui.ClickItem(mon, "mUnloadMonitor")
                   Assert.False(Member(Of NotifyIcon)(g, "NotifyIcon").Visible)
                   Assert.True(mon.IsDisposed)
               End Sub)
        ' A second start keeps the always-on-top choice: the window is top-most and its menu item
        ' is checked.
        Ui.Run(Sub()
                   Dim g As FolderGuard = Restart()
                   Assert.True(Monitor(g).TopMost)
                   Assert.True(Member(Of DevExpress.XtraBars.BarCheckItem)(Monitor(g), "mAlwayOnTop").Checked)
                   g.Dispose()
               End Sub)
    End Sub

    <Fact> Public Sub TrayShowMonitorBringsItBackAndTrayUnloadEnds()
        Ui.Run(Sub()
                   Dim g As FolderGuard = Start(False, NewFolder())
                   Dim first As FolderMonitorForm = Monitor(g)
                   Dim show As MenuItem = Member(Of MenuItem)(g, "mShowMonitor")
                   ' While the monitor is open, Show Monitor keeps the same instance. After it is
                   ' closed, Show Monitor makes a new one.
                   show.PerformClick()
                   Assert.Same(first, Monitor(g))
                   first.Close()
                   show.PerformClick()
                   Assert.NotSame(first, Monitor(g))
                   Assert.True(WaitUntil(Function() Monitor(g).Visible))
                   ' The tray's Unload hides the icon and disposes the current monitor.
                   Member(Of MenuItem)(g, "mUnload").PerformClick()
                   Assert.False(Member(Of NotifyIcon)(g, "NotifyIcon").Visible)
                   Assert.True(Monitor(g).IsDisposed)
               End Sub)
    End Sub

    <Fact> Public Sub WatchesFollowTheSubfolderChoiceAndAMissingFolderIsReported()
        Ui.Run(Sub()
                   Dim withSub As String = NewFolder(), withoutSub As String = NewFolder()
                   ' The missing path is under a watched folder but is never created, so starting
                   ' must report it.
                   Dim missing As String = Path.Combine(withSub, "missing")
                   Directory.CreateDirectory(Path.Combine(withSub, "inner"))
                   Directory.CreateDirectory(Path.Combine(withoutSub, "inner"))
                   Reset(False, withSub, withoutSub, missing)
                   ' Only the first folder watches its subfolders.
                   Data.Exec("fone.vdb", "UPDATE folders SET includeSubfolders = 1 WHERE path = @p0", withSub)
                   Dim g As FolderGuard = Restart()
                   ' The notice counts all three stored folders, the missing one included.
                   Assert.Equal("There are currently 3 folder guard watches in place. Showing monitor display.", Member(Of Form)(g, "notify").Text)
                   Assert.True(Dialogs.Saw(missing))
                   ' A file in the inner folder of the folder without subfolders must not be
                   ' listed. The one in the folder with subfolders must be.
                   File.WriteAllText(Path.Combine(withoutSub, "inner", "a.txt"), "x")
                   File.WriteAllText(Path.Combine(withSub, "inner", "b.txt"), "x")
                   Assert.True(WaitUntil(Function() Rows(g).Length = 1))
                   ' The pause lets a late event for the excluded file arrive before the final
                   ' check.
                   Ui.Pump(500)
                   Assert.Equal({Path.Combine(withSub, "inner", "b.txt") & " Created"}, Rows(g))
                   g.Dispose()
               End Sub)
    End Sub

    <Fact> Public Sub AnEndedDemoPeriodStopsTheMonitor()
        Ui.Run(Sub()
                   Reset(False, NewFolder())
                   ' Setting misc.testint to 31 makes the program report the end of the demo
                   ' period.
                   Data.Exec("fone.vdb", "UPDATE misc SET testint = 31")
                   Try
                       Dim g As New FolderGuard
                       Assert.True(WaitUntil(Function() Dialogs.Saw("You have reached the end of the demo period")))
                       Ui.Pump(500)
                       ' After that message the monitor is not shown.
                       Assert.False(Monitor(g).Visible)
                       g.Dispose()
                   Finally
                       ' The value is reset in Finally, so later starts are not stopped even if an
                       ' assertion fails.
                       Data.Exec("fone.vdb", "UPDATE misc SET testint = 0")
                   End Try
               End Sub)
    End Sub

    <Fact> Public Sub ToolsMenuOfTheMainProgramStartsFolderGuard()
        ' The main program's miFolderGuard menu item must start the guard executable. The process
        ' it started is then killed.
        Ui.Run(Sub() BossApp.StartedBy(BossApp.Start(), "miFolderGuard", "stBossFolderGuard.exe").Kill())
    End Sub
End Class
