Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' The Windows Firewall Log Information page (File &amp; System > Logging Information). The Windows folder is
''' SystemRoot in the registry (the page looks in the parent of its system32); TEMP is a folder of the test.
''' </summary>
Public Class LoggingInformationTests
    Inherits UiTest

    ''' <summary>
    ''' Four # lines and a blank line precede the rows. The field list names 17 fields, while the
    ''' grid shows 10 columns.
    ''' </summary>
    Private Const Header As String = "#Version: 1.5" & vbCrLf & "#Software: Microsoft Windows Firewall" & vbCrLf & "#Time Format: Local" & vbCrLf &
        "#Fields: date time action protocol src-ip dst-ip src-port dst-port size tcpflags tcpsyn tcpack tcpwin icmptype icmpcode info path" & vbCrLf & vbCrLf
    ''' <summary>
    ''' The first ten fields line up with the grid's columns; the remaining fields are not shown.
    ''' </summary>
    Private Const Dropped As String = "2026-12-01 10:15:22 DROP TCP 192.168.1.20 192.168.1.5 51234 445 48 S 1234 0 64240 - - - RECEIVE" & vbCrLf
    Private Const Opened As String = "2026-12-01 10:16:03 OPEN UDP 192.168.1.5 192.168.1.1 53001 53 - - - - - - - - SEND" & vbCrLf

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the constructor below gives every test fresh
    ''' folders.
    ''' </summary>
    Private windows, temp As String

    Public Sub New()
        Dim root As String = Path.Combine(Application.StartupPath, "firewall-log")
        ' The old tree is removed so a pfirewall.log left by an earlier test cannot be found by
        ' the tests that expect no log.
        If Directory.Exists(root) Then Directory.Delete(root, True)
        windows = Directory.CreateDirectory(Path.Combine(root, "Windows")).FullName
        temp = Directory.CreateDirectory(Path.Combine(root, "temp")).FullName
        ' Written before any page opens, because the page resolves the log's folder from this
        ' value.
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "SystemRoot", windows)
        ' TEMP is redirected so a test can check that reading the log leaves nothing in it.
        Environment.SetEnvironmentVariable("TEMP", temp)
    End Sub

    Private Shared Function OpenLogPage() As Control
        Return BossApp.OpenPage(BossApp.Start(), "File & System", "Logging Information", "Windows Firewall Log Information")
    End Function

    ''' <summary>
    ''' The grid's DataSource is cast directly; any source other than a DataTable throws
    ''' InvalidCastException.
    ''' </summary>
    Private Shared Function Shown(ByVal page As Control) As DataTable
        Return DirectCast(Member(Of DataGrid)(page, "dgFirewall").DataSource, DataTable)
    End Function

    <Fact> Public Sub ListsTheLogInTheWindowsFolderAndRefreshReadsItAgain()
        Ui.Run(Sub()
                   ' The log is written before OpenLogPage because the page reads it as it opens.
                   File.WriteAllText(Path.Combine(windows, "pfirewall.log"), Header & Dropped)
                   Dim page As Control = OpenLogPage()
                   Dim log As DataTable = Shown(page)
                   Assert.Equal({"Date", "Time", "Action", "Protocol", "Source-IP", "Destination-IP", "Source-Port", "Destination-Port", "Size", "Flags"},
                                log.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToArray())
                   Assert.Equal(1, log.Rows.Count)
                   ' Skip(2) passes over Date and Time, which hold dates rather than strings, so
                   ' the other eight values can be cast to String.
                   Assert.Equal({"DROP", "TCP", "192.168.1.20", "192.168.1.5", "51234", "445", "48", "S"}, log.Rows(0).ItemArray.Skip(2).Cast(Of String)().ToArray())
                   Assert.Equal(New Date(2026, 12, 1), log.Rows(0)("Date"))
                   ' The Time column holds a date value; only its TimeOfDay is compared with the
                   ' log's time.
                   Assert.Equal(New TimeSpan(10, 15, 22), CDate(log.Rows(0)("Time")).TimeOfDay)
                   Assert.False(Dialogs.Saw("unable to find"))
                   ' The empty TEMP folder shows the log was read in place, without a copy.
                   Assert.Empty(Directory.GetFiles(temp))

                   ' After the append, Refresh reads the file again, and the rows appear in file
                   ' order: DROP, then OPEN.
                   File.AppendAllText(Path.Combine(windows, "pfirewall.log"), Opened)
                   Member(Of Button)(page, "btnRefresh").PerformClick()
                   Assert.Equal({"DROP", "OPEN"}, Shown(page).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Action"))).ToArray())
               End Sub)
    End Sub

    <Fact> Public Sub WithoutTheLogAChosenLogFileIsListed()
        Ui.Run(Sub()
                   ' The chosen file sits in the test root, beside temp and outside the Windows
                   ' folder, so the page cannot find it on its own.
                   Dim chosen As String = Path.Combine(Path.GetDirectoryName(temp), "elsewhere.log")
                   File.WriteAllText(chosen, Header & Dropped & Opened)
                   ' The dialog's answer is queued before OpenLogPage because the dialog appears
                   ' while the page loads.
                   Dialogs.ChooseFile(chosen)
                   Dim log As DataTable = Shown(OpenLogPage())
                   Assert.True(Dialogs.Saw("unable to find the XP Firewall logfile"))
                   Assert.Equal({"DROP", "OPEN"}, log.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Action"))).ToArray())
               End Sub)
    End Sub

    <Fact> Public Sub WithoutTheLogCancellingTheDialogLeavesTheGridEmpty()
        Ui.Run(Sub()
                   ' Nothing stands for a cancelled dialog, so no file is read.
                   Dialogs.ChooseFile(Nothing)
                   Dim log As DataTable = Shown(OpenLogPage())
                   Assert.True(Dialogs.Saw("unable to find the XP Firewall logfile"))
                   Assert.True(Dialogs.Saw("By all appearances you could either not have found the logfile"))
                   Assert.Equal(0, log.Rows.Count)
               End Sub)
    End Sub
End Class
