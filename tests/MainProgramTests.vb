Imports System.IO

''' <summary>The main window: its start behind the licence check, the section tree, its pages and menus.</summary>
Public Class MainProgramTests
    Inherits UiTest

    <Fact> Public Sub StartRefusesTheKeyAndRunsAsATrialCentredUntilPlaced()
        Ui.Run(Sub()
                   ' With programTop set to 0, the start below is expected to centre the form.
                   Data.Exec("boss.vdb", "UPDATE settings SET programTop = 0")
                   Dim f As Bossman.BossmanForm = BossApp.Start()
                   ' The made-up key is refused, which leaves the program in trial mode.
                   Assert.True(Dialogs.Saw("""" & BossApp.MadeUpKey & """ is not a valid licence key"))
                   Dim trial As String = Dialogs.Messages.Find(Function(m) m.StartsWith("You are on day "))
                   ' The day number is the fifth word. In "You are on day 7 of ..." the words 0 to
                   ' 4 are You, are, on, day, 7. The full sentence is then rebuilt from that
                   ' number to check the rest of the text.
                   Dim day As Integer = CInt(trial.Split(" "c)(4))
                   Assert.Equal(String.Format("You are on day {0} of your 30 day evaluation.", day), trial)
                   ' Both sides go through CLng, so the database's integer type does not matter.
                   ' The stored testint must equal the day shown.
                   Assert.Equal(CLng(day), CLng(Data.Scalar("boss.vdb", "SELECT testint FROM misc")))
                   Assert.EndsWith(" - DEMO Version", f.Text)
                   Assert.Equal(FormStartPosition.CenterScreen, f.StartPosition)
               End Sub)
    End Sub

    <Fact> Public Sub CloseKeepsTheBoundsForTheNextStart()
        Ui.Run(Sub()
                   Dim f As Bossman.BossmanForm = BossApp.Start()
                   ' Top 50 and width 700 are checked in settings after Close. The next Start must
                   ' restore all four values.
                   f.Bounds = New Rectangle(40, 50, 700, 520)
                   f.Close()
                   Assert.Equal(50L, CLng(Data.Scalar("boss.vdb", "SELECT programTop FROM settings")))
                   Assert.Equal(700L, CLng(Data.Scalar("boss.vdb", "SELECT programWidth FROM settings")))
                   f = BossApp.Start()
                   Assert.Equal(New Rectangle(40, 50, 700, 520), f.Bounds)
               End Sub)
    End Sub

    <Fact> Public Sub TreeLoadsAPluginHeadingAndReportsAMissingOne()
        Ui.Run(Sub()
                   Dim f As Bossman.BossmanForm = BossApp.Start()
                   ' The first root node of the section tree has eight child sections.
                   Assert.Equal(8, Member(Of TreeView)(f, "tvMainSections").Nodes(0).Nodes.Count)
                   Dim options As TreeNode = BossApp.Node(f, "BOSS Options")
                   Assert.Equal({"Plugin Information"}, options.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                   BossApp.Node(f, "Information", "Hardware Information")
                   ' Opening Hardware Information reports a LoadPropertyPages message, yet the
                   ' form stays visible. The joined messages become the failure text if the
                   ' message is missing.
                   Assert.True(Dialogs.Saw("LoadPropertyPages"), String.Join(" | ", Dialogs.Messages))
                   Assert.True(f.Visible)
               End Sub)
    End Sub

    <Fact> Public Sub PluginInformationPageListsEveryPluginWithItsVersion()
        Ui.Run(Sub()
                   Dim f As Bossman.BossmanForm = BossApp.Start()
                   Dim page As Control = BossApp.OpenPage(f, "BOSS Options", "Plugin Information")
                   Dim list As ListView = Member(Of ListView)(page, "lvListing")
                   ' Each .dll in the Plugins folder must give exactly one row. SubItems(1)
                   ' carries the file's product version.
                   Dim dlls() As String = Directory.GetFiles(Path.Combine(Application.StartupPath, "Plugins"), "*.dll")
                   Assert.Equal(dlls.Length, list.Items.Count)
                   Dim first As ListViewItem = list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Options.dll")
                   Assert.Equal(FileVersionInfo.GetVersionInfo(Path.Combine(Application.StartupPath, "Plugins", "Options.dll")).ProductVersion, first.SubItems(1).Text)
               End Sub)
    End Sub

    <Fact> Public Sub WelcomePanelShowsTheServiceAndPluginChecks()
        Ui.Run(Sub()
                   Dim f As Bossman.BossmanForm = BossApp.Start()
                   Assert.Equal("Service Enabled", Member(Of Label)(f, "lWmiStatus").Text)
                   Assert.Equal("Required plugins available.", Member(Of Label)(f, "lPluginCount").Text)
                   Assert.True(Member(Of Panel)(f, "pnlWelcome").Visible)
               End Sub)
    End Sub

    <Fact> Public Sub HelpAndAboutShowTheirWindows()
        Ui.Run(Sub()
                   Dim f As Bossman.BossmanForm = BossApp.Start()
                   Ui.ClickItem(f, "miHelp")
                   Assert.True(Dialogs.Saw("help is available in each of the section"))

                   Dim version As String = Nothing
                   Dim panels As New List(Of String)
                   Dim opened() As String = Nothing
                   ' The handler is registered before miAbout is clicked so it runs when the About
                   ' window shows. It returns False for any other form, and it closes the About
                   ' window itself.
                   Dialogs.Handle(Function(about As Form)
                                      If about.GetType().Name <> "AboutBoss" Then Return False
                                      version = Member(Of Label)(about, "lVersion").Text
                                      Dim credits As TreeView = Member(Of TreeView)(about, "tvCredits")
                                      ' The root credit node and its direct children are selected
                                      ' in turn, and the visible panels are recorded after each
                                      ' selection. The expected list means these four panels were
                                      ' seen once each, in this order.
                                      Dim nodes As New List(Of TreeNode) From {credits.Nodes(0)}
                                      nodes.AddRange(credits.Nodes(0).Nodes.Cast(Of TreeNode)())
                                      For Each n As TreeNode In nodes
                                          credits.SelectedNode = n
                                          For Each name As String In {"pnlCredits", "pnlDev", "pnlCommercial", "pnlFreeware"}
                                              If Member(Of Panel)(about, name).Visible Then panels.Add(name)
                                          Next
                                      Next
                                      Dim link As LinkLabel = Member(Of LinkLabel)(about, "lnkDevExpress")
                                      ' OnLinkClicked is not public, so it is called through
                                      ' CallMember with the first link. Opener.Opened returns what
                                      ' the action opened.
                                      opened = Opener.Opened(1, Sub() CallMember(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0))))
                                      about.Close()
                                      Return True
                                  End Function)
                   Ui.ClickItem(f, "miAbout")
                   ' Contains is used because lVersion has other text around the version number.
                   Assert.Contains(FileVersionInfo.GetVersionInfo(Path.Combine(Application.StartupPath, "Bossman.exe")).ProductVersion, version)
                   Assert.Equal({"pnlCredits", "pnlDev", "pnlCommercial", "pnlFreeware"}, panels.ToArray())
                   Assert.Equal({"http://www.devexpress.com"}, opened)
               End Sub)
    End Sub

    <Fact> Public Sub NewBossStartsASecondProgramAndExitEndsThisOne()
        Ui.Run(Sub()
                   Dim f As Bossman.BossmanForm = BossApp.Start()
                   ' The second program found by StartedBy is killed at once so it does not
                   ' outlive the test.
                   BossApp.StartedBy(f, "miNewBoss", "Bossman.exe").Kill()
                   Ui.ClickItem(f, "miExit")
                   ' miExit must close and dispose this form.
                   Assert.True(f.IsDisposed)
               End Sub)
    End Sub
End Class
