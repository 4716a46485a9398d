' Shows five network protocol registry tweaks in a tree, with a description for each, and writes
' the chosen registry values on Save. The page loads in three stages. Load connects to the
' tweakInfo database and builds the tree, and only then sets isLoaded. AfterSelect reads the
' description row and the live registry values into chkTweak or seSpace, and user edits to those
' controls enable Save. SaveTweaks backs up the key into a date-stamped folder and then writes
' values based on the same controls. The integer Tag on each tree node is the shared key that
' AfterSelect and SaveTweaks both switch on.
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Imports BlackBytes.Registry
Imports Boss
Imports VistaDB

''' <summary>
''' The page's identity comes from the three property overrides below, which return fixed strings;
''' everything else is driven by the designer controls and the event handlers in this class.
''' </summary>
Public Class NetworkProtocolTweaksForm
    Inherits BossMisc.PluginPageForm
    ''' <summary>
    ''' Set to True only after the database connects and BuildTree finishes. Until then the change
    ''' handlers ignore control changes made by code, so Save stays disabled while the page is being
    ''' built.
    ''' </summary>
    Dim isLoaded As Boolean = False
    ''' <summary>
    ''' Opened once in Load and kept for the life of the page; the table is opened and closed again
    ''' on every tree selection.
    ''' </summary>
    Dim db As VistaDBDatabase
    Dim table As VistaDBTable
    'Generic Text Strings
    Const Uncheck As String = "Uncheck to disable"
    Const Check As String = "Check to enable"
    Const Create As String = "Check to enable"
    ''' <summary>
    ''' TweakName is never reassigned. OpenErrMsg and SaveErrMsg therefore end at the colon, and
    ''' each use appends the tweak name itself.
    ''' </summary>
    Dim TweakName As String = ""
    Dim OpenErrMsg As String = ""
    Dim SaveErrMsg As String = ""

    ''' <summary>
    ''' InitializeComponent creates the tree, check box, spin edit, panel, memo and status bar items
    ''' that the handlers below use.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Heading, ID and Section override the base plugin page's members with fixed strings.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Network - Protocol Tweaks"
        End Get
    End Property
    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property
    Public Overrides ReadOnly Property Section() As String
        Get
            Return "NetworkTweaks"
        End Get
    End Property
    Private Sub LoadHelp()
    End Sub
    'Creates the treeview
    Private Sub BuildTree()
        ' pBar.Maximum is 5 because there are five tweak nodes, and each one adds 1. DoEvents lets
        ' the status caption and bar repaint between nodes. Both are reset and hidden at the end
        ' of the method.
        statusInfo.ImageIndex = 4
        statusInfo.Caption = "Loading available information. Please Wait."
        pBar.Maximum = 5
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Application.DoEvents()
        ' Reused for each tweak's single child node, which names the Windows versions the tweak
        ' applies to.
        Dim location As System.Windows.Forms.TreeNode

        ' The root node's Tag is Nothing. AfterSelect treats that as "no tweak" and hides the
        ' detail controls.
        Dim BrowserSettings As New TreeNode()
        BrowserSettings.Text = "Network Tweaks - Protocol"
        BrowserSettings.Tag = Nothing
        BrowserSettings.ImageIndex = 0
        BrowserSettings.SelectedImageIndex = 0
        tvTweaks.Nodes.Add(BrowserSettings)

        ' Tags 1 to 5 are the case numbers in AfterSelect and SaveTweaks. The child node gets the
        ' same Tag, so selecting the version label loads and saves the same tweak as its parent.
        BrowserSettings = New TreeNode()
        BrowserSettings.Text = "Disable SSDP discovery in Windows Messenger"
        BrowserSettings.Tag = 1
        BrowserSettings.ImageIndex = 2
        BrowserSettings.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(BrowserSettings)
        location = New TreeNode()
        ' Each child node gets its own Font instance; these nodes are styled in navy, regular
        ' Arial to set them apart from the tweak names.
        location.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        location.ForeColor = Color.Navy
        location.Text = "Windows 2000/XP"
        location.Tag = 1
        location.ImageIndex = 3
        location.SelectedImageIndex = 3
        BrowserSettings.Nodes.Add(location)
        ' One step per tweak node, so after the fifth node the bar reaches its maximum of 5.
        barProgress.EditValue += 1
        Application.DoEvents()

        BrowserSettings = New TreeNode()
        BrowserSettings.Text = "Change number of simultaneous HHTP sessions"
        BrowserSettings.Tag = 2
        BrowserSettings.ImageIndex = 2
        BrowserSettings.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(BrowserSettings)
        location = New TreeNode()
        location.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        location.ForeColor = Color.Navy
        location.Text = "All Windows"
        location.Tag = 2
        location.ImageIndex = 3
        location.SelectedImageIndex = 3
        BrowserSettings.Nodes.Add(location)
        barProgress.EditValue += 1
        Application.DoEvents()

        BrowserSettings = New TreeNode()
        BrowserSettings.Text = "Harded TCP/IP stack for DoS attack"
        BrowserSettings.Tag = 3
        BrowserSettings.ImageIndex = 2
        BrowserSettings.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(BrowserSettings)
        location = New TreeNode()
        location.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        location.ForeColor = Color.Navy
        location.Text = "Windows 2000/XP"
        location.Tag = 3
        location.ImageIndex = 3
        location.SelectedImageIndex = 3
        BrowserSettings.Nodes.Add(location)
        barProgress.EditValue += 1
        Application.DoEvents()

        BrowserSettings = New TreeNode()
        BrowserSettings.Text = "Disable DHCP router discovery"
        BrowserSettings.Tag = 4
        BrowserSettings.ImageIndex = 2
        BrowserSettings.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(BrowserSettings)
        location = New TreeNode()
        location.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        location.ForeColor = Color.Navy
        location.Text = "All Windows"
        location.Tag = 4
        location.ImageIndex = 3
        location.SelectedImageIndex = 3
        BrowserSettings.Nodes.Add(location)
        barProgress.EditValue += 1
        Application.DoEvents()

        BrowserSettings = New TreeNode()
        BrowserSettings.Text = "Protect against SYN flood attacks"
        BrowserSettings.Tag = 5
        BrowserSettings.ImageIndex = 2
        BrowserSettings.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(BrowserSettings)
        location = New TreeNode()
        location.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        location.ForeColor = Color.Navy
        location.Text = "Windows 2000/XP"
        location.Tag = 5
        location.ImageIndex = 3
        location.SelectedImageIndex = 3
        BrowserSettings.Nodes.Add(location)
        barProgress.EditValue += 1
        Application.DoEvents()

        ' Selecting the root goes through AfterSelect's Nothing-Tag branch. That branch hides the
        ' check box, panel and Save button until the user picks a tweak.
        tvTweaks.ExpandAll()
        tvTweaks.SelectedNode = tvTweaks.Nodes(0)
        statusInfo.ImageIndex = -1
        statusInfo.Caption = ""
        ' Restores the bar to a 0–100 range so other users of the shared status bar are not left
        ' with the maximum of 5.
        pBar.Maximum = 100
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    End Sub
    ''' <summary>
    ''' Builds StartupPath\archives\TweakRegistryBackups\NetworkTweaks\whichPage\whichTweak\stamp,
    ''' creating each missing level in order, and returns it without a trailing backslash. For
    ''' example, whichTweak "DisableSSDP" and whichPage "NetworkTweaks" give
    ''' ...\TweakRegistryBackups\NetworkTweaks\NetworkTweaks\DisableSSDP\&lt;stamp&gt;. An existing
    ''' folder at any level is reused.
    ''' </summary>
    Private Function CheckForFolder(ByVal whichTweak As String, ByVal whichPage As String) As String
        'Create archive folder
        If Directory.Exists(Application.StartupPath & "\archives") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\archives")
        End If

        'Create registry backup directory
        If Directory.Exists(Application.StartupPath & "\archives\TweakRegistryBackups") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\archives\TweakRegistryBackups")
        End If

        'Create individual tweak directory
        Dim TweakRegDir As String = Application.StartupPath & "\archives\TweakRegistryBackups\NetworkTweaks"
        If Directory.Exists(TweakRegDir) = False Then
            Directory.CreateDirectory(TweakRegDir)
        End If

        'Create tweak page directory
        Dim TweakPageDir = TweakRegDir & "\" & whichPage
        If Directory.Exists(TweakPageDir) = False Then
            Directory.CreateDirectory(TweakPageDir)
        End If

        'Create tweak directory
        Dim TweakDir As String = TweakPageDir & "\" & whichTweak
        If Directory.Exists(TweakDir) = False Then
            Directory.CreateDirectory(TweakDir)
        End If
        'Create specific date directory
        Dim SpecificTweakDir = TweakDir & "\" & BossFunctions.FileDateStamp()
        If Directory.Exists(SpecificTweakDir) = False Then
            Directory.CreateDirectory(SpecificTweakDir)
        End If

        Return SpecificTweakDir
    End Function
    ''' <summary>
    ''' Appends regBackup_&lt;whichTweak&gt;_&lt;stamp&gt;.reg to tweakPath. Callers pass
    ''' "NetworkTweaks" as whichTweak, so the tweak's own name appears only in the folder. For
    ''' example: ...\DisableSSDP\&lt;stamp&gt;\regBackup_NetworkTweaks_&lt;stamp&gt;.reg.
    ''' </summary>
    Private Function ReturnFileName(ByVal tweakPath As String, ByVal whichTweak As String) As String
        Dim RegPath As String
        RegPath = tweakPath & "\regBackup_" & whichTweak & "_" & BossFunctions.FileDateStamp() & ".reg"
        Return RegPath
    End Function

    ''' <summary>
    ''' Runs once when the page loads. Any failure in connecting, opening the table or building the
    ''' tree is caught, and the page stays visible with the error text.
    ''' </summary>
    Private Sub NetworkProtocolTweaksForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadHelp()
        Me.Refresh()
        ' Built here rather than at declaration. Because TweakName is still empty, each message
        ' stops at the colon and the handlers append the tweak name.
        OpenErrMsg = "There has been an error trying to access the registry setting for: " & TweakName
        SaveErrMsg = "There has been an error trying to save the new registry setting for: " & TweakName
        Try
            ' The database file is expected at StartupPath\data\tweakInfo.vdb. The VistaDBTable
            ' created below is not opened until a tweak is selected.
            db = New VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
            ' If the database or the tree fails, the error is shown in meInfo and isLoaded stays False.
            ' The check box and spin edit then never enable Save.
            db.Connect()
            table = New VistaDBTable(db, "tweakInfo")

            ' BuildTree runs before isLoaded is set, so any control change events raised while the
            ' tree is built cannot enable Save.
            BuildTree()
            isLoaded = True
            meInfo.Text = "This page of tweaks will let fine tune your registry network protocol settings where possible."
        Catch ex As Exception
            meInfo.Text = "There has been an error loading the tweak information: " & ex.Message
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Fires for both user clicks and code changes. AfterSelect sets Checked itself and then
    ''' disables Save again in each case's Finally, so only the user's later clicks leave Save
    ''' enabled.
    ''' </summary>
    Private Sub chkTweak_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTweak.CheckedChanged
        If Not isLoaded Then Exit Sub
        If Not Me.btnSave.Enabled Then
            Me.btnSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the check box handler, for the session count in case 2. AfterSelect's
    ''' assignment of EditValue is cancelled by its Finally in the same way.
    ''' </summary>
    Private Sub seSpace_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seSpace.EditValueChanged
        If Not isLoaded Then Exit Sub
        If Not Me.btnSave.Enabled Then
            Me.btnSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Resets the detail controls and then loads the selected tweak. It shows the description from
    ''' the table row whose tweakId is 120 plus the node Tag, and sets the control state from the
    ''' current registry values.
    ''' </summary>
    Private Sub tvTweaks_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect
        ' Root node: hide every detail control and clear the description, with no database or
        ' registry access.
        If e.Node.Tag Is Nothing Then
            pnlText.Visible = False
            chkTweak.Visible = False
            btnSave.Visible = False
            meInfo.Text = ""
            Exit Sub
        End If
        ' These resets put every tweak in a neutral state before reading. The check box starts
        ' unchecked and disabled and Save starts disabled, so a failed read leaves nothing
        ' editable.
        pnlText.Visible = False
        chkTweak.Visible = True
        chkTweak.Checked = False
        chkTweak.Enabled = False
        chkTweak.Text = Check
        btnSave.Visible = True
        btnSave.Enabled = False
        meInfo.Text = ""
        Try
            ' The table is opened here on each selection and closed inside each case after the
            ' memo is read, so the registry read runs with the table already closed.
            table.Open()
            table.First()
            ' The Tag is 1 to 5 for tweak nodes and their version-label children alike.
            Select Case CInt(e.Node.Tag)
                Case 1  '"Disable SSDP discovery"
                    ' The filter narrows the table to one tweak's row, and its "tweak" memo field
                    ' becomes the description text.
                    table.SetFilter("tweakId = 121")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        ' Enabled before the read; the Catch disables it again if the registry
                        ' access throws.
                        chkTweak.Enabled = True
                        ' Opened read-only; SaveTweaks reopens the same key for writing.
                        Dim nKey As RegistryKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Microsoft\DirectPlayNATHelp\DPNHUPnP", False)
                        If Not nKey Is Nothing Then

                            'check for value
                            If nKey.QueryOnValueExist("UPnPMode") Then
                                Dim value As Integer = nKey.QueryDwordValue("UPnPMode")
                                If value = 2 Then
                                    chkTweak.Checked = True
                                    chkTweak.Text = Uncheck
                                Else
                                    chkTweak.Checked = False
                                    chkTweak.Text = Check
                                End If
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                            End If
                            nKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                        End If

                    Catch ex As Exception
                        meInfo.Text = OpenErrMsg & " Disable SSDP Discovery"
                        chkTweak.Enabled = False
                        btnSave.Enabled = False
                    Finally
                        ' The Checked assignments above raise CheckedChanged, and with isLoaded
                        ' True that enables Save. Disabling it here, after every path, undoes
                        ' that.
                        btnSave.Enabled = False
                    End Try
                Case 2
                    table.SetFilter("tweakId = 122")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' This tweak uses the spin edit in pnlText instead of the check box, which
                        ' is hidden.
                        chkTweak.Visible = False
                        lText.Text = "Session Count:"
                        seSpace.Enabled = True
                        pnlText.Visible = True
                        pnlText.Enabled = True

                        ' Read from the current user's hive, unlike the other four tweaks, which
                        ' read the local machine hive.
                        Dim nKey As RegistryKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Internet Settings", False)
                        If Not nKey Is Nothing Then
                            'check for value
                            If nKey.QueryOnValueExist("MaxConnectionsPerServer") Or nKey.QueryOnValueExist("MaxConnectionsPer1_0Server") Then
                                If nKey.QueryOnValueExist("MaxConnectionsPer1_0Server") Then
                                    Dim value As Integer = nKey.QueryDwordValue("MaxConnectionsPer1_0Server")
                                    seSpace.EditValue = value
                                Else
                                    Dim Value As Integer = nKey.QueryDwordValue("MaxConnectionsPerServer")
                                    seSpace.EditValue = Value
                                End If
                            Else
                                seSpace.EditValue = 4
                            End If
                            nKey.Close()
                        Else
                            seSpace.EditValue = 4
                        End If

                    Catch ex As Exception
                        meInfo.Text = OpenErrMsg & " Change HTTP SessionCount"
                        pnlText.Enabled = False
                        btnSave.Enabled = False
                    Finally
                        ' Setting EditValue above raises EditValueChanged, which enables Save;
                        ' this turns it off again.
                        btnSave.Enabled = False
                    End Try
                Case 3  '"Harden protection for IP/TCP to DoS"
                    table.SetFilter("tweakId = 123")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        chkTweak.Enabled = True
                        ' This tweak is shown as applied only when seven values in
                        ' Tcpip\Parameters all hold the hardened settings that SaveTweaks writes
                        ' when the box is checked.
                        Dim nKey As RegistryKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\Tcpip\Parameters", False)
                        If Not nKey Is Nothing Then
                            'check for value
                            If nKey.QueryOnValueExist("EnableDeadGWDetect") And nKey.QueryOnValueExist("EnableICMPRedirect") And nKey.QueryOnValueExist("EnablePMTUDiscovery") And nKey.QueryOnValueExist("KeepAliveTime") And nKey.QueryOnValueExist("NoNameReleaseOnDemand") And nKey.QueryOnValueExist("PerformRouterDiscovery") And nKey.QueryOnValueExist("SynAttackProtect") Then
                                ' Hardened settings tested below: EnableDeadGWDetect 0,
                                ' EnableICMPRedirect 0, EnablePMTUDiscovery 0, KeepAliveTime
                                ' 300000, NoNameReleaseOnDemand 1, PerformRouterDiscovery 0,
                                ' SynAttackProtect 2.
                                Dim EnableDeadGWDetect As Boolean = False
                                If nKey.QueryOnValueExist("EnableDeadGWDetect") Then
                                    If nKey.QueryDwordValue("EnableDeadGWDetect") = 0 Then
                                        EnableDeadGWDetect = True
                                    Else
                                        EnableDeadGWDetect = False
                                    End If
                                Else
                                    EnableDeadGWDetect = False
                                End If
                                Dim EnableICMPRedirect As Boolean = False
                                If nKey.QueryOnValueExist("EnableICMPRedirect") Then
                                    If nKey.QueryDwordValue("EnableICMPRedirect") = 0 Then
                                        EnableICMPRedirect = True
                                    Else
                                        EnableICMPRedirect = False
                                    End If
                                Else
                                    EnableICMPRedirect = False
                                End If
                                Dim EnablePMTUDiscovery As Boolean = False
                                If nKey.QueryOnValueExist("EnablePMTUDiscovery") Then
                                    If nKey.QueryDwordValue("EnablePMTUDiscovery") = 0 Then
                                        EnablePMTUDiscovery = True
                                    Else
                                        EnablePMTUDiscovery = False
                                    End If
                                Else
                                    EnablePMTUDiscovery = False
                                End If
                                Dim KeepAliveTime As Boolean = False
                                If nKey.QueryOnValueExist("KeepAliveTime") Then
                                    If nKey.QueryDwordValue("KeepAliveTime") = 300000 Then
                                        KeepAliveTime = True
                                    Else
                                        KeepAliveTime = False
                                    End If
                                Else
                                    KeepAliveTime = False
                                End If
                                Dim NoNameReleaseOnDemand As Boolean = False
                                If nKey.QueryOnValueExist("NoNameReleaseOnDemand") Then
                                    If nKey.QueryDwordValue("NoNameReleaseOnDemand") = 1 Then
                                        NoNameReleaseOnDemand = True
                                    Else
                                        NoNameReleaseOnDemand = False
                                    End If
                                Else
                                    NoNameReleaseOnDemand = False
                                End If
                                Dim PerformRouterDiscovery As Boolean = False
                                If nKey.QueryOnValueExist("PerformRouterDiscovery") Then
                                    If nKey.QueryDwordValue("PerformRouterDiscovery") = 0 Then
                                        PerformRouterDiscovery = True
                                    Else
                                        PerformRouterDiscovery = False
                                    End If
                                Else
                                    PerformRouterDiscovery = False
                                End If
                                Dim SynAttackProtect As Boolean = False
                                If nKey.QueryOnValueExist("SynAttackProtect") Then
                                    If nKey.QueryDwordValue("SynAttackProtect") = 2 Then
                                        SynAttackProtect = True
                                    Else
                                        SynAttackProtect = False
                                    End If
                                Else
                                    SynAttackProtect = False
                                End If
                                ' All seven must match. For example, six hardened values with
                                ' KeepAliveTime at 7200000 show unchecked.
                                If EnableDeadGWDetect And EnableICMPRedirect And EnablePMTUDiscovery And KeepAliveTime And NoNameReleaseOnDemand And PerformRouterDiscovery And SynAttackProtect Then
                                    chkTweak.Checked = True
                                    chkTweak.Text = Uncheck
                                Else
                                    chkTweak.Checked = False
                                    chkTweak.Text = Check
                                End If
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                            End If
                            nKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                        End If

                    Catch ex As Exception
                        meInfo.Text = OpenErrMsg & " HardenTcpIp"
                        btnSave.Enabled = False
                        chkTweak.Enabled = False
                    Finally
                        btnSave.Enabled = False
                    End Try
                ' Reads the same PerformRouterDiscovery value that case 3 includes, so saving
                ' either tweak changes what the other one shows.
                Case 4  '"Disable DHCP router discovery"
                    table.SetFilter("tweakId = 124")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        chkTweak.Enabled = True
                        Dim nKey As RegistryKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\Tcpip\Parameters", False)
                        If Not nKey Is Nothing Then
                            'check for value
                            If nKey.QueryOnValueExist("PerformRouterDiscovery") Then
                                Dim value As Integer = nKey.QueryDwordValue("PerformRouterDiscovery")
                                ' Checked only when PerformRouterDiscovery is exactly 0; a missing
                                ' value or any other number shows unchecked.
                                If value = 0 Then
                                    chkTweak.Checked = True
                                    chkTweak.Text = Uncheck
                                Else
                                    chkTweak.Checked = False
                                    chkTweak.Text = Check
                                End If
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                            End If
                            nKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                        End If

                    Catch ex As Exception
                        meInfo.Text = OpenErrMsg & " DisableDchpRouterDiscover"
                        chkTweak.Enabled = False
                        btnSave.Enabled = False
                    Finally
                        btnSave.Enabled = False
                    End Try
                ' SynAttackProtect is also one of case 3's seven values; saving either tweak
                ' changes what the other one shows.
                Case 5  '"Protect against SYN flood attacks"
                    table.SetFilter("tweakId = 125")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        chkTweak.Enabled = True
                        Dim nKey As RegistryKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\Tcpip\Parameters", False)
                        If Not nKey Is Nothing Then
                            'check for value
                            If nKey.QueryOnValueExist("SynAttackProtect") Then
                                Dim value As Integer = nKey.QueryDwordValue("SynAttackProtect")
                                ' Checked only when SynAttackProtect is exactly 2; a missing value
                                ' or any other number shows unchecked.
                                If value = 2 Then
                                    chkTweak.Checked = True
                                    chkTweak.Text = Uncheck
                                Else
                                    chkTweak.Checked = False
                                    chkTweak.Text = Check
                                End If
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                            End If
                            nKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                        End If

                    Catch ex As Exception
                        meInfo.Text = OpenErrMsg & " NoSYNFlood"
                        chkTweak.Enabled = False
                        btnSave.Enabled = False
                    Finally
                        btnSave.Enabled = False
                    End Try

                ' Tags outside 1 to 5 select nothing and leave the controls in their reset state.
                Case Else
                    Exit Select
            End Select
        Catch ex As Exception
            ' Closes the table on a best-effort basis. Any error from Close is ignored so that the
            ' message below reports the original failure.
            Try
                table.Close()
            Catch
            End Try
            meInfo.Text = "There has been an error trying to read the information for: " & e.Node.Text & vbCrLf & ex.Message
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' SaveTweaks receives the selected node's Tag. For the root, CInt(Nothing) gives 0, which
    ''' falls to SaveTweaks' Case Else and writes nothing.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If tvTweaks.SelectedNode Is Nothing Then
            Exit Sub
        Else
            Dim pID As Integer = CInt(tvTweaks.SelectedNode.Tag)
            SaveTweaks(pID)
        End If
    End Sub

    ''' <summary>
    ''' For each tweak, the steps are: build the backup folder and file name, open the key for
    ''' writing, save a binary backup of the whole key, then write values based on chkTweak or
    ''' seSpace. If the key cannot be opened, nothing is written and no message appears. The backup
    ''' always runs before any write.
    ''' </summary>
    Private Sub SaveTweaks(ByVal pID As Integer)
        Cursor = Cursors.WaitCursor
        Try
            Select Case pID
                Case 1
                    'Create reg key backup and store it in a newly created directory just for this tweak
                    Dim RegPath As String = ReturnFileName(CheckForFolder("DisableSSDP", "NetworkTweaks"), "NetworkTweaks")
                    Dim nKey As RegistryKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Microsoft\DirectPlayNATHelp\DPNHUPnP", True)
                    If Not nKey Is Nothing Then
                        ' The backup is skipped when the file already exists, so a repeat save
                        ' that produces the same name keeps the earlier backup. meInfo.Text is
                        ' replaced only when a backup is written; the later messages are appended
                        ' after it.
                        If Not File.Exists(RegPath) Then
                            nKey.ToBinary(RegPath)
                            meInfo.Text = "Registry key backed up to: " & RegPath & vbCrLf
                        End If
                        'check for value
                        If nKey.QueryOnValueExist("UPnPMode") Then
                            If chkTweak.Checked Then
                                nKey.SetValue("UPnPMode", 2, RegistryValueType.REG_DWORD)
                                chkTweak.Text = Uncheck
                                meInfo.AppendText("Registry change completed" & vbCrLf)
                            Else
                                nKey.SetValue("UPnPMode", 0, RegistryValueType.REG_DWORD)
                                chkTweak.Text = Check
                                meInfo.AppendText("Registry change completed." & vbCrLf)
                            End If
                        Else
                            'create value
                            If chkTweak.Checked Then
                                nKey.SetValue("UPnPMode", 2, RegistryValueType.REG_DWORD)
                                chkTweak.Text = Uncheck
                                meInfo.AppendText("Registry value created and saved." & vbCrLf)
                            End If
                        End If
                        nKey.Close()
                    End If

                Case 2
                    ' Both connection limits get the spin edit's value whichever one existed
                    ' before. The two branches below write the same values and differ only in the
                    ' message.
                    Dim RegPath As String = ReturnFileName(CheckForFolder("HTTPConnections", "NetworkTweaks"), "NetworkTweaks")
                    Dim nKey As RegistryKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Internet Settings", True)
                    If Not nKey Is Nothing Then
                        If Not File.Exists(RegPath) Then
                            nKey.ToBinary(RegPath)
                            meInfo.Text = "Registry key backed up to: " & RegPath & vbCrLf
                        End If
                        'check for value
                        If nKey.QueryOnValueExist("MaxConnectionsPerServer") Or nKey.QueryOnValueExist("MaxConnectionsPer1_0Server") Then
                            'modify existing value
                            nKey.SetValue("MaxConnectionsPerServer", seSpace.EditValue, RegistryValueType.REG_DWORD)
                            nKey.SetValue("MaxConnectionsPer1_0Server", seSpace.EditValue, RegistryValueType.REG_DWORD)
                            meInfo.AppendText("Registry change completed." & vbCrLf)
                        Else
                            'create value
                            nKey.SetValue("MaxConnectionsPerServer", seSpace.EditValue, RegistryValueType.REG_DWORD)
                            nKey.SetValue("MaxConnectionsPer1_0Server", seSpace.EditValue, RegistryValueType.REG_DWORD)
                            meInfo.AppendText("Registry value created and saved." & vbCrLf)
                        End If
                        nKey.Close()
                    End If

                Case 3
                    ' Checked writes the seven hardened values that AfterSelect tests for.
                    ' Unchecked writes 1, 1, 1, 7200000, 0, 1 and 0 in the same order. Either way,
                    ' PerformRouterDiscovery and SynAttackProtect change what tweaks 4 and 5 show.
                    Dim RegPath As String = ReturnFileName(CheckForFolder("TcpipDoSHardening", "NetworkTweaks"), "NetworkTweaks")
                    Dim nKey As RegistryKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\Tcpip\Parameters", True)
                    If Not nKey Is Nothing Then
                        If Not File.Exists(RegPath) Then
                            nKey.ToBinary(RegPath)
                            meInfo.Text = "Registry key backed up to: " & RegPath & vbCrLf
                        End If
                        'check for "EnableDeadGWDetect","EnableICMPRedirect","EnablePMTUDiscovery","KeepAliveTime","NoNameReleaseOnDemand","PerformRouterDiscovery","SynAttackProtect"
                        If nKey.QueryOnValueExist("EnableDeadGWDetect") And nKey.QueryOnValueExist("EnableICMPRedirect") And nKey.QueryOnValueExist("EnablePMTUDiscovery") And nKey.QueryOnValueExist("KeepAliveTime") And nKey.QueryOnValueExist("NoNameReleaseOnDemand") And nKey.QueryOnValueExist("PerformRouterDiscovery") And nKey.QueryOnValueExist("SynAttackProtect") Then
                            If chkTweak.Checked Then
                                'modify existing values
                                nKey.SetValue("EnableDeadGWDetect", 0, RegistryValueType.REG_DWORD)
                                nKey.SetValue("EnableICMPRedirect", 0, RegistryValueType.REG_DWORD)
                                nKey.SetValue("EnablePMTUDiscovery", 0, RegistryValueType.REG_DWORD)
                                nKey.SetValue("KeepAliveTime", 300000, RegistryValueType.REG_DWORD)
                                nKey.SetValue("NoNameReleaseOnDemand", 1, RegistryValueType.REG_DWORD)
                                nKey.SetValue("PerformRouterDiscovery", 0, RegistryValueType.REG_DWORD)
                                nKey.SetValue("SynAttackProtect", 2, RegistryValueType.REG_DWORD)
                                chkTweak.Text = Uncheck
                                meInfo.AppendText("Registry changes completed." & vbCrLf)
                            Else
                                nKey.SetValue("EnableDeadGWDetect", 1, RegistryValueType.REG_DWORD)
                                nKey.SetValue("EnableICMPRedirect", 1, RegistryValueType.REG_DWORD)
                                nKey.SetValue("EnablePMTUDiscovery", 1, RegistryValueType.REG_DWORD)
                                nKey.SetValue("KeepAliveTime", 7200000, RegistryValueType.REG_DWORD)
                                nKey.SetValue("NoNameReleaseOnDemand", 0, RegistryValueType.REG_DWORD)
                                nKey.SetValue("PerformRouterDiscovery", 1, RegistryValueType.REG_DWORD)
                                nKey.SetValue("SynAttackProtect", 0, RegistryValueType.REG_DWORD)
                                chkTweak.Text = Check
                                meInfo.AppendText("Registry changes completed." & vbCrLf)
                            End If
                        Else
                            If chkTweak.Checked Then
                                'create values
                                nKey.SetValue("EnableDeadGWDetect", 0, RegistryValueType.REG_DWORD)
                                nKey.SetValue("EnableICMPRedirect", 0, RegistryValueType.REG_DWORD)
                                nKey.SetValue("EnablePMTUDiscovery", 0, RegistryValueType.REG_DWORD)
                                nKey.SetValue("KeepAliveTime", 300000, RegistryValueType.REG_DWORD)
                                nKey.SetValue("NoNameReleaseOnDemand", 1, RegistryValueType.REG_DWORD)
                                nKey.SetValue("PerformRouterDiscovery", 0, RegistryValueType.REG_DWORD)
                                nKey.SetValue("SynAttackProtect", 2, RegistryValueType.REG_DWORD)
                                chkTweak.Text = Uncheck
                                meInfo.AppendText("Registry values created and saved." & vbCrLf)
                            End If
                        End If
                        nKey.Close()
                    End If
                Case 4
                    ' Checked writes PerformRouterDiscovery 0 and unchecked writes 1. A missing
                    ' value is created only when the box is checked.
                    Dim RegPath As String = ReturnFileName(CheckForFolder("DisableDHCPRouterDiscover", "NetworkTweaks"), "NetworkTweaks")
                    Dim nKey As RegistryKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\Tcpip\Parameters", True)
                    If Not nKey Is Nothing Then
                        If Not File.Exists(RegPath) Then
                            nKey.ToBinary(RegPath)
                            meInfo.Text = "Registry key backed up to: " & RegPath & vbCrLf
                        End If
                        'check for value
                        If nKey.QueryOnValueExist("PerformRouterDiscovery") Then
                            If chkTweak.Checked Then
                                nKey.SetValue("PerformRouterDiscovery", 0, RegistryValueType.REG_DWORD)
                                chkTweak.Text = Uncheck
                                meInfo.AppendText("Registry change completed." & vbCrLf)
                            Else
                                nKey.SetValue("PerformRouterDiscovery", 1, RegistryValueType.REG_DWORD)
                                chkTweak.Text = Check
                                meInfo.AppendText("Registry change completed." & vbCrLf)
                            End If
                        Else
                            If chkTweak.Checked Then
                                'create value
                                nKey.SetValue("PerformRouterDiscovery", 0, RegistryValueType.REG_DWORD)
                                chkTweak.Text = Uncheck
                                meInfo.AppendText("Registry value created and saved." & vbCrLf)
                            End If
                        End If
                        nKey.Close()
                    End If

                Case 5
                    ' Checked writes SynAttackProtect 2 and unchecked writes 0. A missing value is
                    ' created only when the box is checked.
                    Dim RegPath As String = ReturnFileName(CheckForFolder("SYNFloodProtect", "NetworkTweaks"), "NetworkTweaks")
                    Dim nKey As RegistryKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\Tcpip\Parameters", True)
                    If Not nKey Is Nothing Then
                        If Not File.Exists(RegPath) Then
                            nKey.ToBinary(RegPath)
                            meInfo.Text = "Registry key backed up to: " & RegPath & vbCrLf
                        End If
                        'check for value
                        If nKey.QueryOnValueExist("SynAttackProtect") Then
                            If chkTweak.Checked Then
                                nKey.SetValue("SynAttackProtect", 2, RegistryValueType.REG_DWORD)
                                chkTweak.Text = Uncheck
                                meInfo.AppendText("Registry change completed." & vbCrLf)
                            Else
                                nKey.SetValue("SynAttackProtect", 0, RegistryValueType.REG_DWORD)
                                chkTweak.Text = Check
                                meInfo.AppendText("Registry change completed." & vbCrLf)
                            End If
                        Else
                            If chkTweak.Checked Then
                                'create value
                                nKey.SetValue("SynAttackProtect", 2, RegistryValueType.REG_DWORD)
                                chkTweak.Text = Uncheck
                                meInfo.AppendText("Registry value created and saved." & vbCrLf)
                            End If
                        End If
                        nKey.Close()
                    End If

                ' Unknown tags, including 0 from the root node, write nothing and show no message.
                Case Else
                    Exit Select
            End Select
        Catch ex As Exception
            ' Any failure to open, back up or write the key ends the save with a message in meInfo.
            ' Values already written before the failure stay written.
            meInfo.AppendText(SaveErrMsg & tvTweaks.SelectedNode.Text & vbCrLf & ex.Message & vbCrLf)
            Exit Sub
        Finally
            ' Restores the normal cursor on every path, including the Exit Sub in the Catch above.
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
