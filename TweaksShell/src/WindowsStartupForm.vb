' Shows a tree of ten Windows startup and logon registry tweaks, and lets the user read and change
' each one. Selecting a node loads that tweak's description from the tweakInfo table and reads the
' current registry value. It then sets the checkbox, the prefetch combo or the colour editor to
' match. Editing one of those enables Save, which passes the selected node's Tag to SaveTweaks;
' SaveTweaks first writes a backup of the key into a dated folder under archives, then writes the
' new value. The Tag numbers 1 to 10 set in BuildTree link the tree, the selection handler and
' SaveTweaks, and isLoaded stops the change handlers from enabling Save until loading is over.
Imports Boss
Imports VistaDB
Imports BlackBytes.Registry
Imports DevExpress.XtraEditors
Imports System.Management
Imports System.IO
Imports DevExpress.Utils

Public Class WindowsStartupForm
    Inherits BossMisc.PluginPageForm

#Region " Private Variables "

    ''' <summary>
    ''' Stays False until the Load handler's Finally block runs. While it is False, the checkbox,
    ''' combo and colour handlers return at once, so control changes made during loading never
    ''' enable Save.
    ''' </summary>
    Private isLoaded As Boolean = False
    ''' <summary>
    ''' Opened once in the Load handler on data\tweakInfo.vdb under the application folder, and kept
    ''' for the life of the form.
    ''' </summary>
    Private db As VistaDBDatabase
    ''' <summary>
    ''' Bound to the tweakInfo table in the Load handler. It is opened and closed again on each tree
    ''' selection that carries a Tag, so it is only open while a description is being read.
    ''' </summary>
    Private table As VistaDBTable
    ''' <summary>
    ''' Checkbox caption shown when the registry already holds the tweak's "on" value, so the box is
    ''' ticked.
    ''' </summary>
    Const Uncheck As String = "Uncheck to disable"
    ''' <summary>
    ''' Checkbox caption shown when the tweak is off or its value or key is missing, so the box is
    ''' unticked.
    ''' </summary>
    Const Check As String = "Check to enable"
    Const Create As String = "Check to enable"
    ''' <summary>
    ''' Filled in each Catch block just before an error message is shown, and then appended to the
    ''' message.
    ''' </summary>
    Dim TweakName As String = ""
    ''' <summary>
    ''' Both messages are built once in the Load handler, while TweakName still has its initial
    ''' value. The Catch blocks later append the current TweakName to them.
    ''' </summary>
    Dim OpenErrMsg As String = ""
    Dim SaveErrMsg As String = ""

#End Region

#Region " Form Variables "
    ''' <summary>
    ''' Fixed page title returned through the overridden PluginPageForm property.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Windows Startup"
        End Get
    End Property

    ''' <summary>
    ''' Fixed identifier string returned through the overridden PluginPageForm property.
    ''' </summary>
    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property
    ''' <summary>
    ''' Fixed section name returned through the overridden PluginPageForm property. It matches the
    ''' TweaksShell folder that CheckForFolder uses for backups.
    ''' </summary>
    Public Overrides ReadOnly Property Section() As String
        Get
            Return "TweaksShell"
        End Get
    End Property

#End Region

#Region " Private Functions "

    Private Sub LoadHelp()
    End Sub

    ''' <summary>
    ''' Fills tvTweaks with one root and ten tweak nodes, each with one or two plain information
    ''' children, and advances the progress bar after each tweak. Each tweak node's Tag (1 to 10) is
    ''' the number that tvTweaks_AfterSelect, chkTweak_CheckedChanged and SaveTweaks all switch on.
    ''' Each child copies its parent's Tag, so clicking an info line shows and edits the same tweak
    ''' as clicking the tweak itself.
    ''' </summary>
    Private Sub BuildTree()
        ' Status caption and progress bar are shown for the duration of the build and reset at the
        ' end of this method.
        statusInfo.ImageIndex = 4

        statusInfo.Caption = "Loading available information. Please Wait."
        ' The maximum of 10 matches the ten "EditValue += 1" steps below, one per tweak, so the
        ' bar reaches the end exactly when the last tweak is added.
        pBar.Maximum = 10
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Application.DoEvents()

        Dim TreeNode As TreeNode
        Dim ChildOne, ChildTwo As TreeNode

        ' The root's Tag is Nothing. tvTweaks_AfterSelect uses that to hide every editing control
        ' when the root is selected.
        TreeNode = New TreeNode
        TreeNode.Text = "Windows Startup Tweaks"
        TreeNode.Tag = Nothing
        TreeNode.ImageIndex = 0
        TreeNode.SelectedImageIndex = 0
        tvTweaks.Nodes.Add(TreeNode)

        ' Tweak nodes use image 2 normally and image 1 when selected. The info children use image
        ' 3 in both states.
        ChildTwo = New TreeNode
        ChildTwo.Text = "Enable Welcome screen font smoothing"
        ChildTwo.Tag = 1
        ChildTwo.ImageIndex = 2
        ChildTwo.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(ChildTwo)

        ' Info children are drawn in a 9 pt Arial navy font, which sets them apart from the tweak
        ' nodes.
        ChildOne = New TreeNode
        ChildOne.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        ChildOne.ForeColor = Color.Navy
        ChildOne.Text = "Windows XP"
        ChildOne.Tag = 1
        ChildOne.ImageIndex = 3
        ChildOne.SelectedImageIndex = 3
        ChildTwo.Nodes.Add(ChildOne)

        ' Application.DoEvents lets the status bar repaint between nodes, because the build runs
        ' on the UI thread inside the Load handler.
        barProgress.EditValue += 1
        Application.DoEvents()

        ChildTwo = New TreeNode
        ChildTwo.Text = "Enable ability to skip startup programs on boot"
        ChildTwo.Tag = 2
        ChildTwo.ImageIndex = 2
        ChildTwo.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(ChildTwo)

        ChildOne = New TreeNode
        ChildOne.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        ChildOne.ForeColor = Color.Navy
        ChildOne.Text = "Windows 2000/XP"
        ChildOne.Tag = 2
        ChildOne.ImageIndex = 3
        ChildOne.SelectedImageIndex = 3
        ChildTwo.Nodes.Add(ChildOne)

        barProgress.EditValue += 1
        Application.DoEvents()

        ChildTwo = New TreeNode
        ChildTwo.Text = "Window Prefetch settings"
        ChildTwo.Tag = 3
        ChildTwo.ImageIndex = 2
        ChildTwo.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(ChildTwo)

        ChildOne = New TreeNode
        ChildOne.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        ChildOne.ForeColor = Color.Navy
        ChildOne.Text = "Windows XP"
        ChildOne.Tag = 3
        ChildOne.ImageIndex = 3
        ChildOne.SelectedImageIndex = 3
        ChildTwo.Nodes.Add(ChildOne)

        barProgress.EditValue += 1
        Application.DoEvents()

        ChildTwo = New TreeNode
        ChildTwo.Text = "Parse Windows autoexec.bat file"
        ChildTwo.Tag = 4
        ChildTwo.ImageIndex = 2
        ChildTwo.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(ChildTwo)

        ChildOne = New TreeNode
        ChildOne.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        ChildOne.ForeColor = Color.Navy
        ChildOne.Text = "Windows 2000/XP"
        ChildOne.Tag = 4
        ChildOne.ImageIndex = 3
        ChildOne.SelectedImageIndex = 3
        ChildTwo.Nodes.Add(ChildOne)

        barProgress.EditValue += 1
        Application.DoEvents()

        ChildTwo = New TreeNode
        ChildTwo.Text = "Enable create Last Known Good on system boot"
        ChildTwo.Tag = 5
        ChildTwo.ImageIndex = 2
        ChildTwo.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(ChildTwo)

        ChildOne = New TreeNode
        ChildOne.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        ChildOne.ForeColor = Color.Navy
        ChildOne.Text = "Windows 2000/XP"
        ChildOne.Tag = 5
        ChildOne.ImageIndex = 3
        ChildOne.SelectedImageIndex = 3
        ChildTwo.Nodes.Add(ChildOne)

        barProgress.EditValue += 1
        Application.DoEvents()

        ChildTwo = New TreeNode
        ChildTwo.Text = "Use XP Welcome screen as log on screen"
        ChildTwo.Tag = 6
        ChildTwo.ImageIndex = 2
        ChildTwo.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(ChildTwo)

        ChildOne = New TreeNode
        ChildOne.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        ChildOne.ForeColor = Color.Navy
        ChildOne.Text = "Windows XP"
        ChildOne.Tag = 6
        ChildOne.ImageIndex = 3
        ChildOne.SelectedImageIndex = 3
        ChildTwo.Nodes.Add(ChildOne)

        barProgress.EditValue += 1
        Application.DoEvents()

        ChildTwo = New TreeNode
        ChildTwo.Text = "Enable Fast User Switching"
        ChildTwo.Tag = 7
        ChildTwo.ImageIndex = 2
        ChildTwo.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(ChildTwo)

        ChildOne = New TreeNode
        ChildOne.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        ChildOne.ForeColor = Color.Navy
        ChildOne.Text = "Windows XP"
        ChildOne.Tag = 7
        ChildOne.ImageIndex = 3
        ChildOne.SelectedImageIndex = 3
        ChildTwo.Nodes.Add(ChildOne)

        ' Tweak 7 is the only tweak with two info children. Both carry Tag 7.
        ChildOne = New TreeNode
        ChildOne.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        ChildOne.ForeColor = Color.Navy
        ChildOne.Text = "Must be using the standard XP Welcome screen"
        ChildOne.Tag = 7
        ChildOne.ImageIndex = 3
        ChildOne.SelectedImageIndex = 3
        ChildTwo.Nodes.Add(ChildOne)

        barProgress.EditValue += 1
        Application.DoEvents()

        ChildTwo = New TreeNode
        ChildTwo.Text = "Force display of Administrator on Welcome screen"
        ChildTwo.Tag = 8
        ChildTwo.ImageIndex = 2
        ChildTwo.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(ChildTwo)

        ChildOne = New TreeNode
        ChildOne.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        ChildOne.ForeColor = Color.Navy
        ChildOne.Text = "Windows XP Professional"
        ChildOne.Tag = 8
        ChildOne.ImageIndex = 3
        ChildOne.SelectedImageIndex = 3
        ChildTwo.Nodes.Add(ChildOne)

        barProgress.EditValue += 1
        Application.DoEvents()

        ChildTwo = New TreeNode
        ChildTwo.Text = "Select logon screen background color"
        ChildTwo.Tag = 9
        ChildTwo.ImageIndex = 2
        ChildTwo.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(ChildTwo)

        ChildOne = New TreeNode
        ChildOne.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        ChildOne.ForeColor = Color.Navy
        ChildOne.Text = "All versions of Windows"
        ChildOne.Tag = 9
        ChildOne.ImageIndex = 3
        ChildOne.SelectedImageIndex = 3
        ChildTwo.Nodes.Add(ChildOne)

        barProgress.EditValue += 1
        Application.DoEvents()

        ChildTwo = New TreeNode
        ChildTwo.Text = "Enable email count on Welcome screen"
        ChildTwo.Tag = 10
        ChildTwo.ImageIndex = 2
        ChildTwo.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(ChildTwo)

        ChildOne = New TreeNode
        ChildOne.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        ChildOne.ForeColor = Color.Navy
        ChildOne.Text = "Windows XP"
        ChildOne.Tag = 10
        ChildOne.ImageIndex = 3
        ChildOne.SelectedImageIndex = 3
        ChildTwo.Nodes.Add(ChildOne)

        barProgress.EditValue += 1
        Application.DoEvents()

        ' Expanding everything shows each tweak's info lines without extra clicks.
        tvTweaks.ExpandAll()

        ' Selecting the root fires tvTweaks_AfterSelect with a Nothing Tag. That hides the
        ' checkbox, both panels and Save, so the page opens with only the tree and the intro text.
        tvTweaks.SelectedNode = tvTweaks.Nodes(0)
        ' Restores the status bar to its idle state: no image, empty caption, a maximum of 100,
        ' and the progress item hidden.
        statusInfo.ImageIndex = -1
        statusInfo.Caption = ""
        pBar.Maximum = 100
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    End Sub

#End Region

#Region " Form Events "

    ''' <summary>
    ''' Connects the description database, then builds the tree. Any exception is shown in meInfo.
    ''' isLoaded is still set, so the page opens even without the database.
    ''' </summary>
    Private Sub WindowsStartupForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Repaints the form before the database work so it does not appear blank while loading.
        Me.Refresh()

        ' The messages are composed here, before any handler can need them.
        OpenErrMsg = "There has been an error trying to access the registry setting for: " & TweakName
        SaveErrMsg = "There has been an error trying to save the new registry setting for: " & TweakName

        LoadHelp()

        Try
            ' The database path is fixed relative to the application folder. If the file is
            ' missing, Connect throws, the tree is not rebuilt and the Catch block reports the
            ' error.
            db = New VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
            table = New VistaDBTable(db, "tweakInfo")
            ' Connect runs before BuildTree. A failure therefore skips the tree build, so no tweak
            ' node can be selected against an unconnected table.
            db.Connect()

            ' Clears any nodes already in the tree so BuildTree adds its nodes to an empty tree
            ' and the root is at index 0. BuildTree relies on that when it uses tvTweaks.Nodes(0).
            tvTweaks.Nodes.Clear()

            Call Me.BuildTree()

            ' Set after BuildTree, because the root selection inside BuildTree runs AfterSelect.
            ' That handler leaves meInfo alone for the root, so this intro text is what stays
            ' visible.
            meInfo.Text = "This page of tweaks will let you fine tune the Windows startup process where possible."

        Catch ex As Exception
            meInfo.Text = "The tweak information could not be loaded: " & ex.Message
        Finally
            isLoaded = True
        End Try
    End Sub

#End Region

#Region " Saving Control Events "

    ''' <summary>
    ''' Builds the backup file path inside the folder from CheckForFolder. For example, a folder
    ''' ...\FontSmoothing\&lt;stamp&gt; and the name FontSmoothing give
    ''' ...\FontSmoothing\&lt;stamp&gt;\regBackup_FontSmoothing_&lt;stamp&gt;.reg. FileDateStamp is
    ''' read again here, separately from CheckForFolder's call.
    ''' </summary>
    Private Function ReturnFileName(ByVal tweakPath As String, ByVal whichTweak As String) As String
        Return tweakPath & "\regBackup_" & whichTweak & "_" & Boss.BossFunctions.FileDateStamp & ".reg"
    End Function

    ''' <summary>
    ''' Makes sure the backup folder chain
    ''' archives\TweakRegistryBackups\TweaksShell\&lt;whichPage&gt;\&lt;whichTweak&gt;\&lt;stamp&gt;
    ''' exists under the application folder, creating each missing level in order, and returns the
    ''' deepest path. If a folder cannot be created, the exception goes to the caller's Catch,
    ''' before any registry value is written.
    ''' </summary>
    Private Function CheckForFolder(ByVal whichTweak As String, ByVal whichPage As String) As String
        If Directory.Exists(Application.StartupPath & "\archives") = False Then Directory.CreateDirectory(Application.StartupPath & "\archives")
        If Directory.Exists(Application.StartupPath & "\archives\TweakRegistryBackups") = False Then Directory.CreateDirectory(Application.StartupPath & "\archives\TweakRegistryBackups")

        ' The TweaksShell segment is fixed, so every page that calls this method files its backups
        ' under the same tree. Pages are kept apart by whichPage.
        Dim TweakPath As String = Application.StartupPath & "\archives\TweakRegistryBackups\TweaksShell"

        If Directory.Exists(TweakPath) = False Then Directory.CreateDirectory(TweakPath)

        Dim pagePath As String = TweakPath & "\" & whichPage
        If Directory.Exists(pagePath) = False Then Directory.CreateDirectory(pagePath)
        Dim tweakFolder As String = pagePath & "\" & whichTweak
        If Directory.Exists(tweakFolder) = False Then Directory.CreateDirectory(tweakFolder)
        ' Each save gets its own stamp folder, so the backups of one tweak are grouped by the time
        ' of saving.
        Dim timeFolder As String = Boss.BossFunctions.FileDateStamp()
        Dim currentDateFolder As String = tweakFolder & "\" & timeFolder
        If Directory.Exists(currentDateFolder) = False Then Directory.CreateDirectory(currentDateFolder)

        Return currentDateFolder
    End Function

    ''' <summary>
    ''' Any change to the prefetch combo after loading enables Save. The SelectedIndex set by
    ''' tvTweaks_AfterSelect also lands here, but that handler disables Save again at its end.
    ''' </summary>
    Private Sub cboPrefetcher_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrefetcher.SelectedIndexChanged
        If isLoaded = False Then
            Exit Sub
        Else
            If btnSave.Enabled = False Then btnSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the logon colour editor: only changes made after loading enable Save.
    ''' </summary>
    Private Sub ceLogonScreen_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ceLogonScreen.EditValueChanged
        If isLoaded = False Then
            Exit Sub
        Else
            If btnSave.Enabled = False Then btnSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the right-hand side for the selected node. The Tag picks the tweak: its description
    ''' comes from the table and its current registry value decides the control state. The Tag
    ''' number plus 7 gives the table's tweakId; for example, Tag 4 reads tweakId 11.
    ''' </summary>
    Private Sub tvTweaks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect
        ' The root (Tag Nothing) shows no editor at all. The table is not opened on this path.
        If e.Node.Tag Is Nothing Then
            pnlColor.Visible = False
            pnlPrefetch.Visible = False
            chkTweak.Visible = False
            btnSave.Visible = False
        Else
            ' Resets the checkbox to unticked and disabled before the registry read. If the read
            ' fails in the Catch, the box stays disabled, so a tweak whose value could not be read
            ' cannot be toggled.
            chkTweak.Checked = False
            chkTweak.Enabled = False
            chkTweak.Text = "Enable this tweak"
            chkTweak.Visible = True
            pnlColor.Visible = False
            pnlPrefetch.Visible = False
            btnSave.Enabled = False
            btnSave.Visible = True

            meInfo.Text = ""
            Dim oKey As RegistryKey = Nothing
            ' Opened here and closed inside each Case right after the memo is read. Every Tag that
            ' BuildTree assigns (1 to 10) has a Case below that closes the table.
            table.Open()
            table.First()

            Select Case CInt(e.Node.Tag)
                Case 1
                    ' The filter selects the description row for this tweak. GetMemo reads its
                    ' "tweak" memo into meInfo, and the registry code after it can replace that
                    ' text with an error message.
                    table.SetFilter("tweakId = 8")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        'HKEY_CURRENT_USER, "Control Panel\Desktop", "FontSmoothing", , 2
                        oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Desktop", False)
                        Dim returnType As String
                        If oKey IsNot Nothing Then
                            ' The key is opened read-only. A missing key, a missing value, or any
                            ' value other than the string "2" leaves the box unticked with the
                            ' Check caption, and enabled.
                            If oKey.QueryOnValueExist("FontSmoothing") Then
                                returnType = oKey.QueryStringValue("FontSmoothing")
                                ' The comparison is on strings, so the value counts as on only
                                ' when it is exactly "2". SaveTweaks writes "2" or "0".
                                If returnType = "2" Then
                                    chkTweak.Checked = True
                                    chkTweak.Text = Uncheck
                                    chkTweak.Enabled = True
                                Else
                                    chkTweak.Checked = False
                                    chkTweak.Text = Check
                                    chkTweak.Enabled = True
                                End If
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                            End If
                            ' The key is closed on the normal path here, and in the Catch block if
                            ' an exception was thrown after it opened.
                            oKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        If Not oKey Is Nothing Then oKey.Close()
                        TweakName = "Font Smoothing"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 2
                    ' The tweak is on when the DWORD IgnoreShiftOveride under the machine Winlogon
                    ' key equals 1. This is the value name, spelling included, that SaveTweaks
                    ' writes.
                    table.SetFilter("tweakId = 9")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        'HKEY_LOCAL_MACHINE, "Software\Microsoft\Windows NT\CurrentVersion\Winlogon", "IgnoreShiftOveride", , 1
                        oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("Software\Microsoft\Windows NT\CurrentVersion\Winlogon", False)
                        Dim returnType As Long
                        If oKey IsNot Nothing Then
                            If oKey.QueryOnValueExist("IgnoreShiftOveride") Then
                                returnType = oKey.QueryDwordValue("IgnoreShiftOveride")
                                If returnType = 1 Then
                                    chkTweak.Checked = True
                                    chkTweak.Text = Uncheck
                                    chkTweak.Enabled = True
                                Else
                                    chkTweak.Checked = False
                                    chkTweak.Text = Check
                                    chkTweak.Enabled = True
                                End If
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                            End If
                            oKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        If Not oKey Is Nothing Then oKey.Close()
                        TweakName = "Ignore Shift Override"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 3
                    ' The prefetch tweak uses the combo panel instead of the checkbox. The panel
                    ' is shown and the checkbox hidden before the registry is read.
                    table.SetFilter("tweakId = 10")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    ' The Visible test only changes anything when the panel was hidden. The reset
                    ' above has just hidden it, so on this path it is always shown here.
                    If pnlPrefetch.Visible = False Then
                        pnlPrefetch.Visible = True
                        chkTweak.Visible = False
                    End If

                    Try
                        'HKEY_LOCAL_MACHINE, "SYSTEM\CurrentControlSet\Control\Session Manager\Memory Management\PrefetchParameters", "EnablePrefetcher", , 1
                        oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Control\Session Manager\Memory Management\PrefetchParameters", False)
                        If oKey IsNot Nothing Then
                            If oKey.QueryOnValueExist("EnablePrefetcher") Then
                                ' The DWORD is used directly as the combo index, so a value of 2
                                ' selects the third entry. If the value is missing, the combo
                                ' keeps its previous selection. A value outside the combo's range
                                ' throws, and the Catch shows the error message.
                                cboPrefetcher.SelectedIndex = oKey.QueryDwordValue("EnablePrefetcher")
                            End If
                            oKey.Close()
                        End If
                    Catch ex As Exception
                        If Not oKey Is Nothing Then oKey.Close()
                        TweakName = "Enable Prefetcher"""
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 4
                    ' ParseAutoexec is read as a string from the current user's Winlogon key, and
                    ' counts as on only when it equals "1".
                    table.SetFilter("tweakId = 11")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        'HKEY_CURRENT_USER, "Software\Microsoft\Windows NT\CurrentVersion\Winlogon", "ParseAutoexec", "String", Check
                        oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows NT\CurrentVersion\Winlogon", False)
                        Dim returnType As String
                        If oKey IsNot Nothing Then
                            If oKey.QueryOnValueExist("ParseAutoexec") Then
                                returnType = oKey.QueryStringValue("ParseAutoexec")
                                If returnType = "1" Then
                                    chkTweak.Checked = True
                                    chkTweak.Text = Uncheck
                                    chkTweak.Enabled = True
                                Else
                                    chkTweak.Checked = False
                                    chkTweak.Text = Check
                                    chkTweak.Enabled = True
                                End If
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                            End If
                            oKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        If Not oKey Is Nothing Then oKey.Close()
                        TweakName = "Parse AutoExec"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 5
                    ' ReportBootOk is read as a string from the machine Winlogon key, and counts
                    ' as on only when it equals "1".
                    table.SetFilter("tweakId = 12")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        'HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", "ReportBootOk", "String", Check
                        oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", False)
                        Dim returnType As String
                        If oKey IsNot Nothing Then
                            If oKey.QueryOnValueExist("ReportBootOk") Then
                                returnType = oKey.QueryStringValue("ReportBootOk")
                                If returnType = "1" Then
                                    chkTweak.Checked = True
                                    chkTweak.Text = Uncheck
                                    chkTweak.Enabled = True
                                Else
                                    chkTweak.Checked = False
                                    chkTweak.Text = Check
                                    chkTweak.Enabled = True
                                End If
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                            End If
                            oKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        If Not oKey Is Nothing Then oKey.Close()
                        TweakName = "Report Boot OK"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 6
                    ' LogonType is read as a DWORD from the machine Winlogon key. The value 1
                    ' ticks the box; 0, any other value or a missing value leaves it unticked.
                    table.SetFilter("tweakId = 13")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        'HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", "LogonType", , 1
                        oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", False)
                        Dim returnType As Long
                        If oKey IsNot Nothing Then
                            If oKey.QueryOnValueExist("LogonType") Then
                                returnType = oKey.QueryDwordValue("LogonType")
                                If returnType = 1 Then
                                    chkTweak.Checked = True
                                    chkTweak.Text = Uncheck
                                    chkTweak.Enabled = True
                                Else
                                    chkTweak.Checked = False
                                    chkTweak.Text = Check
                                    chkTweak.Enabled = True
                                End If
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                            End If
                            oKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        If Not oKey Is Nothing Then oKey.Close()
                        TweakName = "Logon Type"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 7
                    ' AllowMultipleTSSessions is read as a DWORD from the same Winlogon key, and
                    ' counts as on only when it equals 1.
                    table.SetFilter("tweakId = 14")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        'HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", "AllowMultipleTSSessions", , 1
                        oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", False)
                        Dim returnType As Long
                        If oKey IsNot Nothing Then
                            If oKey.QueryOnValueExist("AllowMultipleTSSessions") Then
                                returnType = oKey.QueryDwordValue("AllowMultipleTSSessions")
                                If returnType = 1 Then
                                    chkTweak.Checked = True
                                    chkTweak.Text = Uncheck
                                    chkTweak.Enabled = True
                                Else
                                    chkTweak.Checked = False
                                    chkTweak.Text = Check
                                    chkTweak.Enabled = True
                                End If
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                            End If
                            oKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        If Not oKey Is Nothing Then oKey.Close()
                        TweakName = "Allow Multiple TS Sessions"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 8
                    ' The DWORD named Administrator in the Winlogon key counts as on only when it
                    ' equals 1.
                    table.SetFilter("tweakId = 15")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        'HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", "Administrator", , 1
                        oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", False)
                        Dim returnType As Long
                        If oKey IsNot Nothing Then
                            If oKey.QueryOnValueExist("Administrator") Then
                                returnType = oKey.QueryDwordValue("Administrator")
                                If returnType = 1 Then
                                    chkTweak.Checked = True
                                    chkTweak.Text = Uncheck
                                    chkTweak.Enabled = True
                                Else
                                    chkTweak.Checked = False
                                    chkTweak.Text = Check
                                    chkTweak.Enabled = True
                                End If
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                            End If
                            oKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        If Not oKey Is Nothing Then oKey.Close()
                        TweakName = "Administrator"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 9
                    ' The colour tweak shows the colour panel instead of the checkbox, and loads
                    ' the editor from the default user profile's Background string.
                    table.SetFilter("tweakId = 16")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    If pnlColor.Visible = False Then
                        pnlColor.Visible = True
                        chkTweak.Visible = False
                    End If

                    Try
                        'HKEY_USERS, ".DEFAULT\Control Panel\Colors", "Background", "String", "58 110 165"
                        oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.Users).OpenSubKey(".DEFAULT\Control Panel\Colors", False)
                        If oKey IsNot Nothing Then
                            If oKey.QueryOnValueExist("Background") Then
                                ' The value is split on single spaces into red, green and blue.
                                ' For example, "58 110 165" gives r=58, g=110, b=165. Fewer than
                                ' three parts, a part that is not a number, or a component outside
                                ' 0 to 255 throws, and the Catch shows the error message.
                                Dim strArray() As String = oKey.QueryStringValue("Background").Split(" "c)
                                oKey.Close()
                                ' The key is already closed at this point, so a parse failure
                                ' below leaves nothing open.
                                Dim r As Integer = Convert.ToInt32(strArray(0))
                                Dim g As Integer = Convert.ToInt32(strArray(1))
                                Dim b As Integer = Convert.ToInt32(strArray(2))
                                ' Assigning Color fires ceLogonScreen_EditValueChanged, which
                                ' enables Save. The reset at the end of this handler turns Save
                                ' off again.
                                ceLogonScreen.Color = System.Drawing.Color.FromArgb(r, g, b)
                            Else
                                oKey.Close()
                            End If
                        End If
                    Catch ex As Exception
                        TweakName = "Background"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 10
                    ' MessageExpiryDays is read as a DWORD from the current user's UnreadMail key.
                    ' It counts as on only when it equals exactly 3, so a value such as 5 shows as
                    ' unticked, and saving in that state writes 0.
                    table.SetFilter("tweakId = 17")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        'HKEY_CURRENT_USER, "Software\Microsoft\Windows\CurrentVersion\UnreadMail", "MessageExpiryDays", , 3
                        oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\UnreadMail", False)
                        Dim returnType As Long
                        If oKey IsNot Nothing Then
                            If oKey.QueryOnValueExist("MessageExpiryDays") Then
                                returnType = oKey.QueryDwordValue("MessageExpiryDays")
                                If returnType = 3 Then
                                    chkTweak.Checked = True
                                    chkTweak.Text = Uncheck
                                    chkTweak.Enabled = True
                                Else
                                    chkTweak.Checked = False
                                    chkTweak.Text = Check
                                    chkTweak.Enabled = True
                                End If
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                            End If
                            oKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        If Not oKey Is Nothing Then oKey.Close()
                        TweakName = "Message Expiry Days"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
            End Select

            ' Setting chkTweak.Checked, the combo index or the colour above fires the change
            ' handlers, which enable Save. Disabling it here means Save only lights up after the
            ' user's own edit.
            btnSave.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' For the checkbox tweaks, a tick change enables Save. For Tags 3 and 9, it enables the combo
    ''' or the colour editor instead. A Nothing Tag converts to 0 under CInt and falls to Case Else.
    ''' </summary>
    Private Sub chkTweak_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTweak.CheckedChanged
        If isLoaded = False Then
            Exit Sub
        Else
            Select Case CInt(tvTweaks.SelectedNode.Tag)
                Case 3
                    If cboPrefetcher.Enabled = False Then cboPrefetcher.Enabled = True
                Case 9
                    If ceLogonScreen.Enabled = False Then ceLogonScreen.Enabled = True
                ' Every tweak other than 3 and 9 is saved straight from the checkbox state.
                Case Else
                    If btnSave.Enabled = False Then btnSave.Enabled = True
            End Select
        End If
    End Sub

#End Region
#Region " Save Functions "
    ''' <summary>
    ''' Writes the value for tweak pID, matching the Tags from BuildTree. Each case opens the key
    ''' for writing, creating it if it is missing, and dumps the key to a backup file if that file
    ''' does not yet exist. Only then does it write the value from the control. A failure in a case
    ''' shows SaveErrMsg with that tweak's name, and the Finally always restores the cursor and
    ''' disables Save. A pID with no matching Case writes nothing.
    ''' </summary>
    Private Sub SaveTweaks(ByVal pID As Integer)

        ' The wait cursor is set before the Try, so the Finally below restores it on every path.
        Me.Cursor = Cursors.WaitCursor

        Try
            Select Case pID
                Case 1
                    Try
                        'HKEY_CURRENT_USER, "Control Panel\Desktop", "FontSmoothing", , 2
                        Dim oKey As RegistryKey = _
                           RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Desktop", True)
                        ' The backup path is computed, and its folders created, before the value
                        ' is written. If folder creation throws, the Catch runs and the registry
                        ' stays untouched.
                        Dim backupFile As String = ReturnFileName(CheckForFolder("FontSmoothing", "WindowsStartupTweaks"), "FontSmoothing")

                        ' OpenSubKey returning Nothing is treated as a missing key, and
                        ' CreateSubKey makes it so the write can go ahead.
                        If (oKey Is Nothing) Then
                            oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).CreateSubKey("Control Panel\Desktop")
                        End If
                        ' The dump is skipped when a file with the same path already exists. A
                        ' second save that lands on the same stamp therefore keeps the first dump,
                        ' taken before the first change.
                        If System.IO.File.Exists(backupFile) = False Then
                            oKey.ToBinary(backupFile)
                        End If
                        ' The caption is switched to match the new state at once, so it matches
                        ' what tvTweaks_AfterSelect would show after re-reading the value.
                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            oKey.SetValue("FontSmoothing", "2")
                            ' FontSmoothing is written as the string "2" or "0", and
                            ' FontSmoothingType as the integer 2 or 0. tvTweaks_AfterSelect only
                            ' checks FontSmoothing against "2".
                            oKey.SetValue("FontSmoothingType", 2)
                        Else
                            chkTweak.Text = Check
                            oKey.SetValue("FontSmoothing", "0")
                            oKey.SetValue("FontSmoothingType", 0)
                        End If
                        oKey.Close()
                    Catch ex As Exception
                        TweakName = "Font Smoothing"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 2
                    Try
                        'HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", "IgnoreShiftOveride", , 1
                        Dim oKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", True)
                        ' The backup folder and file use the name IgnoreShiftOverride, while the
                        ' registry value written below is named IgnoreShiftOveride, the same name
                        ' tvTweaks_AfterSelect reads.
                        Dim backupFile As String = ReturnFileName(CheckForFolder("IgnoreShiftOverride", "WindowsStartupTweaks"), "IgnoreShiftOverride")
                        If (oKey Is Nothing) Then
                            oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).CreateSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon")
                        End If
                        If System.IO.File.Exists(backupFile) = False Then
                            oKey.ToBinary(backupFile)
                        End If
                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            ' Integer 1 or 0. tvTweaks_AfterSelect reads this back with
                            ' QueryDwordValue and treats 1 as on.
                            oKey.SetValue("IgnoreShiftOveride", 1)
                        Else
                            chkTweak.Text = Check
                            oKey.SetValue("IgnoreShiftOveride", 0)
                        End If
                        oKey.Close()
                    Catch ex As Exception
                        TweakName = "Ignore Shift Override"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 3
                    Try
                        'HKEY_LOCAL_MACHINE, "SYSTEM\CurrentControlSet\Control\Session Manager\Memory Management\PrefetchParameters", "EnablePrefetcher", , 1
                        Dim oKey As RegistryKey = _
                            RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Control\Session Manager\Memory Management\PrefetchParameters", True)
                        ' The prefetch value comes from the combo's text, not the checkbox.
                        Dim backupFile As String = ReturnFileName(CheckForFolder("EnablePrefetcher", "WindowsStartupTweaks"), "EnablePrefetcher")
                        If (oKey Is Nothing) Then
                            oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).CreateSubKey("SYSTEM\CurrentControlSet\Control\Session Manager\Memory Management\PrefetchParameters")
                        End If
                        If System.IO.File.Exists(backupFile) = False Then
                            oKey.ToBinary(backupFile)
                        End If
                        ' Only the first character of the combo text is parsed. For example, text
                        ' beginning with "3" writes 3. Empty text or a non-digit first character
                        ' throws, and the Catch shows the error message before anything is
                        ' written.
                        Dim thisVal As Integer = Convert.ToInt32(cboPrefetcher.Text.Substring(0, 1))
                        oKey.SetValue("EnablePrefetcher", thisVal)
                        oKey.Close()
                    Catch ex As Exception
                        TweakName = "Enable Prefetcher"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 4
                    Try
                        'HKEY_CURRENT_USER, "Software\Microsoft\Windows NT\CurrentVersion\Winlogon", "ParseAutoexec", "String", Check
                        Dim oKey As RegistryKey = _
                            RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows NT\CurrentVersion\Winlogon", True)
                        ' ParseAutoexec is written as the string "1" or "0" under the current
                        ' user's Winlogon key, matching the string comparison in
                        ' tvTweaks_AfterSelect.
                        Dim backupFile As String = ReturnFileName(CheckForFolder("ParseAutoexec", "WindowsStartupTweaks"), "ParseAutoexec")
                        If (oKey Is Nothing) Then
                            oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).CreateSubKey("Software\Microsoft\Windows NT\CurrentVersion\Winlogon")
                        End If
                        If System.IO.File.Exists(backupFile) = False Then
                            oKey.ToBinary(backupFile)
                        End If
                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            ' The value is a string, not an integer, because tvTweaks_AfterSelect
                            ' reads it with QueryStringValue.
                            oKey.SetValue("ParseAutoexec", "1")
                        Else
                            chkTweak.Text = Check
                            oKey.SetValue("ParseAutoexec", "0")
                        End If
                        oKey.Close()
                    Catch ex As Exception
                        TweakName = "Parse Autoexec"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 5
                    Try
                        'HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", "ReportBootOk", "String", Check
                        Dim oKey As RegistryKey = _
                            RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", True)
                        ' ReportBootOk is written as the string "1" or "0" under the machine
                        ' Winlogon key.
                        Dim backupFile As String = ReturnFileName(CheckForFolder("ReportBootOk", "WindowsStartupTweaks"), "ReportBootOk")
                        If (oKey Is Nothing) Then
                            oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).CreateSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon")
                        End If
                        If System.IO.File.Exists(backupFile) = False Then
                            oKey.ToBinary(backupFile)
                        End If
                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            oKey.SetValue("ReportBootOk", "1")
                        Else
                            chkTweak.Text = Check
                            oKey.SetValue("ReportBootOk", "0")
                        End If
                        oKey.Close()
                    Catch ex As Exception
                        TweakName = "Report Boot Ok"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 6
                    Try
                        'HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", "LogonType", , 1
                        Dim oKey As RegistryKey = _
                            RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", True)
                        ' LogonType is written as the integer 1 or 0, which tvTweaks_AfterSelect
                        ' reads back as a DWORD.
                        Dim backupFile As String = ReturnFileName(CheckForFolder("LogonType", "WindowsStartupTweaks"), "LogonType")
                        If (oKey Is Nothing) Then
                            oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).CreateSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon")
                        End If
                        If System.IO.File.Exists(backupFile) = False Then
                            oKey.ToBinary(backupFile)
                        End If
                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            oKey.SetValue("LogonType", 1)
                        Else
                            chkTweak.Text = Check
                            oKey.SetValue("LogonType", 0)
                        End If
                        oKey.Close()
                    Catch ex As Exception
                        TweakName = "Logon Type"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 7
                    Try
                        'HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", "AllowMultipleTSSessions", , 1
                        Dim oKey As RegistryKey = _
                            RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", True)
                        ' AllowMultipleTSSessions is written as the integer 1 or 0 under the
                        ' machine Winlogon key.
                        Dim backupFile As String = ReturnFileName(CheckForFolder("AllowMultipleTSSessions", "WindowsStartupTweaks"), "AllowMultipleTSSessions")
                        If (oKey Is Nothing) Then
                            oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).CreateSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon")
                        End If
                        If System.IO.File.Exists(backupFile) = False Then
                            oKey.ToBinary(backupFile)
                        End If
                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            oKey.SetValue("AllowMultipleTSSessions", 1)
                        Else
                            chkTweak.Text = Check
                            oKey.SetValue("AllowMultipleTSSessions", 0)
                        End If
                        oKey.Close()
                    Catch ex As Exception
                        TweakName = "Allow Multiple TS Sessions"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 8
                    Try
                        'HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", "Administrator", , 1
                        Dim oKey As RegistryKey = _
                            RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", True)
                        ' The Administrator value is written as the integer 1 or 0 under the
                        ' machine Winlogon key.
                        Dim backupFile As String = ReturnFileName(CheckForFolder("Administrator", "WindowsStartupTweaks"), "Administrator")
                        If (oKey Is Nothing) Then
                            oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).CreateSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon")
                        End If
                        If System.IO.File.Exists(backupFile) = False Then
                            oKey.ToBinary(backupFile)
                        End If
                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            oKey.SetValue("Administrator", 1)
                        Else
                            chkTweak.Text = Check
                            oKey.SetValue("Administrator", 0)
                        End If
                        oKey.Close()
                    Catch ex As Exception
                        TweakName = "Administrator"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 9
                    Try
                        'HKEY_USERS, ".DEFAULT\Control Panel\Colors", "Background", "String", "58 110 165"
                        Dim newColor As System.Drawing.Color = CType(ceLogonScreen.EditValue, System.Drawing.Color)
                        Dim r As Integer = newColor.R
                        Dim g As Integer = newColor.G
                        Dim b As Integer = newColor.B
                        ' Rebuilds the space-separated form that tvTweaks_AfterSelect parses. For
                        ' example, R=58, G=110, B=165 gives "58 110 165". Alpha is dropped.
                        Dim newVal As String = r.ToString & " " & g.ToString & " " & b.ToString

                        Dim oKey As RegistryKey = _
                            RegistryDatabase.OpenBaseKey(RegistryRootKey.Users).OpenSubKey(".DEFAULT\Control Panel\Colors", True)
                        Dim backupFile As String = _
                            ReturnFileName(CheckForFolder("Background", "WindowsStartupTweaks"), "Background")
                        If (oKey Is Nothing) Then
                            oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.Users).CreateSubKey(".DEFAULT\Control Panel\Colors")
                        End If
                        If System.IO.File.Exists(backupFile) = False Then
                            oKey.ToBinary(backupFile)
                        End If
                        ' Written as a string in the default user profile's Colors key, the same
                        ' place tvTweaks_AfterSelect reads it from.
                        oKey.SetValue("Background", newVal)
                        oKey.Close()

                    Catch ex As Exception
                        TweakName = "Background"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 10
                    Try
                        'HKEY_CURRENT_USER, "Software\Microsoft\Windows\CurrentVersion\UnreadMail", "MessageExpiryDays", , 3
                        Dim oKey As RegistryKey = _
                            RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\UnreadMail", True)
                        ' MessageExpiryDays is written as 3 when ticked and 0 when unticked,
                        ' matching the "equals 3" test in tvTweaks_AfterSelect.
                        Dim backupFile As String = ReturnFileName(CheckForFolder("MessageExpiryDays", "WindowsStartupTweaks"), "MessageExpiryDays")
                        If (oKey Is Nothing) Then
                            oKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\UnreadMail")
                        End If
                        If System.IO.File.Exists(backupFile) = False Then
                            oKey.ToBinary(backupFile)
                        End If
                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            oKey.SetValue("MessageExpiryDays", 3)
                        Else
                            chkTweak.Text = Check
                            oKey.SetValue("MessageExpiryDays", 0)
                        End If
                        oKey.Close()
                    Catch ex As Exception
                        TweakName = "Message Expiry Days"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

            End Select
        Catch ex As Exception
        Finally
            ' Runs after every case, including a failed one, so Save stays disabled until the next
            ' edit.
            Me.Cursor = Cursors.Default
            btnSave.Enabled = False
        End Try
    End Sub
    ''' <summary>
    ''' Saves the tweak of the selected node. Child nodes carry their parent's Tag, so saving from
    ''' an info line saves its tweak.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' With no selection, the click does nothing.
        If tvTweaks.SelectedNode Is Nothing Then
        Else
            ' The root's Nothing Tag converts to 0, and SaveTweaks has no Case for 0, so only its
            ' Finally runs.
            Dim selectedTweak As Integer = CInt(tvTweaks.SelectedNode.Tag)
            Call SaveTweaks(selectedTweak)
        End If
    End Sub

#End Region

End Class
