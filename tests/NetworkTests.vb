Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Xml.Linq

''' <summary>
''' The Network pages: IP Resolver, NetStat Information, Performance, PING This and Domain WhoIs. They use only
''' this machine: its names and counters, the loopback adapter, ping of 127.0.0.1 and the WHOIS stand-in on
''' 127.0.0.1 (the program's setting WhoIsServer).
''' </summary>
Public Class NetworkTests
    Inherits UiTest

    Private Shared Function OpenNetworkPage(ByVal heading As String) As Control
        ' Starts the application and opens a page of the Network group by its heading.
        Return BossApp.OpenPage(BossApp.Start(), "Network", heading)
    End Function

    Private Shared Sub LookUp(ByVal page As Control, ByVal address As String)
        ' Sets the address, then clicks Lookup, which the text has just enabled.
        Member(Of TextBox)(page, "teAddress").Text = address
        Member(Of Button)(page, "btnLookup").PerformClick()
    End Sub

    Private Shared Function NewFolder() As String
        ' A unique folder under the system temporary path for saved results and exports.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "network-" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>Save writes the page's results to a .txt and opens it (preview answered Yes); Copy puts them on the clipboard.</summary>
    Private Shared Sub SavesAndCopies(ByVal page As Control, ByVal results As String, ByVal what As String)
        Dim saved As String = Path.Combine(NewFolder(), "results.txt")
        ' The file answer is queued before the Save click. The preview prompt is left unanswered,
        ' which here counts as Yes, so the click must open exactly the saved file.
        Dialogs.ChooseFile(saved)
        Assert.Equal({saved}, Opener.Opened(1, Sub() Ui.ClickItem(page, "tbText")))
        Assert.Equal(results, File.ReadAllText(saved))
        Ui.ClickItem(page, "tbClipboard")
        Assert.True(Dialogs.Saw(what & " information has been copied to the Windows clipboard."))
        ' The clipboard must hold the same text the file got, the page's results unchanged.
        Assert.Equal(results, Clipboard.GetText())
    End Sub

    ''' <summary>The counters of a protocol line of /proc/net/snmp ("Udp", "Icmp"...), by name.</summary>
    Private Shared Function Snmp(ByVal protocol As String, ByVal name As String) As Long
        ' /proc/net/snmp gives each protocol two lines: names, then values. Matching on "Icmp: "
        ' with its space leaves out the "IcmpMsg:" lines.
        Dim lines() As String = File.ReadAllLines("/proc/net/snmp").Where(Function(l) l.StartsWith(protocol & ": ")).ToArray()
        ' The protocol prefix is field 0 in both lines, so a name's index in the header is its
        ' value's index. With "Udp: InDatagrams NoPorts" over "Udp: 12 3", InDatagrams is index 1
        ' and returns 12.
        Return CLng(lines(1).Split(" "c)(Array.IndexOf(lines(0).Split(" "c), name)))
    End Function

    Private Shared Function Row(ByVal grid As DataGridView, ByVal parameter As String) As DataGridViewRow
        ' Finds the row by its first cell. First throws when the parameter is not shown.
        Return grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = parameter)
    End Function

    <Fact> Public Sub IPResolverListsAddressesOfANameAndTheNameOfAnAddress()
        Ui.Run(Sub()
                   Dim page As Control = OpenNetworkPage("IP Resolver")
                   Dim info As RichTextBox = Member(Of RichTextBox)(page, "meInfo")
                   LookUp(page, "localhost")
                   Assert.Contains("IP Address: 127.0.0.1", info.Lines)
                   LookUp(page, "127.0.0.1")
                   ' A reverse lookup may show the name alone or as an alias line, so either form
                   ' passes.
                   Assert.Contains(info.Lines, Function(l) l = "localhost" OrElse l.StartsWith("IP Alias: localhost"))
                   Assert.EndsWith("- IP Resolver", info.Text.TrimEnd())
                   SavesAndCopies(page, info.Text, "IP Resolver")
               End Sub)
    End Sub

    <Fact> Public Sub IPResolverSaveCancelledWritesNothingAndPreviewDeclinedOpensNothing()
        Ui.Run(Sub()
                   Dim page As Control = OpenNetworkPage("IP Resolver")
                   LookUp(page, "localhost")
                   Dim saved As String = Path.Combine(NewFolder(), "results.txt")
                   ' Nothing cancels the file dialog. The click must then open nothing and claim
                   ' no save.
                   Dialogs.ChooseFile(Nothing)
                   Assert.Empty(Opener.Opened(0, Sub() Ui.ClickItem(page, "tbText")))
                   Assert.False(Dialogs.Saw("has been saved"))
                   Dialogs.ChooseFile(saved)
                   ' Declining the preview still writes the file, but nothing is opened.
                   Dialogs.Answer("preview", DialogResult.No)
                   Assert.Empty(Opener.Opened(0, Sub() Ui.ClickItem(page, "tbText")))
                   Assert.Equal(Member(Of RichTextBox)(page, "meInfo").Text, File.ReadAllText(saved))
               End Sub)
    End Sub

    <Fact> Public Sub LookupButtonsWaitForAnAddress()
        Ui.Run(Sub()
                   Dim f As Form = BossApp.Start()
                   For Each heading As String In {"IP Resolver", "PING This", "Domain WhoIs"}
                       Dim page As Control = BossApp.OpenPage(f, "Network", heading)
                       Dim lookup As Button = Member(Of Button)(page, "btnLookup")
                       ' Each lookup page starts with an empty address, so its button starts off
                       ' and follows the text as it is typed and cleared.
                       Assert.False(lookup.Enabled)
                       Member(Of TextBox)(page, "teAddress").Text = "localhost"
                       Assert.True(lookup.Enabled)
                       Member(Of TextBox)(page, "teAddress").Text = ""
                       Assert.False(lookup.Enabled)
                   Next
               End Sub)
    End Sub

    <Fact> Public Sub NetStatShowsThisMachinesStatisticsAndExportsThem()
        Ui.Run(Sub()
                   Dim page As Control = OpenNetworkPage("NetStat Information")
                   Dim grid As DataGridView = Member(Of DataGridView)(page, "grdItems")
                   Dim stat As ComboBox = Member(Of ComboBox)(page, "cboStat")
                   Dim load As Button = Member(Of Button)(page, "btnLog")

                   ' Index 0 is the IP view, 1 TCP, 2 UDP and 3 ICMP, judging by the headers and
                   ' the parameters asserted for each.
                   stat.SelectedIndex = 0
                   load.PerformClick()
                   Assert.Equal({"IP Parameter", "Value"}, grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText).ToArray())
                   Assert.Equal(File.ReadAllText("/proc/sys/net/ipv4/ip_default_ttl").Trim(), Row(grid, "Default TTL").Cells(1).Value)
                   ' /proc/net/route has one header line, so routes are its lines minus one.
                   Assert.Equal(CStr(File.ReadAllLines("/proc/net/route").Length - 1), Row(grid, "Routes").Cells(1).Value)
                   Assert.Equal(CStr(Directory.GetFileSystemEntries("/sys/class/net").Length), Row(grid, "Interfaces").Cells(1).Value)

                   stat.SelectedIndex = 1
                   load.PerformClick()
                   ' The TCP view shows "Variable" where the maximum number of connections is not
                   ' fixed.
                   Assert.Equal("Variable", Row(grid, "Maximum Connections").Cells(1).Value)
                   Assert.Equal(CStr(Snmp("Tcp", "RtoMax")), Row(grid, "Max. Retransmission Time-out").Cells(1).Value)

                   ' One datagram to port 9 on loopback makes the UDP out counter at least 1
                   ' before the view is loaded.
                   Using udp As New UdpClient()
                       udp.Send(New Byte(9) {}, 10, "127.0.0.1", 9)
                   End Using
                   Dim before As Long = Snmp("Udp", "OutDatagrams")
                   stat.SelectedIndex = 2
                   load.PerformClick()
                   Dim sent As Long = CLng(Row(grid, "Datagrams Out").Cells(1).Value)
                   ' The shown count must lie between the counter read before loading and one read
                   ' after, as more datagrams may go out in between.
                   Assert.InRange(sent, Math.Max(before, 1), Snmp("Udp", "OutDatagrams"))

                   before = Snmp("Icmp", "OutMsgs")
                   stat.SelectedIndex = 3
                   load.PerformClick()
                   Assert.Equal({"ICMP Parameter", "IN Value", "OUT Value"}, grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText).ToArray())
                   ' The IN and OUT values sit in two columns. The OUT messages are bounded by
                   ' counter readings taken before and after loading.
                   Assert.InRange(CLng(Row(grid, "Messages").Cells(2).Value), before, Snmp("Icmp", "OutMsgs"))

                   ' Exports the grid in four formats, text, HTML, Excel and XML, into one folder.
                   ' The files come back in the order given.
                   Dim files() As String = Opener.Exported(page, NewFolder(), "tbText.txt", "pmiHtml.html", "tbExcel.xls", "pmiXml.xml")
                   Dim redirects As String = CStr(Row(grid, "Redirects").Cells(2).Value)
                   ' The text export aligns columns with spaces, so the Redirects line must end
                   ' with its OUT value.
                   Assert.Matches("(?m)^Redirects +\d+ +" & redirects & "$", File.ReadAllText(files(0)))
                   Assert.Contains("<th>OUT Value</th>", File.ReadAllText(files(1)))
                   Assert.Contains(">Destination Unreachable<", File.ReadAllText(files(2)))
                   Dim xmlRow As XElement = XDocument.Load(files(3)).Root.Elements("Row").First(Function(r) r.Element("colOne").Value = "Redirects")
                   ' In the XML each row keeps its cells as colOne, colTwo, colThree, so colThree
                   ' is the OUT value.
                   Assert.Equal(redirects, xmlRow.Element("colThree").Value)

                   stat.SelectedIndex = 0
                   load.PerformClick()
                   ' Going back to the IP view rebuilds the columns: the ICMP view's three headers
                   ' give way to two.
                   Assert.Equal({"IP Parameter", "Value"}, grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText).ToArray())
               End Sub)
    End Sub

    <Fact> Public Sub PerformanceListsTheAdaptersAndGraphsTheirTrafficEachSecond()
        Ui.Run(Sub()
                   Dim page As Control = OpenNetworkPage("Performance")
                   Dim adapters As ListBox = Member(Of ListBox)(page, "lvAdapters")
                   ' Adapters load after the page opens, so the test waits up to five seconds for
                   ' the list.
                   Assert.True(WaitUntil(Function() adapters.Items.Count > 0, 5000))
                   ' The first two lines of /proc/net/dev are headers. Each adapter line starts
                   ' with its name before the colon.
                   Dim names() As String = File.ReadAllLines("/proc/net/dev").Skip(2).Select(Function(l) l.Split(":"c)(0).Trim()).ToArray()
                   Assert.Equal(names.OrderBy(Function(n) n), adapters.Items.Cast(Of Object)().Select(Function(a) a.ToString()).OrderBy(Function(n) n))
                   ' Loopback is picked so the transfer below shows up on the selected adapter.
                   adapters.SelectedIndex = adapters.Items.Cast(Of Object)().ToList().FindIndex(Function(a) a.ToString() = "lo")

                   ' 300 KB through the loopback adapter: received and sent there.
                   Dim listener As New TcpListener(IPAddress.Loopback, 0)
                   listener.Start()
                   Using client As New TcpClient("127.0.0.1", CType(listener.LocalEndpoint, IPEndPoint).Port), peer As TcpClient = listener.AcceptTcpClient()
                       ' 307200 bytes is 300 KB of 1024 bytes.
                       client.GetStream().Write(New Byte(307199) {}, 0, 307200)
                       Dim buffer(65535) As Byte, got As Integer
                       ' Reading until every byte has arrived ensures the whole transfer crossed
                       ' loopback before the labels are checked.
                       Do While got < 307200
                           got += peer.GetStream().Read(buffer, 0, buffer.Length)
                       Loop
                   End Using
                   listener.Stop()
                   Dim received As Label = Member(Of Label)(page, "lReceived")
                   ' On loopback each byte is both sent and received, so both totals reach 300.
                   ' Val reads the number at the start of each label.
                   Assert.True(WaitUntil(Function() Val(received.Text) >= 300 AndAlso Val(Member(Of Label)(page, "lSent").Text) >= 300, 5000), received.Text)
                   Assert.EndsWith(" KBPS", Member(Of Label)(page, "lDownload").Text)
                   Dim download As Object = Member(Of Object)(page, "mByteLine3")
                   ' The download series must have graphed close to the 300 KB sent, with some
                   ' slack below.
                   Assert.InRange(CType(download.Values, List(Of Double)).Sum(), 290, Double.MaxValue)

                   ' Ticks come faster: each series keeps the last 25 points. (The page never stops its timer.)
                   Dim timer As System.Timers.Timer = Member(Of System.Timers.Timer)(page, "netTimer")
                   timer.Interval = 20
                   ' Over 30 ticks is more than enough to fill a 25-point series. The wait allows
                   ' 20 seconds.
                   Assert.True(WaitUntil(Function() Member(Of Integer)(page, "mByteCounter") > 30, 20000))
                   ' The timer is stopped so the point counts stay fixed while they are read.
                   timer.Stop()
                   For Each line As String In {"mByteLine1", "mByteLine2", "mByteLine3", "mByteLine4"}
                       ' Every one of the four series holds the last 25 points.
                       Assert.Equal(25, Member(Of Object)(page, line).Values.Count)
                   Next
               End Sub)
    End Sub

    <Fact> Public Sub PingThisShowsPingsOutputForFourEchoes()
        Ui.Run(Sub()
                   Dim page As Control = OpenNetworkPage("PING This")
                   Dim info As TextBox = Member(Of TextBox)(page, "meInfo")
                   LookUp(page, "127.0.0.1")
                   ' Ping's summary line shows the run finished. The wait allows 15 seconds for
                   ' the four echoes.
                   Assert.True(WaitUntil(Function() info.Text.Contains("packets transmitted"), 15000), info.Text)
                   Assert.Equal(4, info.Lines.Count(Function(l) l.StartsWith("64 bytes from 127.0.0.1")))
                   Assert.Contains("4 received", info.Text)
                   SavesAndCopies(page, info.Text, "Ping")
               End Sub)
    End Sub

    <Fact> Public Sub DomainWhoIsShowsTheRecordFromTheConfiguredServer()
        Dim server As Process = Nothing
        Try
            Ui.Run(Sub()
                       server = StartWhoisServer()
                       Dim page As Control = OpenNetworkPage("Domain WhoIs")
                       Dim info As RichTextBox = Member(Of RichTextBox)(page, "meInfo")
                       LookUp(page, "www.example.test")
                       Assert.Equal("example.test", Member(Of TextBox)(page, "teAddress").Text)
                       Assert.Contains("Using the WhoIs server at: 127.0.0.1", info.Lines)
                       Dim record As IEnumerable(Of String) = File.ReadAllLines(Path.Combine(Application.StartupPath, "WhoisRecords.txt")).SkipWhile(Function(l) l <> "Domain Name: example.test").TakeWhile(Function(l) l <> "")
                       ' Lines are joined with vbLf on both sides, so the record and its trailing
                       ' credit are compared as one block, whatever the line endings.
                       Assert.Contains(String.Join(vbLf, record.Concat({"", "Results courtesy of"})), String.Join(vbLf, info.Lines))
                       SavesAndCopies(page, info.Text, "WhoIs")

                       ' An answer that comes in two parts, the second a moment later, is shown whole.
                       server.Kill()
                       server.WaitForExit()
                       ' Cleared so the Finally block does not kill it a second time.
                       server = Nothing
                       Dim listener As New TcpListener(IPAddress.Loopback, 43)
                       listener.Start()
                       Dim answer As Task = Task.Run(Sub()
                                                         Using client As TcpClient = listener.AcceptTcpClient(), writer As New StreamWriter(client.GetStream())
                                                             Dim query As String = New StreamReader(client.GetStream()).ReadLine()
                                                             ' Echoes the query in the first part and flushes it
                                                             ' at once. The second part is sent half a second
                                                             ' later.
                                                             writer.Write("Domain Name: " & query & vbCrLf)
                                                             writer.Flush()
                                                             Threading.Thread.Sleep(500)
                                                             ' Disposing the writer flushes this line and closes
                                                             ' the connection, which ends the answer.
                                                             writer.Write("Registrar: Later" & vbCrLf)
                                                         End Using
                                                     End Sub)
                       LookUp(page, "slow.test")
                       listener.Stop()
                       ' Waiting on the task brings up any error the server side raised.
                       answer.Wait()
                       Assert.Contains("Domain Name: slow.test", info.Lines)
                       Assert.Contains("Registrar: Later", info.Lines)
                   End Sub)
        Finally
            If server IsNot Nothing Then server.Kill()
        End Try
    End Sub

    ''' <summary>Starts the WHOIS stand-in of the program's folder, unless a server already answers on 127.0.0.1:43.</summary>
    Private Shared Function StartWhoisServer() As Process
        ' The probe only needs a connection to succeed. A refused connection raises
        ' SocketException and counts as no server.
        Dim answers As Func(Of Boolean) = Function()
                                              Try
                                                  Using c As New TcpClient("127.0.0.1", 43)
                                                  End Using
                                                  Return True
                                              Catch ex As SocketException
                                                  Return False
                                              End Try
                                          End Function
        If answers() Then Return Nothing
        Dim server As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "WhoisServer.exe") & """") With {.UseShellExecute = False})
        ' Waits until the new server accepts connections on port 43, so the lookups that follow
        ' can reach it.
        Assert.True(WaitUntil(answers))
        Return server
    End Function
End Class
