' Main window that shows a fixed tree of section headings and hosts page controls loaded on demand
' from plugin DLLs in the Plugins folder. Load validates a license through
' EncryptedLicenseProvider or falls back to a 30-day evaluation, sizes the window from the VistaDB
' settings table, builds the tree and reports WMI and plugin status. Expanding a heading whose tag
' asks for pages loads Plugins\<section>.dll once and adds one child node per page; selecting a
' page node docks that page's control in pnlBase. isLegal decides which settings row holds the
' window geometry: the first row in demo mode, or the current user's row when registered, which
' Closing writes back. The db and table fields are reused by every method, each of which opens a
' connection and table, uses them and closes them again.
Imports BossWmiHandler.WmiHandler
Imports Interfaces
Imports VistaDB
Imports System.Reflection
Imports System.ComponentModel
Imports System.Drawing.Imaging

<LicenseProvider(GetType(EncryptedLicenseProvider))> Partial Public Class BossmanForm

    ''' <summary>
    ''' Sets the Xceed Zip license key ahead of InitializeComponent, so it is in place before any
    ''' designer-created component is built.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Xceed.Zip.Licenser.LicenseKey = "XCEED-ZIP-LICENSE-KEY-PLACEHOLDER"
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region " Private Variables "

#Region " Object Variables "

    ''' <summary>
    ''' Folder that plugin DLLs are loaded from, set in Load to &lt;startup folder&gt;\Plugins; it
    ''' must be set before any heading is expanded.
    ''' </summary>
    Private plugInPath As String
    ''' <summary>
    ''' The PropertyPageManager singleton, fetched again in LoadPlugin; it is cleared on each plugin
    ''' load, so it only ever holds the most recently loaded section's pages.
    ''' </summary>
    Private manager As PropertyPageManager
    ''' <summary>
    ''' Pages of the section loaded last: Unload sets it to Nothing and LoadPropertyPages replaces
    ''' it with a fresh list.
    ''' </summary>
    Private propertyPages As ArrayList
    ''' <summary>
    ''' Loading dialog created in AfterSelect; LoadPlugin closes it before ending the application.
    ''' </summary>
    Private dg As Boss.LoadingDialogFormcs
    ''' <summary>
    ''' While True, AfterSelect skips the loading dialog.
    ''' </summary>
    Dim isAppStartup As Boolean = True
    ''' <summary>
    ''' Shared by all methods; each caller opens its own connection on \data\boss.vdb and closes it
    ''' afterwards, so no connection is held between events.
    ''' </summary>
    Private db As VistaDBDatabase
    Private table As VistaDBTable
    ''' <summary>
    ''' Refreshed from the enableErrorLogging setting by CheckOptions on every plugin load.
    ''' </summary>
    Private logEnabled As Boolean = True
    ''' <summary>
    ''' True only when Load obtained a license; picks the demo or registered captions and whether
    ''' geometry lives in the first settings row or in the user's own row.
    ''' </summary>
    Private isLegal As Boolean = False
    Private loadingPlugin As Boolean = False
    ''' <summary>
    ''' Handed to EncryptedLicenseProvider.SetParameters before each license check in Load.
    ''' </summary>
    Private Const mParams As String = "<LicenseParameters>LICENSE-PARAMETERS-PLACEHOLDER</LicenseParameters>"

#End Region

#End Region

#Region " Subs and functions "

    ''' <summary>
    ''' Builds the tree by index. Under the root, child 0 is Information with four sub-headings, 1
    ''' Security, 2 Network, 3 File &amp; System with five sub-headings, 4 Maintenance, 5
    ''' Backup/Restore, 6 Tweaks with five sub-headings and 7 Options. Every heading whose last tag
    ''' argument is True gets a blank-text child, so the tree shows an expand glyph before any
    ''' plugin is loaded. The Nodes(i) paths below depend on this insertion order, and ColorDisabled
    ''' hard-codes the same indices.
    ''' </summary>
    Private Sub BuildMainSections()
        With tvMainSections
            .Nodes.Clear()

            Dim rootNode As New TreeNode
            rootNode.Text = "BOSS Main Sections"
            ' The root tag carries no section name; both tree handlers only show the welcome panel
            ' for it.
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Root, False)
            rootNode.ImageIndex = 0
            rootNode.SelectedImageIndex = 0
            .Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Information"
            ' A grouping heading (loadPages False): it expands normally but never loads a plugin,
            ' and its section string is not used.
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "BaseInfo", False)
            rootNode.ImageIndex = 1
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Calcs & Converters"
            ' The string does double duty: BeforeExpand loads "BossCalcs" + ".dll" from the plugin
            ' folder and asks the manager for the section with the same name.
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "BossCalcs", True)
            rootNode.ImageIndex = 3
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            ' The empty text is the marker BeforeExpand checks to decide that this section's
            ' plugin is not loaded yet; the False flag makes selecting it show the welcome panel.
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "BossCalcs", False)
            rootNode.ImageIndex = 3
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(0).Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Hardware Information"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "HardwareInfo", True)
            rootNode.ImageIndex = 4
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "HardwareInfo", False)
            rootNode.ImageIndex = 4
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(0).Nodes(1).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "System Information"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "SystemInfo", True)
            rootNode.ImageIndex = 5
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "SystemInfo", False)
            rootNode.ImageIndex = 5
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(0).Nodes(2).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Handy To Have Info."
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "HandyInfo", True)
            rootNode.ImageIndex = 6
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "HandyInfo", False)
            rootNode.ImageIndex = 6
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(0).Nodes(3).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Security"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "Security", True)
            rootNode.ImageIndex = 7
            rootNode.SelectedImageIndex = 2
            ' Security becomes root child 1, so its blank marker is added through
            ' Nodes(0).Nodes(1); later top-level headings take indices 2 to 7 in add order.
            .Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "Security", False)
            rootNode.ImageIndex = 7
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(1).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Network"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "Network", True)
            rootNode.ImageIndex = 8
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "Network", False)
            rootNode.ImageIndex = 8
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(2).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "File & System"
            ' Another grouping heading with no marker of its own; its five sub-headings below each
            ' carry one.
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "BaseFile", False)
            rootNode.ImageIndex = 9
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Context Menus"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "ContextMenus", True)
            rootNode.ImageIndex = 10
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(3).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "ContextMenus", False)
            rootNode.ImageIndex = 10
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(3).Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Desktop"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "Desktop", True)
            rootNode.ImageIndex = 11
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(3).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "Desktop", False)
            rootNode.ImageIndex = 11
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(3).Nodes(1).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "File and Folder"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "FileFolder", True)
            rootNode.ImageIndex = 12
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(3).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "FileFolder", False)
            rootNode.ImageIndex = 12
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(3).Nodes(2).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Search"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "BossSearch", True)
            rootNode.ImageIndex = 13
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(3).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "BossSearch", False)
            rootNode.ImageIndex = 13
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(3).Nodes(3).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Logging Information"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "LoggingInformation", True)
            rootNode.ImageIndex = 14
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(3).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "LoggingInformation", False)
            rootNode.ImageIndex = 14
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(3).Nodes(4).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Maintenance"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "Maintenance", True)
            rootNode.ImageIndex = 15
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "Maintenance", False)
            rootNode.ImageIndex = 15
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(4).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Backup/Restore"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "RestoreRepair", True)
            rootNode.ImageIndex = 16
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "RestoreRepair", False)
            rootNode.ImageIndex = 16
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(5).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Tweaks"
            ' Tweaks becomes root child 6, the parent addressed by Nodes(0).Nodes(6) for the five
            ' sub-headings below.
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "BaseTweaks", False)
            rootNode.ImageIndex = 17
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Windows Shell"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "TweaksShell", True)
            rootNode.ImageIndex = 18
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(6).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "TweaksShell", False)
            rootNode.ImageIndex = 18
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(6).Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Windows OS Apps"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "WindowsOSApps", True)
            rootNode.ImageIndex = 19
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(6).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "WindowsOSApps", False)
            rootNode.ImageIndex = 19
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(6).Nodes(1).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Internet Tweaks"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "InternetTweaks", True)
            rootNode.ImageIndex = 20
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(6).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "InternetTweaks", False)
            rootNode.ImageIndex = 20
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(6).Nodes(2).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Hardware Tweaks"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "HardwareTweaks", True)
            rootNode.ImageIndex = 21
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(6).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "HardwareTweaks", False)
            rootNode.ImageIndex = 21
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(6).Nodes(3).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "Network Tweaks"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "NetworkTweaks", True)
            rootNode.ImageIndex = 22
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(6).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "NetworkTweaks", False)
            rootNode.ImageIndex = 22
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(6).Nodes(4).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = "BOSS Options"
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "Options", True)
            rootNode.ImageIndex = 0
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes.Add(rootNode)

            rootNode = New TreeNode
            rootNode.Text = ""
            rootNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Heading, "Options", False)
            rootNode.ImageIndex = 0
            rootNode.SelectedImageIndex = 2
            .Nodes(0).Nodes(7).Nodes.Add(rootNode)

            ' Only the root is expanded, so no plugin loads until the user expands a section.
            .Nodes(0).Expand()
        End With
    End Sub

    ''' <summary>
    ''' Makes sure the current Windows user has a row in settings, seeding it from the first row's
    ''' geometry and flags. It is called only after a license is found, and it closes the table but
    ''' leaves db connected for Load.
    ''' </summary>
    Private Sub CheckSetUser()

        table = New VistaDBTable(db, "settings")
        table.Open()
        ' The first row is the default row; its values are copied into any new per-user row.
        table.First()

        Dim x, y, w, h As Integer
        Dim c, l, lc As Boolean

        y = table.GetInt32("programTop")
        x = table.GetInt32("programLeft")
        w = table.GetInt32("programWidth")
        h = table.GetInt32("programHeight")
        c = table.GetBoolean("minToTray")
        l = table.GetBoolean("enableErrorLogging")
        lc = table.GetBoolean("clearLogOnStart")

        ' Example: a fresh database holding only the default row has RowCount 1, so a row for the
        ' current user is added, leaving two rows.
        If table.RowCount() = 1 Then 'if there's only one thing in the settings table, don't check the user, just load the first config.

            table.Insert()
            table.PutString("username", Environment.UserName)
            table.PutInt32("programtop", y)
            table.PutInt32("programLeft", x)
            table.PutInt32("programWidth", w)
            table.PutInt32("programHeight", h)
            table.PutBoolean("minToTray", c)
            table.PutBoolean("enableErrorLogging", l)
            table.PutBoolean("clearLogOnStart", lc)
            table.Post()
            table.Close()

        Else
            ' Apostrophes are doubled so the filter literal stays well formed; a user name a'b
            ' becomes 'a''b'.
            table.SetFilter("username = '" & Environment.UserName.Replace("'", "''") & "'")

            ' Only exactly one match counts as already set up; zero matches, or several, lead to
            ' another row being inserted.
            If table.RowCount() = 1 Then
                table.Close()
                Exit Sub
            End If

            table.Insert()
            table.PutString("username", Environment.UserName)
            table.PutInt32("programtop", y)
            table.PutInt32("programLeft", x)
            table.PutInt32("programWidth", w)
            table.PutInt32("programHeight", h)
            table.PutBoolean("minToTray", c)
            table.PutBoolean("enableErrorLogging", l)
            table.PutBoolean("clearLogOnStart", lc)
            table.Post()
            table.Close()
        End If

    End Sub

    ''' <summary>
    ''' Loads the given assembly, and shows the pages of a given section in the BOSS interface.
    ''' </summary>
    ''' <param name="sectionPages">Name of section</param>
    Private Sub LoadPlugin(ByVal pNode As TreeNode, ByVal name As String, ByVal sectionPages As String)
        Try
            ' DoEvents lets the wait cursor paint before the synchronous assembly load blocks the
            ' UI thread.
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()
            ' Removing the blank marker first means later expansions of this node skip LoadPlugin,
            ' because FirstNode is then a real page node, or the node has no children left.
            pNode.FirstNode.Remove()
            ' Unload empties the manager, so it only holds this DLL's pages; nodes from sections
            ' loaded earlier keep their page objects in their tags, so selecting them still works.
            Unload()
            manager = PropertyPageManager.GetInstance
            LoadPropertyPages(name)
            Dim Sections As ArrayList = manager.GetSections
            ' The section's page count becomes the progress range: a section with 5 pages gives
            ' Maximum 5, and each page advances the bar by one.
            Dim total As Integer = manager.GetSectionPages(sectionPages).Count
            Me.progressBar.Maximum = total
            For Each page As IPropertyPage In manager.GetSectionPages(sectionPages)
                ' A page whose ID starts with this prefix hides the form, closes the loading
                ' dialog, shows the tsktsk dialog and then calls Application.Exit.
                If page.ID.StartsWith("ENT$$_") Then
                    Me.Hide()
                    dg.Close()
                    Dim myFrm As New tsktsk
                    myFrm.ShowDialog()
                    myFrm.Close()
                    Application.Exit()
                End If
                propertyPages.Add(page)

                Dim newNode As New TreeNode
                newNode.Text = page.Heading
                ' The tag holds the page instance itself; AfterSelect hosts it from there rather
                ' than asking the manager again.
                newNode.Tag = New TreeTagInfo(TreeTagInfo.TagType.Page, page.Heading, False, page)
                newNode.ImageIndex = pNode.ImageIndex
                newNode.SelectedImageIndex = 1
                pNode.Nodes.Add(newNode)

                Me.progress.EditValue += 1
                System.Windows.Forms.Application.DoEvents()
            Next
            ' Leaving through Exit Sub still runs Finally, so the cursor and progress bar are
            ' reset on success as well as on failure.
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace.ToString)
        Finally
            ' Restores the default progress range of 0 to 100 that AfterSelect also expects.
            Me.Cursor = Cursors.Default
            Me.progress.EditValue = 0
            Me.progressBar.Maximum = 100
        End Try
    End Sub

    ''' <summary>
    ''' Loads Plugins\name and registers its pages with the page manager: one instance of each public
    ''' Control type in it that implements IPropertyPage. The section's page list starts anew.
    ''' </summary>
    Private Sub LoadPropertyPages(ByVal name As String)
        propertyPages = New ArrayList
        ' LoadFrom resolves the DLL against plugInPath, so Load must have set that path; a missing
        ' file throws, and LoadPlugin's Catch reports it.
        Dim plugin As [Assembly] = [Assembly].LoadFrom(IO.Path.Combine(plugInPath, name))
        For Each t As Type In plugin.GetExportedTypes()
            ' Abstract types are skipped because Activator cannot instantiate them; any matching
            ' type without a public parameterless constructor makes CreateInstance throw, which
            ' ends the whole load.
            If Not t.IsAbstract AndAlso GetType(Control).IsAssignableFrom(t) AndAlso GetType(IPropertyPage).IsAssignableFrom(t) Then
                manager.RegisterPropertyPage(CType(Activator.CreateInstance(t), Control))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Docks a page control so it fills pnlBase, replacing whatever page was shown before.
    ''' </summary>
    Private Sub HostControl(ByVal page As IPropertyPage)
        'At this point we know that the page is inherited from
        'System.Windows.Forms.Control
        If Not TypeOf page Is Control Then
            Throw New ArgumentException("The Page property " & _
                "must be inherited from Control")
        End If

        ' Layout is suspended so clearing the panel and adding the page cause a single layout pass
        ' in ResumeLayout(True).
        pnlBase.SuspendLayout()
        'Place the newly selected page onto the property panel
        Dim Ctrl As Control
        Ctrl = CType(page, Control)
        With Ctrl
            .Dock = DockStyle.Fill
            .Size = New System.Drawing.Size( _
                pnlBase.Width, _
                pnlBase.Height)
        End With
        'Make sure no other controls are within the panel
        pnlBase.Controls.Clear()
        ' The Clear just above detaches the previous page without disposing it, so its tree node
        ' can host the same instance again later.
        pnlBase.Controls.Add(Ctrl)
        pnlBase.ResumeLayout(True)

    End Sub

    ''' <summary>
    ''' Resets the page list and the manager before a new plugin is loaded, then rereads the logging
    ''' option.
    ''' </summary>
    Private Sub Unload()
        propertyPages = Nothing
        PropertyPageManager.GetInstance.Clear()
        CheckOptions()
    End Sub

    ''' <summary>
    ''' Opens its own connection and reads enableErrorLogging from the first settings row,
    ''' overwriting the shared db and table fields.
    ''' </summary>
    Private Sub CheckOptions()
        db = New VistaDBDatabase(Application.StartupPath & "\data\boss.vdb")
        db.Connect()
        table = New VistaDB.VistaDBTable(db, "settings")
        table.Open()
        table.First()

        logEnabled = table.GetBoolean("enableErrorLogging")

        table.Close()
        db.Close()
    End Sub

    ''' <summary>
    ''' Resets every heading's BackColor to the window color, using the indices laid down by
    ''' BuildMainSections. The sub-headings of groups 0, 3 and 6 are only touched while their group
    ''' is expanded, so changing the tree layout means changing this method too.
    ''' </summary>
    Private Sub ColorDisabled()
        Me.tvMainSections.Nodes(0).BackColor = SystemColors.Window
        Me.tvMainSections.Nodes(0).Nodes(0).BackColor = SystemColors.Window
        If Me.tvMainSections.Nodes(0).Nodes(0).IsExpanded Then
            Me.tvMainSections.Nodes(0).Nodes(0).Nodes(0).BackColor = SystemColors.Window
            Me.tvMainSections.Nodes(0).Nodes(0).Nodes(1).BackColor = SystemColors.Window
            Me.tvMainSections.Nodes(0).Nodes(0).Nodes(2).BackColor = SystemColors.Window
            Me.tvMainSections.Nodes(0).Nodes(0).Nodes(3).BackColor = SystemColors.Window
        End If

        Me.tvMainSections.Nodes(0).Nodes(1).BackColor = SystemColors.Window
        Me.tvMainSections.Nodes(0).Nodes(2).BackColor = SystemColors.Window
        Me.tvMainSections.Nodes(0).Nodes(3).BackColor = SystemColors.Window
        If Me.tvMainSections.Nodes(0).Nodes(3).IsExpanded Then
            Me.tvMainSections.Nodes(0).Nodes(3).Nodes(0).BackColor = SystemColors.Window
            Me.tvMainSections.Nodes(0).Nodes(3).Nodes(1).BackColor = SystemColors.Window
            Me.tvMainSections.Nodes(0).Nodes(3).Nodes(2).BackColor = SystemColors.Window
            Me.tvMainSections.Nodes(0).Nodes(3).Nodes(3).BackColor = SystemColors.Window
            Me.tvMainSections.Nodes(0).Nodes(3).Nodes(4).BackColor = SystemColors.Window
        End If

        Me.tvMainSections.Nodes(0).Nodes(4).BackColor = SystemColors.Window
        Me.tvMainSections.Nodes(0).Nodes(5).BackColor = SystemColors.Window
        Me.tvMainSections.Nodes(0).Nodes(6).BackColor = SystemColors.Window
        If Me.tvMainSections.Nodes(0).Nodes(6).IsExpanded Then
            Me.tvMainSections.Nodes(0).Nodes(6).Nodes(0).BackColor = SystemColors.Window
            Me.tvMainSections.Nodes(0).Nodes(6).Nodes(1).BackColor = SystemColors.Window
            Me.tvMainSections.Nodes(0).Nodes(6).Nodes(2).BackColor = SystemColors.Window
            Me.tvMainSections.Nodes(0).Nodes(6).Nodes(3).BackColor = SystemColors.Window
            Me.tvMainSections.Nodes(0).Nodes(6).Nodes(4).BackColor = SystemColors.Window
        End If

        Me.tvMainSections.Nodes(0).Nodes(7).BackColor = SystemColors.Window
    End Sub

#End Region

#Region " EVENTS "

    ''' <summary>
    ''' Validates the license, prepares settings, restores the window geometry, builds the tree and
    ''' checks WMI. Any exception jumps straight to the Catch, skipping the later steps; for
    ''' example, if the database cannot be opened, the tree is never built.
    ''' </summary>
    Private Sub BossmanForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            db = New VistaDBDatabase(Application.StartupPath & "\data\boss.vdb")
            db.Connect()
            Dim lic As License = Nothing

            'Check the standard licenses.
            EncryptedLicenseProvider.SetParameters(mParams)
            ' IsValid fills lic by reference when a stored license is valid; otherwise the install
            ' dialog gives the user a chance to enter one.
            If Not LicenseManager.IsValid(GetType(Bossman.BossmanForm), Me, lic) Then
                Dim myLicForm As New LicenseInstallForm
                ' The dialog returns the installed license, or Nothing if none was entered, which
                ' sends the run into the evaluation branch.
                lic = myLicForm.ShowDialog("CalsaRel BOSS Professional", _
                                            "www.calsarel.com", _
                                            GetType(Bossman.BossmanForm))
            End If

            If Not lic Is Nothing Then
                Dim el As EncryptedLicense = DirectCast(lic, EncryptedLicense)
                Dim productInfo As String = el.ProductInfo
                isLegal = True
                ' CheckSetUser uses the connection opened just above and must run before the
                ' registered branch below filters settings by user name.
                CheckSetUser()
            Else
                Dim days As New EvaluationMonitor("garbenix")

                ' DaysInUse is compared with a strict greater-than, so day 30 still runs and day
                ' 31 counts as expired; an Invalid monitor is treated as expired whatever the
                ' count.
                If days.DaysInUse > 30 Or days.Invalid Then
                    'license expired
                    If MessageBox.Show("The demo period of CalsaRel BOSS Professional has expired." & vbCrLf & _
                                        "Would you like to enter your license key at this time?", _
                                       "CalsaRel BOSS Professional", _
                                       MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Information) = DialogResult.Yes Then
                        Dim myLicForm As New LicenseInstallForm
                        lic = myLicForm.ShowDialog("CalsaRel BOSS Professional", _
                                        "www.calsarel.com", _
                                        GetType(Bossman.BossmanForm))
                        If lic Is Nothing Then
                            Application.Exit()
                        End If
                    Else
                        Application.Exit()
                    End If
                Else
                    'Pop out a dialog, telling the user how long they have left to try it.
                    MessageBox.Show(String.Format("You are on day {0} of your 30 day evaluation.", days.DaysInUse), _
                                       "CalsaRel BOSS Professional", _
                                       MessageBoxButtons.OK, _
                                       MessageBoxIcon.Information)
                    ' Records the current evaluation day in the testint column of the first row of
                    ' misc.
                    table = New VistaDBTable(db, "misc")
                    table.Open()
                    table.First()
                    table.PutInt32("testint", days.DaysInUse)
                    table.Post()
                    table.Close()
                End If
                isLegal = False
            End If

            table = New VistaDBTable(db, "settings")
            table.Open()
            ' Demo mode reads geometry from the shared first settings row; registered mode reads
            ' the user's own row.
            If Not isLegal Then
                Me.Text = "CalsaRel BOSS Professional - DEMO Version"
                Me.sbarPanel1.Caption = "CalsaRel BOSS Professional v." & Application.ProductVersion & " - DEMO Version"
                table.First()
                ' A stored top of 0 is taken to mean no saved position, so the window is centered
                ' instead.
                If table.GetInt32("programTop") = 0 Then
                    StartPosition = FormStartPosition.CenterScreen
                Else
                    ' Manual, or the designer's CenterScreen would move the window after Load.
                    StartPosition = FormStartPosition.Manual
                    Me.Top = table.GetInt32("programTop")
                    Me.Left = table.GetInt32("programLeft")
                    Me.Width = table.GetInt32("programWidth")
                    Me.Height = table.GetInt32("programHeight")
                End If
            Else
                Me.Text = "CalsaRel BOSS Professional - Registered"
                Me.sbarPanel1.Caption = "CalsaRel BOSS - Professional v." & Application.ProductVersion & " - Registered"
                ' The row for this user exists because CheckSetUser ran in the licensed branch
                ' above.
                table.SetFilter("username = '" & Environment.UserName.Replace("'", "''") & "'")
                Me.Top = table.GetInt32("programTop")
                Me.Left = table.GetInt32("programLeft")
                Me.Width = table.GetInt32("programWidth")
                Me.Height = table.GetInt32("programHeight")
            End If

            table.Close()
            db.Close()

            ' Must be set before BuildMainSections, since any expansion afterwards loads plugins
            ' from this path.
            plugInPath = IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "Plugins")
            BuildMainSections()

            'Check to see if WMI has been enabled
            CheckWMI()

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Shows WMI and plugin status on the welcome panel and offers the enable button only when WMI
    ''' is off. The empty Catch means any failure leaves the labels as they were, with the button
    ''' still hidden unless it was already shown.
    ''' </summary>
    Private Sub CheckWMI()
        Me.btnEnable.Visible = False
        Try
            If BossMisc.vbFunctions.EnabledWMI Then
                Me.lWmiStatus.Font = New Font("Arial", 10, FontStyle.Bold)
                Me.lWmiStatus.ForeColor = Color.Navy
                Me.lWmiStatus.Text = "Service Enabled"

            Else
                ' DoEvents lets the form finish painting before the warning dialog below takes
                ' focus.
                Application.DoEvents()
                Me.lWmiStatus.Font = New Font("Arial", 10, FontStyle.Bold)
                Me.lWmiStatus.ForeColor = Color.Red
                Me.lWmiStatus.Text = "Service Disabled"
                Me.btnEnable.Visible = True
                MessageBox.Show("CalsaRel BOSS has detected that the Windows Management Instrumentation (WMI) service " & vbCrLf & _
                                "is currently not running. Many of the plugins that come with CalsaRel BOSS make use " & vbCrLf & _
                                "of the WMI service. If you wish to be able to use these plugins we suggest you enable " & vbCrLf & _
                                "the WMI service by clicking on the now available button on the Welcome page.", "CalsaRel BOSS", _
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' The labels report success only when PluginCount evaluates as True in this If.
            If BossMisc.vbFunctions.PluginCount Then
                Me.lPluginCount.Font = New Font("Arial", 10, FontStyle.Bold)
                Me.lPluginCount.ForeColor = Color.Navy
                Me.lPluginCount.Text = "Required plugins available."
            Else
                Me.lPluginCount.Font = New Font("Arial", 10, FontStyle.Bold)
                Me.lPluginCount.ForeColor = Color.Red
                Me.lPluginCount.Text = "One or more plugins missing."
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Saves the window geometry to the same settings row that Load read it from.
    ''' </summary>
    Private Sub BossmanForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' A minimized window reports off-screen coordinates, so geometry is only saved when the
        ' window is not minimized.
        If Not WindowState = FormWindowState.Minimized Then
            db = New VistaDBDatabase(Application.StartupPath & "\data\boss.vdb")
            db.Connect()
            table = New VistaDBTable(db, "settings")
            table.Open()

            If Not isLegal Then
                table.First()
                table.PutInt32("programTop", Me.Top)
                table.PutInt32("programLeft", Me.Left)
                table.PutInt32("programWidth", Me.Width)
                table.PutInt32("programHeight", Me.Height)
                table.Post()
            Else
                ' Registered users write to their own filtered row, leaving the first row and
                ' other users' rows as they were.
                table.SetFilter("username = '" & Environment.UserName.Replace("'", "''") & "'")
                table.PutInt32("programTop", Me.Top)
                table.PutInt32("programLeft", Me.Left)
                table.PutInt32("programWidth", Me.Width)
                table.PutInt32("programHeight", Me.Height)
                table.Post()
            End If
        End If
        table.Close()
        db.Close()

    End Sub

    ''' <summary>
    ''' Loads a section's plugin the first time its heading is expanded and switches between the
    ''' welcome panel and the page panel.
    ''' </summary>
    Private Sub tvMainSections_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvMainSections.BeforeExpand
        Dim info As TreeTagInfo = CType(e.Node.Tag, TreeTagInfo)
        If info.TreeTagType = TreeTagInfo.TagType.Root Then
            pnlBase.Visible = False
            pnlWelcome.Visible = True
        ElseIf info.TreeTagType = TreeTagInfo.TagType.Heading And info.tagLoadPages = False Then
            pnlBase.Visible = False
            pnlWelcome.Visible = True
        Else
            If info.tagLoadPages Then
                sbarPanel1.Caption = "Loading section pages...."
                System.Windows.Forms.Application.DoEvents()
                pnlWelcome.Visible = False
                pnlBase.Visible = True
                ' The blank first child still being present means this section's DLL has not been
                ' loaded yet; once loaded, the marker is gone and expanding again does no work.
                If e.Node.FirstNode.Text = "" Then
                    LoadPlugin(e.Node, info.tagPageHeader + ".dll", info.tagPageHeader)
                End If
                ' Restores the status caption that "Loading section pages...." replaced.
                If Not isLegal Then
                    sbarPanel1.Caption = "CalsaRel BOSS Professional v." & Application.ProductVersion & " - DEMO Version"
                Else
                    sbarPanel1.Caption = "CalsaRel BOSS Professional v." & Application.ProductVersion & " - Registered"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hosts the selected page's control, or shows the welcome panel for the root and for headings,
    ''' wrapping the work in the progress bar and status caption.
    ''' </summary>
    Private Sub tvMainSections_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvMainSections.AfterSelect
        Dim info As TreeTagInfo = CType(e.Node.Tag, TreeTagInfo)
        If info.TreeTagType = TreeTagInfo.TagType.Root Then
            pnlBase.Visible = False
            pnlWelcome.Visible = True
        ElseIf info.TreeTagType = TreeTagInfo.TagType.Heading And info.tagLoadPages = False Then
            pnlBase.Visible = False
            pnlWelcome.Visible = True
        Else
            ' GetNodeCount(True) counts all descendants, so a loading heading with its blank
            ' marker or its page nodes shows the welcome panel; one left with no children, because
            ' its plugin had no pages, shows the empty page panel.
            If info.tagLoadPages And e.Node.GetNodeCount(True) >= 1 Then
                pnlBase.Visible = False
                pnlWelcome.Visible = True
            Else
                pnlWelcome.Visible = False
                pnlBase.Visible = True
            End If
            ' The loading dialog is skipped while isAppStartup is True.
            If Not Me.isAppStartup Then
                Me.Cursor = Cursors.WaitCursor
                dg = New Boss.LoadingDialogFormcs
                dg.Owner = Me
                If dg.Owner IsNot Nothing Then
                    dg.StartPosition = FormStartPosition.Manual
                    ' Places the dialog a quarter of the form's size in from its top-left corner;
                    ' with Left 100 and Width 800 it gets Left 100 + 800/2/2 = 300.
                    dg.Left = Me.Left + Me.Width / 2 / 2
                    dg.Top = Me.Top + Me.Height / 2 / 2
                Else
                    dg.StartPosition = FormStartPosition.CenterScreen
                End If
                dg.Msg = "Loading " + Me.tvMainSections.SelectedNode.Text
                dg.Show()
                dg.Refresh()
            End If
            Me.progressBar.Maximum = 100
            progress.EditValue = 0
            progress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            sbarPanel1.Caption = "Loading page."
            Application.DoEvents()

            ' The tree is disabled while the page is hosted, so a second selection cannot start
            ' before this one finishes.
            tvMainSections.Enabled = False
            ColorDisabled()
            ' Only page nodes carry a page in their tag; headings leave tagPage as Nothing, so
            ' nothing is hosted for them.
            If Not info.tagPage Is Nothing Then
                If TypeOf info.tagPage Is Interfaces.IPropertyPage Then
                    If TypeOf info.tagPage Is System.Windows.Forms.Control Then
                        HostControl(info.tagPage)
                    End If
                End If
            End If
            tvMainSections.Enabled = True
            If Not isLegal Then
                sbarPanel1.Caption = "CalsaRel BOSS Professional v." & Application.ProductVersion & " - DEMO Version"
            Else
                sbarPanel1.Caption = "CalsaRel BOSS Professional v." & Application.ProductVersion & " - Registered"
            End If
            Me.Cursor = Cursors.Default
            progress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' Application.Exit closes every form, so BossmanForm_Closing runs and saves the window
    ''' geometry.
    ''' </summary>
    Private Sub miExit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miExit.ItemClick
        Application.Exit()
    End Sub

    Private Sub miNewBoss_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miNewBoss.ItemClick
        Dim newProc As New Process
        ' Starts another copy of the program from the startup folder, so it does not depend on the
        ' working directory; the Process objects are not used afterwards.
        Dim newBoss As Process = Process.Start(IO.Path.Combine(Application.StartupPath, "Bossman.exe"))
    End Sub

    Private Sub miSysMon_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miSysMon.ItemClick
        Dim newProc As New Process
        Dim newSysMon As Process = Process.Start(IO.Path.Combine(Application.StartupPath, "stSysMon.exe"))
    End Sub

    Private Sub miFolderGuard_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miFolderGuard.ItemClick
        Dim newProc As New Process
        Dim newGuard As Process = Process.Start(IO.Path.Combine(Application.StartupPath, "stBossFolderGuard.exe"))
    End Sub

    Private Sub miShareMonitor_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miShareMonitor.ItemClick
        Dim newProc As New Process
        Dim newSMonitor As Process = Process.Start(IO.Path.Combine(Application.StartupPath, "stNetConOne.exe"))
    End Sub

    Private Sub miAbout_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miAbout.ItemClick
        Dim myAB As New AboutBoss
        myAB.ShowDialog(Me)
        ' A form shown with ShowDialog is hidden rather than disposed when it closes, so it is
        ' disposed here explicitly.
        myAB.Dispose()
    End Sub

    ''' <summary>
    ''' Shows a fixed message pointing to the Help tab that section pages provide.
    ''' </summary>
    Private Sub miHelp_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miHelp.ItemClick
        MessageBox.Show("CalsaRel BOSS Professional help is available in each of the section" & vbCrLf & _
        "pages where it is most useful. Just look for the Help tab in a section page.", _
        "CalsaRel BOSS Professional", _
        MessageBoxButtons.OK, _
        MessageBoxIcon.Information)
    End Sub

#End Region

End Class
