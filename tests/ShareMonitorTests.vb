Imports System.Net
Imports System.Net.Sockets
Imports stNetConOne

''' <summary>
''' The Share Connection Monitor (stNetConOne.exe): its tray icon and notice, the list of connections to this
''' computer's file sharing, its options, log and window. A connection is made by listening on port 445 and
''' connecting to it.
''' </summary>
Public Class ShareMonitorTests
    Inherits UiTest

    ''' <summary>Starts the program from the shipped settings (refreshing every refresh seconds).</summary>
    Private Shared Function Start(Optional ByVal refresh As Integer = 5) As trayForm
        ' Puts the stored settings back to a known state before each start: window at 0,0, not
        ' topmost, logging off, and the given refresh bound as @p0 (Data.Command names the first
        ' value @p0). "left" is quoted because LEFT is an SQL keyword.
        Data.Exec("shrinfo.vdb", "UPDATE settings SET top = 0, ""left"" = 0, onTop = 0, doLogging = 0, refresh = @p0", refresh)
        ' Restart builds the tray as the program does, so the settings just written are the ones
        ' it reads.
        Return Restart()
    End Function

    ''' <summary>Starts the program as its Sub Main does; returns the tray once the monitor shows.</summary>
    Private Shared Function Restart() As trayForm
        ' Constructing the tray alone is expected to bring up the monitor. The wait polls the
        ' tray's "mon" field until it holds a visible MonitorForm, and the test fails if WaitUntil
        ' gives up.
        Dim tray As New trayForm
        Assert.True(WaitUntil(Function() Monitor(tray) IsNot Nothing AndAlso Monitor(tray).Visible))
        Return tray
    End Function

    ''' <summary>
    ''' Reads the tray's private "mon" field through Member. It can be Nothing before the monitor is
    ''' made, which the wait in Restart allows for.
    ''' </summary>
    Private Shared Function Monitor(ByVal tray As trayForm) As MonitorForm
        Return Member(Of MonitorForm)(tray, "mon")
    End Function

    ''' <summary>Stops the monitor's refresh and removes the tray icon, without ending the test's message loop.</summary>
    Private Shared Sub Quit(ByVal tray As trayForm)
        ' The System.Timers.Timer raises Elapsed on pool threads, so it is disposed first.
        ' Otherwise polls could go on running against a monitor whose tray is gone.
        Member(Of Timers.Timer)(Monitor(tray), "conTimer").Dispose()
        tray.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the steps while count connections to this computer's port 445 are open, as other computers'
    ''' would be (the test listens on the port and connects to it).
    ''' </summary>
    Private Shared Sub WithConnections(ByVal count As Integer, ByVal steps As Action)
        ' sockets collects the listener and both ends of every connection, so the Finally closes
        ' whatever was opened, even when Bind or Connect throws part way through.
        Dim listener As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
        Dim sockets As New List(Of Socket) From {listener}
        Try
            listener.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
            listener.Bind(New IPEndPoint(IPAddress.Loopback, 445))
            listener.Listen(count)
            ' Each pass opens one established pair, the client end and the accepted server end.
            ' With count 2, five sockets end up open: the listener plus two pairs.
            For i As Integer = 1 To count
                Dim client As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
                sockets.Add(client)
                client.Connect(IPAddress.Loopback, 445)
                sockets.Add(listener.Accept())
            Next
            ' steps runs only once every connection is established, so a start inside it counts
            ' exactly count of them.
            steps()
        Finally
            ' Closing every end means the monitor's next poll finds no connection, which the list
            ' test waits for.
            For Each s As Socket In sockets
                s.Close()
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Start runs inside WithConnections, so the notice shown at start counts the single open
    ''' connection and uses the singular wording.
    ''' </summary>
    <Fact> Public Sub StartShowsTheTrayIconAndTheNoticeOfOneConnectionThenTheMonitor()
        Ui.Run(Sub()
                   WithConnections(1, Sub()
                                          Dim tray As trayForm = Start()
                                          Assert.True(Member(Of NotifyIcon)(tray, "NotifyIcon").Visible)
                                          Dim notice As Form = Member(Of Form)(tray, "notify")
                                          Assert.True(notice.Visible)
                                          Assert.Equal("Share Connections Notice", Member(Of String)(notice, "Title"))
                                          Assert.Equal("There is currently 1 share connection to your computer. Showing monitor display.", notice.Text)
                                          Quit(tray)
                                      End Sub)
               End Sub)
    End Sub

    ''' <summary>
    ''' The notice is only checked right after a start. So one start runs with nothing open and a
    ''' second runs inside WithConnections(2) for the plural wording.
    ''' </summary>
    <Fact> Public Sub NoticeSaysWhenThereAreNoneOrSeveral()
        Ui.Run(Sub()
                   Dim tray As trayForm = Start()
                   Assert.Equal("There are no share connections to your computer at this time.", Member(Of Form)(tray, "notify").Text)
                   Quit(tray)
                   WithConnections(2, Sub()
                                          tray = Start()
                                          Assert.Equal("There are currently 2 share connections to your computer. Showing monitor display.", Member(Of Form)(tray, "notify").Text)
                                          Quit(tray)
                                      End Sub)
               End Sub)
    End Sub

    <Fact> Public Sub ListShowsEachConnectionAndRefreshesEveryRefreshSeconds()
        Ui.Run(Sub()
                   ' A refresh of 1 second keeps one poll well inside the 3000 ms waits below.
                   Dim tray As trayForm = Start(1)
                   Dim list As ListView = Member(Of ListView)(Monitor(tray), "lvCon")
                   ' Expects no connection to port 445 to be open before the test makes one.
                   Assert.Equal(0, list.Items.Count)
                   WithConnections(1, Sub()
                                          ' The second argument to WaitUntil is a timeout in
                                          ' milliseconds. The row appears only at the next poll,
                                          ' not at once.
                                          Assert.True(WaitUntil(Function() list.Items.Count = 1, 3000))
                                          Dim row As ListViewItem = list.Items(0)
                                          Assert.Equal("127.0.0.1", row.Text)
                                          ' The port column may show the service name or the bare
                                          ' number, so either is accepted.
                                          Assert.Contains(row.SubItems(1).Text, {"microsoft-ds", "445"})
                                          Assert.Equal(Environment.UserName, row.SubItems(2).Text)
                                      End Sub)
                   ' Once WithConnections has closed its sockets, a later poll must empty the list
                   ' again.
                   Assert.True(WaitUntil(Function() list.Items.Count = 0, 3000))
                   Quit(tray)
               End Sub)
    End Sub

    <Fact> Public Sub OptionsAreKeptForTheNextStartAndLoggingWritesEachPoll()
        Ui.Run(Sub()
                   ' Clears the log so the count below only sees rows written during this test.
                   Data.Exec("shrinfo.vdb", "DELETE FROM logging")
                   WithConnections(1, Sub()
                                          Dim tray As trayForm = Start()
                                          Dim mon As MonitorForm = Monitor(tray)
                                          ' Options grows the window to optionHeight; btnClose
                                          ' later shrinks it back to baseHeight.
                                          Ui.ClickItem(mon, "mOptions")
                                          Assert.Equal(MonitorForm.optionHeight, mon.Height)
                                          ' The menu item and the chkOnTop box are expected to
                                          ' stay in step with TopMost.
                                          Ui.ClickItem(mon, "mOnTop")
                                          Assert.True(mon.TopMost)
                                          Assert.True(Member(Of CheckBox)(mon, "chkOnTop").Checked)
                                          Dim refresh As DevExpress.XtraEditors.SpinEdit = Member(Of DevExpress.XtraEditors.SpinEdit)(mon, "seRefresh")
                                          ' Types into the SpinEdit's inner TextBox, then raises
                                          ' the protected OnLostFocus through reflection so the
                                          ' typed text is taken in. 70 is stored as 60, as the
                                          ' assertion that follows expects.
                                          refresh.Controls.OfType(Of TextBox)().Single().Text = "70"
                                          GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(refresh, {EventArgs.Empty})
                                          ' SQLite integers come back as Long, hence 60L.
                                          Assert.Equal(60L, Data.Scalar("shrinfo.vdb", "SELECT refresh FROM settings"))
                                          refresh.EditValue = 1
                                          ' One second of refresh becomes an Interval of 1000 ms,
                                          ' held as a Double.
                                          Assert.Equal(1000.0, Member(Of Timers.Timer)(mon, "conTimer").Interval)
                                          Member(Of CheckBox)(mon, "chkLogging").Checked = True
                                          Assert.True(WaitUntil(Function() CLng(Data.Scalar("shrinfo.vdb", "SELECT COUNT(*) FROM logging WHERE ComputerName = '127.0.0.1'")) >= 2, 5000))
                                          Member(Of Button)(mon, "btnClose").PerformClick()
                                          Assert.Equal(MonitorForm.baseHeight, mon.Height)
                                          Quit(tray)

                                          ' Restart, not Start, keeps the settings saved above.
                                          ' The checks after it show what persisted: topmost,
                                          ' refresh 1 and logging on.
                                          tray = Restart()
                                          mon = Monitor(tray)
                                          Assert.True(mon.TopMost)
                                          Assert.True(Member(Of DevExpress.XtraBars.BarCheckItem)(mon, "mOnTop").Checked)
                                          ' The expected value is a Decimal, so this only passes
                                          ' when the edit holds a Decimal 1, not an Integer.
                                          Assert.Equal(1D, Member(Of DevExpress.XtraEditors.SpinEdit)(mon, "seRefresh").EditValue)
                                          Assert.True(Member(Of CheckBox)(mon, "chkLogging").Checked)
                                          Quit(tray)
                                      End Sub)
               End Sub)
    End Sub

    <Fact> Public Sub ViewLogListsTheRowsByDateAndClearLogDeletesThemAfterTheQuestion()
        Ui.Run(Sub()
                   Data.Exec("shrinfo.vdb", "DELETE FROM logging")
                   ' The two rows are inserted latest first, so the listing below has to sort them
                   ' to put the earlier one first.
                   Data.Exec("shrinfo.vdb", "INSERT INTO logging VALUES ('2024-03-02 14:30:00', 'pc-two', 'microsoft-ds', 'ann'), ('2024-03-01 09:00:00', 'pc-one', 'netbios-ssn', 'bob')")
                   Dim tray As trayForm = Start()
                   Dim mon As MonitorForm = Monitor(tray)
                   Dim left As Integer
                   ' left receives a count from the log window that is checked to be 0, next to
                   ' the table's own count.
                   Dim listed() As String = LogWindow.ListedThenCleared(Sub() Ui.ClickItem(mon, "mViewLog"), 0, left)
                   ' Expected lines are built with the current culture's short date and time, so
                   ' the comparison holds under any locale.
                   Dim one As New Date(2024, 3, 1, 9, 0, 0), two As New Date(2024, 3, 2, 14, 30, 0)
                   Assert.Equal({one.ToShortDateString() & " " & one.ToShortTimeString() & " pc-one netbios-ssn bob",
                                 two.ToShortDateString() & " " & two.ToShortTimeString() & " pc-two microsoft-ds ann"}, listed)
                   Assert.True(Dialogs.Saw("clear the logging database of all records"))
                   Assert.Equal(0, left)
                   Assert.Equal(0L, CLng(Data.Scalar("shrinfo.vdb", "SELECT COUNT(*) FROM logging")))

                   Data.Exec("shrinfo.vdb", "INSERT INTO logging VALUES ('2024-03-01 09:00:00', 'pc-one', 'netbios-ssn', 'bob')")
                   ' Answering No must keep the row. The second click goes unanswered, so Dialogs
                   ' presses the first button, which deletes the row and brings up the
                   ' confirmation.
                   Dialogs.Answer("clear the logging database", DialogResult.No)
                   Ui.ClickItem(mon, "mClearLog")
                   Assert.Equal(1L, CLng(Data.Scalar("shrinfo.vdb", "SELECT COUNT(*) FROM logging")))
                   Ui.ClickItem(mon, "mClearLog")
                   Assert.True(Dialogs.Saw("All logging records have been deleted."))
                   Assert.Equal(0L, CLng(Data.Scalar("shrinfo.vdb", "SELECT COUNT(*) FROM logging")))
                   Quit(tray)
               End Sub)
    End Sub

    <Fact> Public Sub DragThenUnloadFromTheMenuKeepsThePositionAndEnds()
        ' placed sits outside both Ui.Run calls so the second run, a fresh start, can compare
        ' against it.
        Dim placed As Point
        Ui.Run(Sub()
                   Dim tray As trayForm = Start()
                   Dim mon As MonitorForm = Monitor(tray)
                   Dim before As Point = mon.Location
                   ' Dragging the title picture from (10,5) to (40,25) should move the window by
                   ' the same offset, 30 right and 20 down.
                   Ui.Drag(Member(Of PictureBox)(mon, "picTitle"), New Point(10, 5), New Point(40, 25))
                   placed = New Point(before.X + 30, before.Y + 20)
                   Assert.Equal(placed, mon.Location)
                   Ui.ClickItem(mon, "mUnloadMonitor")
                   Assert.False(Member(Of NotifyIcon)(tray, "NotifyIcon").Visible)
                   Assert.True(mon.IsDisposed)
                   ' Unloading stores the position; the top column holds Y, read back as Long.
                   Assert.Equal(CLng(placed.Y), CLng(Data.Scalar("shrinfo.vdb", "SELECT top FROM settings")))
               End Sub)
        Ui.Run(Sub()
                   ' Restart, not Start, so the saved top and left are not reset to 0.
                   Dim tray As trayForm = Restart()
                   Assert.Equal(placed, Monitor(tray).Location)
                   Quit(tray)
               End Sub)
    End Sub

    <Fact> Public Sub TrayShowMonitorBringsItBackAndTrayUnloadEnds()
        Ui.Run(Sub()
                   Dim tray As trayForm = Start()
                   Dim first As MonitorForm = Monitor(tray)
                   Dim show As MenuItem = Member(Of MenuItem)(tray, "mShowMonitor")
                   ' While the monitor is showing, Show Monitor reuses the same instance rather
                   ' than making another.
                   show.PerformClick()
                   Assert.Same(first, Monitor(tray))
                   ' The timer is disposed before Close so no poll runs against the closed form.
                   Member(Of Timers.Timer)(first, "conTimer").Dispose()
                   first.Close()
                   ' After the monitor was closed, Show Monitor has to make a new MonitorForm.
                   show.PerformClick()
                   Assert.NotSame(first, Monitor(tray))
                   Assert.True(WaitUntil(Function() Monitor(tray).Visible))
                   Member(Of Timers.Timer)(Monitor(tray), "conTimer").Dispose()
                   Member(Of MenuItem)(tray, "mUnload").PerformClick()
                   Assert.False(Member(Of NotifyIcon)(tray, "NotifyIcon").Visible)
                   Assert.True(Monitor(tray).IsDisposed)
               End Sub)
    End Sub

    <Fact> Public Sub AnEndedDemoPeriodStopsTheMonitor()
        Ui.Run(Sub()
                   ' The test relies on testint set to 31 to make the program report the end of
                   ' the demo. The Finally puts 0 back so later tests start normally.
                   Data.Exec("shrinfo.vdb", "UPDATE misc SET testint = 31")
                   Try
                       ' The tray is built directly, not through Restart, because the monitor must
                       ' never become visible and Restart's wait would fail.
                       Dim tray As New trayForm
                       Assert.True(WaitUntil(Function() Dialogs.Saw("You have reached the end of the demo period")))
                       ' Gives the program half a second to act on the message before checking
                       ' that the monitor stays hidden.
                       Ui.Pump(500)
                       Assert.False(Monitor(tray).Visible)
                       Quit(tray)
                   Finally
                       Data.Exec("shrinfo.vdb", "UPDATE misc SET testint = 0")
                   End Try
               End Sub)
    End Sub

    <Fact> Public Sub ToolsMenuOfTheMainProgramStartsTheMonitor()
        Ui.Run(Sub()
                   Dim f As Bossman.BossmanForm = BossApp.Start()
                   ' StartedBy waits for a new process whose command line holds stNetConOne.exe
                   ' and checks it still runs after three seconds. Kill ends it, since nothing
                   ' else will.
                   BossApp.StartedBy(f, "miShareMonitor", "stNetConOne.exe").Kill()
               End Sub)
    End Sub
End Class
