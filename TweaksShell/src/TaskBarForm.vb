' A settings page for the shell that lists seven taskbar tweaks in a tree, shows each tweak's
' description from a local VistaDB table alongside its current value under HKEY_CURRENT_USER, and
' writes the user's choice back to the registry. Load connects the database and builds the tree.
' Selecting a node runs tvTweaks_AfterSelect, which loads the description and sets the checkbox or
' spin editor from the registry; editing either control enables Save. btnSave_Click passes the
' node's Tag to SaveTweaks, which for most tweaks first exports the key to a dated .reg backup and
' then writes the value. The integer Tag is the key shared by the tree, the description lookup and
' the save cases, so all three must keep the same numbering, and the isLoaded flag keeps the
' handlers idle until Load has finished.
Imports VistaDB.Sql
Imports VistaDB.DDA
Imports VistaDB
Imports BossMisc
Imports BossUI

Imports BlackBytes
Imports BlackBytes.Registry

Public Class TaskBarForm
    Inherits PluginPageForm
    ''' <summary>
    ''' Gate for every event handler, which returns at once while this is False. It is set in the
    ''' Finally block of Load, so it turns True even when loading failed partway.
    ''' </summary>
    Private isLoaded As Boolean = False
    ''' <summary>
    ''' Connected once in Load and kept for the life of the page; the table below is built on this
    ''' connection.
    ''' </summary>
    Private db As VistaDB.VistaDBDatabase
    ''' <summary>
    ''' Created in Load but opened and closed again on each tree selection, inside
    ''' tvTweaks_AfterSelect.
    ''' </summary>
    Private table As VistaDB.VistaDBTable
    ''' <summary>
    ''' Assigned only inside catch blocks, just before an error message is built for the failing
    ''' tweak.
    ''' </summary>
    Private TweakName As String = ""
    ''' <summary>
    ''' Built once in Load from whatever TweakName holds at that moment; each catch block then
    ''' appends the failing tweak's own name to the end of it.
    ''' </summary>
    Private OpenErrMsg As String = ""
    Private SaveErrMsg As String = ""
    ''' <summary>
    ''' Caption for the checkbox while the tweak is currently applied, so that unchecking it and
    ''' saving would undo the tweak.
    ''' </summary>
    Private Const Uncheck As String = "Uncheck to disable"
    ''' <summary>
    ''' Caption for the checkbox while the tweak is not applied, or while its registry value or key
    ''' is absent.
    ''' </summary>
    Private Const Check As String = "Check to enable"
    Private Const Create As String = "Check to enable"

#Region " Overrides from the baseclass "

    '------------------------------------------------------------------------
    'We always needs to overload the Hading property so that we know what page
    'we are working with.
    '------------------------------------------------------------------------
    Public Overrides ReadOnly Property Heading() As String
        Get
            Heading = "Windows Taskbar"
        End Get
    End Property

    '------------------------------------------------------------------------
    'We always need to overload the ID property so that we know what page
    'to register ourself for
    '------------------------------------------------------------------------
    Public Overrides ReadOnly Property ID() As String
        Get
            ID = "PRO$_BOSS_1"
        End Get
    End Property

    '------------------------------------------------------------------------
    'We always need to override the section property otherwise we will not
    'appear in the BOSS shell.
    '------------------------------------------------------------------------
    Public Overrides ReadOnly Property Section() As String
        Get
            Section = "TweaksShell"
        End Get
    End Property


#End Region

    '-------------------------------------------------------------------------
    'Used to load the help file information into the shells help window
    '-------------------------------------------------------------------------
    Private Sub LoadHelp()

    End Sub

    '-------------------------------------------------------------------------
    'Builds the treeview of available XP Tweaks in this category
    '-------------------------------------------------------------------------
    Private Sub BuildTree()
        ' The progress bar's maximum of 7 matches the seven tweak nodes, and each node adds one
        ' step. DoEvents lets the status bar repaint while the tree is still being built.
        statusInfo.ImageIndex = 4
        statusInfo.Caption = "Loading available information. Please Wait."
        pBar.Maximum = 7
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Application.DoEvents()
        Try
            ' The tree has one root whose Tag is Nothing, and seven children tagged 1 to 7. Each
            ' child holds one sub-node naming the Windows version, carrying the same Tag, so
            ' selecting either level loads and saves the same tweak.
            Dim newNode, subNode As TreeNode
            newNode = New TreeNode
            newNode.Text = "Taskbar Tweaks"
            ' A Tag of Nothing is what makes tvTweaks_AfterSelect hide the detail controls when
            ' the root is selected.
            newNode.Tag = Nothing
            newNode.ImageIndex = 0
            newNode.SelectedImageIndex = 0
            tvTweaks.Nodes.Add(newNode)

            newNode = New TreeNode
            newNode.Text = "Group similar taskbar buttons"
            ' Tag 1 selects Case 1 in both tvTweaks_AfterSelect and SaveTweaks, which read and
            ' write TaskbarGlomming.
            newNode.Tag = 1
            newNode.ImageIndex = 2
            newNode.SelectedImageIndex = 1
            tvTweaks.Nodes(0).Nodes.Add(newNode)

            subNode = New TreeNode
            ' The version sub-nodes use a smaller navy font and their own image, which sets them
            ' apart from the tweak nodes above them.
            subNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
            subNode.ForeColor = Color.Navy
            subNode.Text = "Windows XP"
            subNode.Tag = 1
            subNode.ImageIndex = 3
            subNode.SelectedImageIndex = 3
            newNode.Nodes.Add(subNode)
            ' One progress step per finished tweak; the seventh step brings the bar to its maximum
            ' of 7.
            barProgress.EditValue += 1
            Application.DoEvents()

            newNode = New TreeNode
            newNode.Text = "Set taskbar button group size"
            ' Tag 2 is the only tweak edited through the seCount spin editor instead of the
            ' checkbox.
            newNode.Tag = 2
            newNode.ImageIndex = 2
            newNode.SelectedImageIndex = 1
            tvTweaks.Nodes(0).Nodes.Add(newNode)

            subNode = New TreeNode
            subNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
            subNode.ForeColor = Color.Navy
            subNode.Text = "Windows XP"
            subNode.Tag = 2
            subNode.ImageIndex = 3
            subNode.SelectedImageIndex = 3
            newNode.Nodes.Add(subNode)
            barProgress.EditValue += 1
            Application.DoEvents()

            newNode = New TreeNode
            newNode.Text = "Clear past icons from notification tray"
            ' Tag 3 deletes values rather than setting them, and its save path makes no backup.
            newNode.Tag = 3
            newNode.ImageIndex = 2
            newNode.SelectedImageIndex = 1
            tvTweaks.Nodes(0).Nodes.Add(newNode)

            subNode = New TreeNode
            subNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
            subNode.ForeColor = Color.Navy
            subNode.Text = "Windows XP"
            subNode.Tag = 3
            subNode.ImageIndex = 3
            subNode.SelectedImageIndex = 3
            newNode.Nodes.Add(subNode)
            barProgress.EditValue += 1
            Application.DoEvents()

            newNode = New TreeNode
            newNode.Text = "Autohide inactive tray icons"
            newNode.Tag = 4
            newNode.ImageIndex = 2
            newNode.SelectedImageIndex = 1
            tvTweaks.Nodes(0).Nodes.Add(newNode)

            subNode = New TreeNode
            subNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
            subNode.ForeColor = Color.Navy
            subNode.Text = "Windows XP"
            subNode.Tag = 4
            subNode.ImageIndex = 3
            subNode.SelectedImageIndex = 3
            newNode.Nodes.Add(subNode)
            barProgress.EditValue += 1
            Application.DoEvents()

            newNode = New TreeNode
            newNode.Text = "Disable those pesky balloon tips"
            newNode.Tag = 5
            newNode.ImageIndex = 2
            newNode.SelectedImageIndex = 1
            tvTweaks.Nodes(0).Nodes.Add(newNode)

            subNode = New TreeNode
            subNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
            subNode.ForeColor = Color.Navy
            subNode.Text = "Windows XP"
            subNode.Tag = 5
            subNode.ImageIndex = 3
            subNode.SelectedImageIndex = 3
            newNode.Nodes.Add(subNode)
            barProgress.EditValue += 1
            Application.DoEvents()

            newNode = New TreeNode
            newNode.Text = "Disable taskbar context menu"
            ' Tag 6 is read and written under the Policies\Explorer key, not under
            ' Explorer\Advanced.
            newNode.Tag = 6
            newNode.ImageIndex = 2
            newNode.SelectedImageIndex = 1
            tvTweaks.Nodes(0).Nodes.Add(newNode)

            subNode = New TreeNode
            subNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
            subNode.ForeColor = Color.Navy
            subNode.Text = "All versions of Windows"
            subNode.Tag = 6
            subNode.ImageIndex = 3
            subNode.SelectedImageIndex = 3
            newNode.Nodes.Add(subNode)
            barProgress.EditValue += 1
            Application.DoEvents()

            newNode = New TreeNode
            newNode.Text = "Lock taskbar size and position"
            newNode.Tag = 7
            newNode.ImageIndex = 2
            newNode.SelectedImageIndex = 1
            tvTweaks.Nodes(0).Nodes.Add(newNode)

            subNode = New TreeNode
            subNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
            subNode.ForeColor = Color.Navy
            subNode.Text = "Windows XP"
            subNode.Tag = 7
            subNode.ImageIndex = 3
            subNode.SelectedImageIndex = 3
            newNode.Nodes.Add(subNode)
            barProgress.EditValue += 1
            Application.DoEvents()

            ' Selecting the root raises AfterSelect, but isLoaded is still False during Load, so
            ' the handler returns without touching the detail controls.
            tvTweaks.ExpandAll()
            tvTweaks.SelectedNode = tvTweaks.Nodes(0)

            ' Clears the status text and hides the bar again, putting the maximum back to 100.
            statusInfo.ImageIndex = -1
            statusInfo.Caption = ""
            pBar.Maximum = 100
            barProgress.EditValue = 0
            barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        Catch exp As Exception
            ' If any step throws, the status caption and progress bar stay as they were when the
            ' error occurred.
            MsgBox(exp.Message & vbNewLine & exp.StackTrace.ToString)
        End Try
    End Sub

    '-------------------------------------------------------------------------
    'Used to initially load the page
    '-------------------------------------------------------------------------
    Private Sub TaskBarForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters here. The error messages are built first, then the database must be
        ' connected before the table is created on it, and the tree is filled last.
        Try
            LoadHelp()
            Me.Refresh()

            Me.OpenErrMsg = "There has been an error trying to access the registry setting for: " & TweakName
            Me.SaveErrMsg = "There has been an error trying to save the new registry setting for: " & TweakName

            ' The database file is looked up in a data folder beside the executable; if it is
            ' missing, the exception goes to the catch below and table stays Nothing.
            db = New VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
            db.Connect()
            table = New VistaDBTable(db, "tweakInfo")

            ' The tree is cleared before BuildTree runs, so loading the page again does not add a
            ' second copy of the nodes.
            tvTweaks.Nodes.Clear()
            BuildTree()

            ' This intro text stays visible until the first tweak node is selected.
            meInfo.Text = "This page of tweaks will let you fine tune the Windows Taskbar where possible."

        Catch exp As Exception
            MsgBox(exp.Message & vbNewLine & exp.StackTrace.ToString)
        Finally
            ' Because this runs in Finally, the handlers come alive even after a failed load, when
            ' db or table may never have been created.
            isLoaded = True
        End Try
    End Sub

    ''' <summary>
    ''' Creates one directory level at a time and returns the deepest one. Example:
    ''' CheckForFolder("TaskbarGlomming", "TaskbarTweaks") returns
    ''' StartupPath\archives\TweakRegistryBackups\TweaksShell\TaskbarTweaks\TaskbarGlomming\
    ''' followed by the date stamp. Existing folders are left untouched.
    ''' </summary>
    Private Function CheckForFolder(ByVal whichTweak As String, ByVal whichPage As String) As String
        If Not System.IO.Directory.Exists(Application.StartupPath & "\archives") Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\archives")
        End If
        If Not System.IO.Directory.Exists(Application.StartupPath & "\archives\TweakRegistryBackups") Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\archives\TweakRegistryBackups")
        End If

        Dim spath As String = Application.StartupPath & "\archives\TweakRegistryBackups" & "\TweaksShell"
        If Not System.IO.Directory.Exists(spath) Then
            System.IO.Directory.CreateDirectory(spath)
        End If
        Dim newPath As String = spath & "\" & whichPage
        If Not System.IO.Directory.Exists(newPath) Then
            System.IO.Directory.CreateDirectory(newPath)
        End If
        Dim thePath As String = newPath & "\" & whichTweak
        If Not System.IO.Directory.Exists(thePath) Then
            System.IO.Directory.CreateDirectory(thePath)
        End If
        ' The last folder level is named after Boss.BossFunctions.FileDateStamp, so backups made
        ' under different stamps go into separate folders.
        Dim dateStamp As String = Boss.BossFunctions.FileDateStamp
        Dim tweakPath As String = thePath & "\" & dateStamp
        If Not System.IO.Directory.Exists(tweakPath) Then
            System.IO.Directory.CreateDirectory(tweakPath)
        End If
        Return tweakPath
    End Function

    ''' <summary>
    ''' Builds the full path regBackup_&lt;whichTweak&gt;_&lt;stamp&gt;.reg inside tweakPath.
    ''' FileDateStamp is read again here, in a call separate from the one in CheckForFolder.
    ''' </summary>
    Private Function ReturnFileName(ByVal tweakPath As String, ByVal whichTweak As String) As String
        Dim fName As String = tweakPath & "\" & "regBackup_" & whichTweak & "_" & Boss.BossFunctions.FileDateStamp & ".reg"
        Return fName
    End Function

    ''' <summary>
    ''' Once loading has finished, any edit enables Save; the check only avoids setting Enabled when
    ''' it is already True.
    ''' </summary>
    Private Sub seGroupSize_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not isLoaded Then
            Exit Sub
        End If
        If Not btnSave.Enabled Then
            btnSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the detail area for the selected node. It resets the controls, shows the description
    ''' from the tweakInfo table, reads the live registry value, and then disables Save so that
    ''' nothing is saved until the user changes something.
    ''' </summary>
    Private Sub tvTweaks_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect
        If Not isLoaded Then
            Exit Sub
        End If
        ' The root node has no tweak, so the checkbox, count panel and Save button are hidden.
        If e.Node.Tag Is Nothing Then
            pnlCount.Visible = False
            chkTweak.Visible = False
            btnSave.Visible = False
            Exit Sub
        End If

        ' These defaults reset the controls before each case, so a value or key that is absent
        ' shows the tweak as unchecked with Save disabled.
        Me.chkTweak.Checked = False
        Me.chkTweak.Enabled = True
        chkTweak.Visible = True
        Me.chkTweak.Text = "Enable this tweak"
        Me.seCount.Text = 0
        Me.pnlCount.Visible = False
        Me.btnSave.Enabled = False
        btnSave.Visible = True

        Me.meInfo.Text = ""

        ' The table is opened for each selection. Each case filters on tweakId = Tag + 34 (Tag 1
        ' gives 35, Tag 7 gives 41), reads the memo and closes the table again before touching the
        ' registry.
        table.Open()
        table.First()
        ' Sub-nodes carry their parent's Tag, so clicking "Windows XP" under a tweak shows the
        ' same details as clicking the tweak itself.
        Select Case CInt(e.Node.Tag)
            Case 1
                table.SetFilter("tweakId = 35")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Try
                    ' The key is opened read-only. A stored 1 shows as checked with the Uncheck
                    ' caption; any other value, an absent value or an absent key shows as
                    ' unchecked.
                    Dim xKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                    If Not xKey Is Nothing Then
                        If xKey.QueryOnValueExist("TaskbarGlomming") Then
                            Dim xTaskbarGlomming As Integer = xKey.QueryDwordValue("TaskbarGlomming")
                            If xTaskbarGlomming = 1 Then
                                Me.chkTweak.Checked = True
                                Me.chkTweak.Text = Uncheck
                                Me.chkTweak.Enabled = True
                            Else
                                Me.chkTweak.Checked = False
                                Me.chkTweak.Text = Check
                                Me.chkTweak.Enabled = True
                            End If
                        Else
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        End If
                        ' The key is closed only on the normal path. Any exception skips the close
                        ' and lands in the catch, where the error text replaces the description
                        ' just loaded.
                        xKey.Close()
                    Else
                        Me.chkTweak.Checked = False
                        Me.chkTweak.Text = Check
                        Me.chkTweak.Enabled = True
                    End If
                Catch exp As Exception
                    TweakName = "Taskbar Glomming"
                    Me.meInfo.Text = OpenErrMsg & TweakName
                End Try

            Case 2
                table.SetFilter("tweakId = 36")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                ' Group size is numeric, so the count panel is shown and the checkbox is hidden,
                ' even though the code below still sets the checkbox's state.
                If Me.pnlCount.Visible = False Then
                    Me.pnlCount.Visible = True
                    chkTweak.Visible = False
                End If
                Try
                    Dim xKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                    If Not xKey Is Nothing Then
                        If xKey.QueryOnValueExist("TaskbarGroupSize") Then
                            Dim xTaskbarGroupSize As Integer = xKey.QueryDwordValue("TaskbarGroupSize")
                            ' The stored DWORD goes into the spin editor as it is; an absent value
                            ' or absent key shows 0.
                            Me.seCount.EditValue = xTaskbarGroupSize
                        Else
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                            Me.seCount.EditValue = 0
                        End If
                        xKey.Close()
                    Else
                        Me.chkTweak.Checked = False
                        Me.chkTweak.Text = Check
                        Me.chkTweak.Enabled = True
                        Me.seCount.EditValue = 0
                    End If
                Catch exp As Exception
                    TweakName = "Taskbar Group Size"
                    Me.meInfo.Text = OpenErrMsg & TweakName
                End Try

            Case 3
                table.SetFilter("tweakId = 37")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Me.chkTweak.Enabled = True
                Try
                    ' For this tweak the presence of a value is the state. If IconStreams exists,
                    ' the icons have not been cleared, so the checkbox is left unchecked and
                    ' offers to clear them; if it is absent, the checkbox shows as checked. If the
                    ' key itself is absent, the defaults set above stay.
                    Dim xKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\TrayNotify", False)

                    If Not xKey Is Nothing Then
                        If xKey.QueryOnValueExist("IconStreams") Then
                            Me.chkTweak.Text = "Clear icons"
                            Me.chkTweak.Checked = False
                        Else
                            Me.chkTweak.Text = "Icons cleared"
                            Me.chkTweak.Checked = True
                        End If
                        xKey.Close()
                    End If
                Catch exp As Exception
                    TweakName = "Clear Notification Icons"
                    Me.meInfo.Text = OpenErrMsg & TweakName
                End Try

            Case 4
                table.SetFilter("tweakId = 38")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Try
                    ' EnableAutoTray sits directly under Explorer, not under Advanced. A stored 1
                    ' shows as checked; anything else shows as unchecked.
                    Dim xKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer", False)
                    If Not xKey Is Nothing Then
                        If xKey.QueryOnValueExist("EnableAutoTray") Then
                            Dim xEnableAutoTray As Integer = xKey.QueryDwordValue("EnableAutoTray")
                            If xEnableAutoTray = 1 Then
                                Me.chkTweak.Text = Uncheck
                                Me.chkTweak.Checked = True
                                Me.chkTweak.Enabled = True
                            Else
                                Me.chkTweak.Text = "Check to enable"
                                Me.chkTweak.Checked = False
                                Me.chkTweak.Enabled = True
                            End If
                        Else
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        End If
                        xKey.Close()
                    Else
                        Me.chkTweak.Checked = False
                        Me.chkTweak.Text = Check
                        Me.chkTweak.Enabled = True
                    End If
                Catch exp As Exception
                    TweakName = "Enable Auto Tray"
                    Me.meInfo.Text = OpenErrMsg & TweakName
                End Try

            Case 5
                table.SetFilter("tweakId = 39")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Try
                    ' The mapping is inverted because the tweak turns balloon tips off. A stored 0
                    ' shows as checked, and a stored 1 or any other value shows as unchecked,
                    ' which matches SaveTweaks writing 0 for checked.
                    Dim xKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                    If Not xKey Is Nothing Then
                        If xKey.QueryOnValueExist("EnableBalloonTips") Then
                            Dim xAutoBalloonTips As Integer = xKey.QueryDwordValue("EnableBalloonTips")

                            If xAutoBalloonTips = 0 Then
                                Me.chkTweak.Text = Uncheck
                                Me.chkTweak.Checked = True
                                Me.chkTweak.Enabled = True
                            Else
                                Me.chkTweak.Text = Check
                                Me.chkTweak.Checked = False
                                Me.chkTweak.Enabled = True
                            End If
                        Else
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        End If
                        xKey.Close()
                    Else
                        Me.chkTweak.Checked = False
                        Me.chkTweak.Text = Check
                        Me.chkTweak.Enabled = True
                    End If
                Catch exp As Exception
                    TweakName = "Enable Ballon Tips"
                    Me.meInfo.Text = OpenErrMsg & TweakName
                End Try

            Case 6
                table.SetFilter("tweakId = 40")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Try
                    ' Read from Policies\Explorer under HKEY_CURRENT_USER; an absent key or value
                    ' shows as unchecked.
                    Dim xKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                    If Not xKey Is Nothing Then
                        If xKey.QueryOnValueExist("NoTrayContextMenu") Then
                            Dim xNoTrayContextMenu As Integer = xKey.QueryDwordValue("NoTrayContextMenu")
                            ' A stored 1 (the menu is disabled) shows as checked, which matches
                            ' SaveTweaks writing 1 for checked and 0 for unchecked. Any other value
                            ' shows as unchecked.
                            If xNoTrayContextMenu = 1 Then
                                Me.chkTweak.Text = Uncheck
                                Me.chkTweak.Checked = True
                                Me.chkTweak.Enabled = True
                            Else
                                Me.chkTweak.Text = Check
                                Me.chkTweak.Checked = False
                                Me.chkTweak.Enabled = True
                            End If
                        Else
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        End If
                        xKey.Close()
                    Else
                        Me.chkTweak.Checked = False
                        Me.chkTweak.Text = Check
                        Me.chkTweak.Enabled = True
                    End If
                Catch exp As Exception
                    TweakName = "No Tray Context Menu"
                    Me.meInfo.Text = OpenErrMsg & TweakName
                End Try

            Case 7
                table.SetFilter("tweakId = 41")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Try
                    ' The mapping is inverted: a stored 0 means locked and shows as checked. In
                    ' that state the checkbox is also disabled, so an applied lock cannot be
                    ' unchecked from this page. Any other value shows as unchecked and editable.
                    Dim xKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                    If Not xKey Is Nothing Then
                        If xKey.QueryOnValueExist("TaskbarSizeMove") Then
                            Dim xSizeMove As Integer = xKey.QueryDwordValue("TaskbarSizeMove")
                            If xSizeMove = 0 Then
                                Me.chkTweak.Text = Uncheck
                                Me.chkTweak.Checked = True
                                Me.chkTweak.Enabled = False
                            Else
                                Me.chkTweak.Text = Check
                                Me.chkTweak.Checked = False
                                Me.chkTweak.Enabled = True
                            End If
                        Else
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        End If
                        xKey.Close()
                    Else
                        Me.chkTweak.Checked = False
                        Me.chkTweak.Text = Check
                        Me.chkTweak.Enabled = True
                    End If
                Catch exp As Exception
                    TweakName = "Taskbar Size Move"
                    Me.meInfo.Text = OpenErrMsg & TweakName
                End Try

        End Select

        ' Setting chkTweak.Checked in the cases above raises CheckedChanged, which enables Save.
        ' Disabling it here keeps a plain selection from looking like an unsaved edit.
        Me.btnSave.Enabled = False

    End Sub


    ''' <summary>
    ''' Runs both for user clicks and when AfterSelect sets Checked from code, which is why
    ''' AfterSelect disables Save again when it finishes.
    ''' </summary>
    Private Sub chkTweak_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTweak.CheckedChanged
        If Not isLoaded Then
            Exit Sub
        End If
        ' A Tag of Nothing, as on the root, converts to 0 and falls through to Case Else.
        Dim xTag As Integer = CInt(tvTweaks.SelectedNode.Tag)

        Select Case xTag
            ' For the group-size tweak the checkbox only enables the spin editor; Save is enabled
            ' by the editor's own change event.
            Case 2
                If Not Me.seCount.Enabled Then
                    Me.seCount.Enabled = True
                End If
            Case Else
                If Not btnSave.Enabled Then
                    btnSave.Enabled = True
                End If
        End Select

    End Sub

    '-------------------------------------------------------------------------
    'Function used to save the new tweak
    '-------------------------------------------------------------------------
    Private Sub SaveTweaks(ByVal pID As Integer)
        ' pID is the selected node's Tag, 1 to 7, and picks which registry value is written. Any
        ' other number writes nothing and only resets the cursor and the Save button.
        Me.Cursor = Cursors.WaitCursor

        Dim xKey As BlackBytes.Registry.RegistryKey
        Dim xStr As String


        Try
            Select Case pID

                Case 1
                    Try
                        ' Each backed-up case first builds the backup folder and file name, then
                        ' opens the key for writing. The key is exported with ToBinary only if
                        ' that file does not already exist, so the first backup under a given
                        ' stamp, taken before any change, is kept.
                        xStr = ReturnFileName(CheckForFolder("TaskbarGlomming", "TaskbarTweaks"), "TaskbarGlomming")
                        xKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)

                        If Not System.IO.File.Exists(xStr) Then
                            xKey.ToBinary(xStr)
                        End If

                        ' A checked box writes 1 (grouping on) and an unchecked box writes 0,
                        ' matching how AfterSelect reads the value back.
                        If Me.chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            xKey.SetValue("TaskbarGlomming", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            xKey.SetValue("TaskbarGlomming", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If

                        xKey.Close()

                    Catch exp As Exception
                        TweakName = "Taskbar Glomming"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 2
                    Try
                        xStr = ReturnFileName(CheckForFolder("TaskbarGroupSize", "TaskbarTweaks"), "TaskbarGroupSize")
                        xKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)

                        If Not System.IO.File.Exists(xStr) Then
                            xKey.ToBinary(xStr)
                        End If

                        ' The spin editor's text is converted with Convert.ToInt32. Text that is
                        ' not numeric throws, and the inner catch reports it in meInfo without
                        ' writing anything.
                        xKey.SetValue("TaskbarGroupSize", Convert.ToInt32(Me.seCount.Text), BlackBytes.Registry.RegistryValueType.REG_DWORD)

                        xKey.Close()
                    Catch exp As Exception
                        TweakName = "Taskbar Group Size"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 3
                    Try
                        ' No backup is taken for this tweak. The two values are deleted only when
                        ' the box is checked; unchecked, the key is just opened and closed.
                        xKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\TrayNotify", True)

                        If chkTweak.Checked Then
                            xKey.DeleteValue("IconStreams")
                            xKey.DeleteValue("PastIconsStream")
                        End If

                        xKey.Close()
                    Catch exp As Exception
                        TweakName = "Clear Notification Icons"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 4
                    Try
                        xStr = ReturnFileName(CheckForFolder("EnableAutoTray", "TaskbarTweaks"), "EnableAutoTray")
                        ' Writes EnableAutoTray under Explorer: 1 when checked, 0 when unchecked.
                        xKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer", True)

                        If Not System.IO.File.Exists(xStr) Then
                            xKey.ToBinary(xStr)
                        End If

                        If Me.chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            xKey.SetValue("EnableAutoTray", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            xKey.SetValue("EnableAutoTray", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If

                        xKey.Close()
                    Catch exp As Exception
                        TweakName = "Enable AutoTray"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 5
                    Try
                        ' The backup folder is spelled EnableBallonTips, while the file name uses
                        ' EnableBalloonTips; anyone looking for these backups has to search under
                        ' the folder spelling.
                        xStr = ReturnFileName(CheckForFolder("EnableBallonTips", "TaskbarTweaks"), "EnableBalloonTips")
                        xKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)

                        If Not System.IO.File.Exists(xStr) Then
                            xKey.ToBinary(xStr)
                        End If

                        ' The mapping is inverted to match AfterSelect: checked writes 0 (tips
                        ' off) and unchecked writes 1.
                        If Me.chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            xKey.SetValue("EnableBalloonTips", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            xKey.SetValue("EnableBalloonTips", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If

                        xKey.Close()
                    Catch exp As Exception
                        TweakName = "Enable Ballon Tips"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 6
                    Try
                        xStr = ReturnFileName(CheckForFolder("NoTrayContextMenu", "TaskbarTweaks"), "NoTrayContextMenu")
                        ' This policy key is opened for writing under HKEY_CURRENT_USER; checked
                        ' writes 1 and unchecked writes 0.
                        xKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)

                        If Not System.IO.File.Exists(xStr) Then
                            xKey.ToBinary(xStr)
                        End If

                        If Me.chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            xKey.SetValue("NoTrayContextMenu", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            xKey.SetValue("NoTrayContextMenu", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If

                        xKey.Close()
                    Catch exp As Exception
                        TweakName = "No Tray Context Menu"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 7
                    Try
                        xStr = ReturnFileName(CheckForFolder("TaskbarSizeMove", "TaskbarTweaks"), "TaskbarSizeMove")
                        xKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)

                        If Not System.IO.File.Exists(xStr) Then
                            xKey.ToBinary(xStr)
                        End If

                        ' Checked writes 0 (taskbar locked) and unchecked writes 1, the same
                        ' inverted mapping that AfterSelect reads.
                        If Me.chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            xKey.SetValue("TaskbarSizeMove", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            xKey.SetValue("TaskbarSizeMove", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If

                        xKey.Close()
                    Catch exp As Exception
                        TweakName = "Taskbar Size Move"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
            End Select
        Catch exp As Exception
            ' Each case already has its own catch, so this outer handler only sees what escapes
            ' them. It restores the cursor and disables Save, and the same two lines below run
            ' again afterwards.
            Me.Cursor = Cursors.Default
            btnSave.Enabled = False
        End Try

        ' Whether the save succeeds or fails, Save is disabled until the next edit; after a
        ' failure, meInfo shows the save error instead of the description.
        Me.Cursor = Cursors.Default
        btnSave.Enabled = False
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Save can be clicked before any node has been selected, so that case is ignored here.
        If tvTweaks.SelectedNode Is Nothing Then
            Exit Sub
        End If

        ' The node's Tag, or 0 for the root, picks the save case; a sub-node saves the same tweak
        ' as its parent.
        Dim xTag As Integer = CInt(tvTweaks.SelectedNode.Tag)
        SaveTweaks(xTag)
    End Sub

    ''' <summary>
    ''' Negative values are clamped before they are accepted, so -3 becomes 0 and the saved group
    ''' size is never below zero. Any change also enables Save.
    ''' </summary>
    Private Sub seCount_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles seCount.EditValueChanging
        If e.NewValue < 0 Then
            e.NewValue = 0
        End If
        Me.btnSave.Enabled = True
    End Sub

End Class
