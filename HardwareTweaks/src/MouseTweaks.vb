' Shows a tree of five mouse-related registry tweaks. For each tweak it reads a description from a
' VistaDB table and the current value from the registry, and it writes the user's choice back
' after backing the key up to a dated file. On load the form connects to the tweak database and
' builds the tree. Selecting a node runs tvTweaks_AfterSelect, which uses the node's integer Tag
' to pick the description row, registry key and value, then sets the check box or the queue-size
' editor. Editing either control enables Save, and btnSave_Click passes the selected Tag to
' SaveTweaks, which places a backup through CheckForFolder and ReturnFileName before writing.
Imports BlackBytes.Registry
Imports DevExpress.XtraBars
Imports VistaDB
Imports VistaDB.Provider
Public Class MouseTweaks

    Inherits BossMisc.PluginPageForm

    ''' <summary>
    ''' Stays False until the database is connected and the tree is built. The two edit handlers
    ''' test it, so control changes made before then do not enable Save.
    ''' </summary>
    Dim isLoaded As Boolean = False
    ''' <summary>
    ''' Assigned only in the load handler. The table is opened, filtered and closed again on each
    ''' tree selection to fetch one description memo.
    ''' </summary>
    Dim db As VistaDBDatabase
    Dim table As VistaDBTable
    ''' <summary>
    ''' Check-box captions: Uncheck is shown while the setting is on, Check while it is off. Create
    ''' holds the same text as Check and is the caption set before a tweak's registry value has been
    ''' read.
    ''' </summary>
    Const Uncheck As String = "Uncheck to disable"
    Const Check As String = "Check to enable"
    Const Create As String = "Check to enable"
    ''' <summary>
    ''' Still empty when the load handler builds the two error prefixes, so each prefix ends in
    ''' "for: " and each case appends its own tweak name.
    ''' </summary>
    Dim TweakName As String = ""
    Dim OpenErrMsg As String = ""
    Dim SaveErrMsg As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Heading, ID and Section override members of the plugin base page and each return a fixed
    ''' string.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Heading = "Mouse Tweaks"
        End Get
    End Property

    Public Overrides ReadOnly Property ID() As String
        Get
            ID = "PRO$_BOSS_1"
        End Get
    End Property

    Public Overrides ReadOnly Property Section() As String
        Get
            Section = "HardwareTweaks"
        End Get
    End Property

    Private Sub LoadHelp()

    End Sub

    ''' <summary>
    ''' Builds one root node and five tweak nodes, each with one child naming the Windows versions
    ''' it applies to. A tweak node and its child carry the same integer Tag (1 to 5), so selecting
    ''' either one shows the same tweak. The root's Tag is Nothing, which AfterSelect treats as no
    ''' tweak. These Tag numbers must match the Case values in tvTweaks_AfterSelect and SaveTweaks.
    ''' </summary>
    Private Sub BuildTree()
        ' Load tree.
        ' Mouse Tweaks
        '     Detect accidental double clicks
        '          All windows
        '     Change mouse buffer size
        '          Windows 2000/XP
        '     Display mouse pointer trails
        '          All windows
        '     Reverse mouse buttons
        '          All windows
        '     Mouse Snap To
        '          All windows
        Dim tn1 As TreeNode
        Dim tn As New TreeNode
        ' The status item and progress bar are shown for the duration of the build and reset at
        ' the end of the method.
        statusInfo.ImageIndex = 4
        statusInfo.Caption = "Loading available tweaks"
        ' A maximum of 5 matches the five increments below, one per tweak, so the bar reads full
        ' after the last node. The end of the method puts the maximum back to 100.
        pBar.Maximum = 5
        barProgress.EditValue = 0
        barProgress.Visibility = BarItemVisibility.Always
        ' DoEvents lets the status text and bar repaint between steps, since the build runs on the
        ' UI thread.
        Application.DoEvents()

        tn.Text = "Mouse Tweaks"
        tn.Tag = Nothing
        tn.ImageIndex = 0
        tn.SelectedImageIndex = 0
        tvTweaks.Nodes.Add(tn)

        tn = New TreeNode
        tn.Text = "Detect accidental double clicks"
        tn.Tag = 1

        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        ' Nodes(0) is the root added above, so every tweak node becomes a direct child of it.
        tvTweaks.Nodes(0).Nodes.Add(tn)

        tn1 = New TreeNode
        ' The version child gets a regular navy Arial font and image 3, which sets it apart from
        ' the tweak node it describes.
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All Windows"
        tn1.Tag = 1
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()
        
        tn = New TreeNode
        tn.Text = "Change mouse buffer size"
        tn.Tag = 2

        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)

        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "Windows 2000/XP"
        tn1.Tag = 2
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()
        

        tn = New TreeNode
        tn.Text = "Display mouse pointer trails"
        tn.Tag = 3

        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)

        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All Windows"
        tn1.Tag = 3
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()
        

        tn = New TreeNode
        tn.Text = "Reverse mouse buttons"
        tn.Tag = 4

        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)

        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All Windows"
        tn1.Tag = 4
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()
        
        tn = New TreeNode
        ' Doubled quotes inside a VB string yield one quote, so the node text reads Mouse "Snap
        ' To".
        tn.Text = "Mouse ""Snap To"""
        tn.Tag = 5

        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)

        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All Windows"
        tn1.Tag = 5
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvTweaks.ExpandAll()
        ' Selecting the root raises AfterSelect with a Nothing tag, which hides the edit controls
        ' until a tweak is picked. This happens before the load handler sets isLoaded.
        tvTweaks.SelectedNode = tvTweaks.Nodes(0)

        statusInfo.ImageIndex = -1
        statusInfo.Caption = ""
        pBar.Maximum = 100
        barProgress.EditValue = 0
        barProgress.Visibility = BarItemVisibility.Never
    End Sub

    ''' <summary>
    ''' Creates, one level at a time, the folder
    ''' StartupPath\archives\TweakRegistryBackups\HardwareTweaks\&lt;whichPage&gt;\&lt;whichTweak&gt;\&lt;stamp&gt;
    ''' and returns its path. Each level is created only if missing, so repeat calls leave existing
    ''' folders and backup files in place. For example, CheckForFolder("MouseTrails", "MouseTweaks")
    ''' returns ...\HardwareTweaks\MouseTweaks\MouseTrails\ followed by the FileDateStamp value.
    ''' </summary>
    Private Function CheckForFolder(ByVal whichTweak As String, ByVal whichPage As String) As String
        If Not IO.Directory.Exists(Application.StartupPath & "\archives") Then
            IO.Directory.CreateDirectory(Application.StartupPath & "\archives")
        End If

        If Not IO.Directory.Exists(Application.StartupPath & "\archives\TweakRegistryBackups") Then
            IO.Directory.CreateDirectory(Application.StartupPath & "\archives\TweakRegistryBackups")
        End If

        Dim TweaksPath As String = Application.StartupPath & "\archives\TweakRegistryBackups\HardwareTweaks"
        If Not IO.Directory.Exists(TweaksPath) Then
            IO.Directory.CreateDirectory(TweaksPath)
        End If

        Dim tweakPagePath As String = TweaksPath & "\" & whichPage
        If Not IO.Directory.Exists(tweakPagePath) Then
            IO.Directory.CreateDirectory(tweakPagePath)
        End If

        Dim tweakPath As String = tweakPagePath & "\" & whichTweak
        If Not IO.Directory.Exists(tweakPath) Then
            IO.Directory.CreateDirectory(tweakPath)
        End If

        ' The stamp groups backups into one folder per distinct FileDateStamp value.
        ' ReturnFileName reads the stamp again to build the file name.
        Dim regDate As String = Boss.BossFunctions.FileDateStamp
        Dim regPath As String = tweakPath & "\" & regDate

        If Not IO.Directory.Exists(regPath) Then
            IO.Directory.CreateDirectory(regPath)
        End If

        Return regPath
    End Function

    ''' <summary>
    ''' Appends regBackup_&lt;whichTweak&gt;_&lt;stamp&gt;.reg to the folder from CheckForFolder.
    ''' With whichTweak "MouseTrails" the file is regBackup_MouseTrails_ plus the stamp plus .reg.
    ''' The stamp is read again here, so it equals the folder's stamp only when FileDateStamp
    ''' returns the same value both times.
    ''' </summary>
    Private Function ReturnFileName(ByVal tweakPath As String, ByVal whichTweak As String) As String
        Dim returnString As String
        Dim regDate As String = Boss.BossFunctions.FileDateStamp
        returnString = tweakPath & "\regBackup_" & whichTweak & "_" & regDate & ".reg"
        Return returnString
    End Function

    ''' <summary>
    ''' Runs once when the form loads. It shows a wait cursor and status text, builds the error
    ''' prefixes, then connects to the database and builds the tree.
    ''' </summary>
    Private Sub MouseTweaks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        statusInfo.ImageIndex = 0
        statusInfo.Caption = "Loading available information. Please Wait."
        Application.DoEvents()
        LoadHelp()
        OpenErrMsg = "There has been an error trying to access the registry setting for: " & TweakName
        SaveErrMsg = "There has been an error trying to save the new registry setting for: " & TweakName


        ' If the database cannot be opened, the error is shown in meInfo and isLoaded stays False.
        ' The tree then stays empty, and later edits never enable Save.
        Try
            ' The table object is only created here. It is opened later, on each selection, and
            ' not during load.
            db = New VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
            db.Connect()
            table = New VistaDBTable(db, "tweakInfo")
            BuildTree()

            ' Set only after BuildTree returns, so the root selection that BuildTree raises runs
            ' while isLoaded is still False.
            isLoaded = True
            meInfo.Text = "This page of tweaks will let fine tune your registry mouse settings where possible."

        Catch ex As Exception
            meInfo.Text = "The tweak information could not be loaded: " & ex.Message
        Finally
            ' Clears the status text and restores the cursor whether the load succeeded or failed.
            statusInfo.ImageIndex = -1
            statusInfo.Caption = ""
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Any change to the check box after load enables Save. AfterSelect's own Checked assignments
    ''' also run this handler, which is why AfterSelect switches Save off again afterwards.
    ''' </summary>
    Private Sub chkTweak_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTweak.CheckedChanged
        If isLoaded = False Then Exit Sub
        If btnSave.Enabled = False Then
            btnSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rule to the queue-size editor, which only tweak 2 uses.
    ''' </summary>
    Private Sub seSpace_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles seSpace.EditValueChanged
        If isLoaded = False Then Exit Sub
        If btnSave.Enabled = False Then
            btnSave.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' A root selection (Tag Nothing) hides all edit controls. A tagged node first resets the check
    ''' box to unchecked and disabled and Save to off, then fills in the description and the current
    ''' value for that Tag.
    ''' </summary>
    Private Sub tvTweaks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect
        ' Turn on appropriate settings boxes.

        If e.Node.Tag Is Nothing Then
            pnlText.Visible = False
            chkTweak.Visible = False
            btnSave.Visible = False
            meInfo.Text = ""

        Else
            ' The text panel is hidden by default and only tweak 2 shows it. The check box starts
            ' disabled so that it stays unusable if the registry read fails.
            pnlText.Visible = False
            chkTweak.Visible = True
            chkTweak.Checked = False
            chkTweak.Enabled = False
            chkTweak.Text = Create
            btnSave.Visible = True
            btnSave.Enabled = False
            meInfo.Text = ""
            Dim reg As RegistryKey

            Try
                ' The table is opened, moved to its first row, filtered to one tweakId per case
                ' and closed before the registry is touched. tweakIds 100 to 104 pair with Tags 1
                ' to 5. If a table call throws, the outer Catch ends the handler and the controls
                ' keep the reset state set above.
                table.Open()
                table.First()

                ' CType unboxes the integer stored in BuildTree. A version child node yields the
                ' same number as its tweak node.
                Select Case CType(e.Node.Tag, Integer)
                    Case Is = 1 '    Detect accidental double clicks
                        table.SetFilter("tweakId = 100")
                        meInfo.Text = table.GetMemo("tweak")
                        table.Close()
                        Try
                            chkTweak.Enabled = True
                            ' Opened read-only under HKEY_CURRENT_USER. A key that cannot be found
                            ' comes back as Nothing and is shown as off, not as an error.
                            reg = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                            If reg IsNot Nothing Then

                                ' Only the exact string "1" counts as on. Any other stored text, a
                                ' missing value or a missing key leaves the box unchecked with the
                                ' Check caption.
                                If reg.QueryOnValueExist("UseDoubleClickTimer") Then
                                    Dim clickValue As String = reg.QueryStringValue("UseDoubleClickTimer")
                                    If clickValue = "1" Then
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
                                reg.Close()


                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                            End If

                        Catch ex As Exception
                            ' On a registry error, the description is replaced by the error text
                            ' and both the check box and Save stay disabled.
                            meInfo.Text = OpenErrMsg & " Detect Accidental Double Clicks"
                            chkTweak.Enabled = False
                            btnSave.Enabled = False
                        Finally
                            ' Setting Checked above raises chkTweak_CheckedChanged, which enables
                            ' Save once isLoaded is True. This Finally turns Save off again, so it
                            ' lights up only after the user's own change.
                            btnSave.Enabled = False
                        End Try

                    Case Is = 2  '    Change mouse buffer size
                        table.SetFilter("tweakId = 101")
                        meInfo.Text = table.GetMemo("tweak")
                        table.Close()
                        ' Tweak 2 takes a number rather than on or off, so the check box is hidden
                        ' and the spin-editor panel is shown in its place.
                        chkTweak.Visible = False
                        lText.Text = "Queue Size:"
                        pnlText.Visible = True
                        seSpace.Enabled = True
                        Try
                            ' This value lives under HKEY_LOCAL_MACHINE, while the other four
                            ' tweaks read HKEY_CURRENT_USER.
                            reg = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\Mouclass\Parameters", False)
                            If reg IsNot Nothing Then
                                If reg.QueryOnValueExist("MouseDataQueueSize") Then
                                    Dim bufferValue As Integer = reg.QueryDwordValue("MouseDataQueueSize")
                                    seSpace.EditValue = bufferValue
                                Else
                                    ' When the value or key is missing, the editor shows 100, and
                                    ' a later save writes whatever the editor holds at that point.
                                    seSpace.EditValue = 100
                                End If
                                reg.Close()


                            Else
                                seSpace.EditValue = 100
                            End If

                        Catch ex As Exception
                            meInfo.Text = OpenErrMsg & " Change Mouse Buffer Size"
                            seSpace.Enabled = False
                            btnSave.Enabled = False
                        Finally
                            ' Setting EditValue above raises seSpace_EditValueChanged and enables
                            ' Save, so Save is turned off again here.
                            btnSave.Enabled = False
                        End Try

                    Case Is = 3   '    Display mouse pointer trails
                        table.SetFilter("tweakId = 102")
                        meInfo.Text = table.GetMemo("tweak")
                        table.Close()
                        Try
                            chkTweak.Enabled = True
                            ' Tweaks 3, 4 and 5 read different values from the same Control
                            ' Panel\Mouse key and use the same rule that "1" means on.
                            reg = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Mouse", False)
                            If reg IsNot Nothing Then

                                If reg.QueryOnValueExist("MouseTrails") Then
                                    Dim clickValue As String = reg.QueryStringValue("MouseTrails")
                                    If clickValue = "1" Then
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
                                reg.Close()


                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                            End If

                        Catch ex As Exception
                            meInfo.Text = OpenErrMsg & " Display Mouse Pointer Trails"
                            chkTweak.Enabled = False
                            btnSave.Enabled = False
                        Finally
                            btnSave.Enabled = False
                        End Try

                    Case Is = 4   '    Reverse mouse buttons
                        table.SetFilter("tweakId = 103")
                        meInfo.Text = table.GetMemo("tweak")
                        table.Close()
                        Try
                            chkTweak.Enabled = True
                            reg = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Mouse", False)
                            If reg IsNot Nothing Then

                                ' Example: a stored SwapMouseButtons of "1" checks the box and
                                ' sets the caption to Uncheck to disable, while "0" gives an
                                ' unchecked box with Check to enable.
                                If reg.QueryOnValueExist("SwapMouseButtons") Then
                                    Dim clickValue As String = reg.QueryStringValue("SwapMouseButtons")
                                    If clickValue = "1" Then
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
                                reg.Close()


                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                            End If

                        Catch ex As Exception
                            meInfo.Text = OpenErrMsg & " Reverse Mouse Buttons"
                            chkTweak.Enabled = False
                            btnSave.Enabled = False
                        Finally
                            btnSave.Enabled = False
                        End Try

                    Case Is = 5 '    Mouse "Snap To"
                        table.SetFilter("tweakId = 104")
                        meInfo.Text = table.GetMemo("tweak")
                        table.Close()
                        Try
                            chkTweak.Enabled = True
                            reg = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Mouse", False)
                            If reg IsNot Nothing Then

                                If reg.QueryOnValueExist("SnapToDefaultButton") Then
                                    Dim clickValue As String = reg.QueryStringValue("SnapToDefaultButton")
                                    If clickValue = "1" Then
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
                                reg.Close()


                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                            End If

                        Catch ex As Exception
                            meInfo.Text = OpenErrMsg & " Mouse Snap To"
                            chkTweak.Enabled = False
                            btnSave.Enabled = False
                        Finally
                            btnSave.Enabled = False
                        End Try

                End Select

            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Save tweaks and turn off savebutton

        If tvTweaks.SelectedNode Is Nothing Then Exit Sub
        ' The Tag is converted to Integer implicitly. A Nothing tag, as on the root, converts to 0
        ' and matches no case in SaveTweaks, and Save is hidden for the root anyway.
        Dim sID As Integer = tvTweaks.SelectedNode.Tag
        SaveTweaks(sID)

    End Sub

    ''' <summary>
    ''' Writes the on-screen setting for tweak pID back to the registry. Each case opens its key
    ''' with write access and, unless the backup file already exists, writes the key with ToBinary
    ''' into the folder from CheckForFolder before setting the value. Each case catches its own
    ''' errors and shows the save error text.
    ''' </summary>
    Private Sub SaveTweaks(ByVal pID As Integer)
        Cursor = Cursors.WaitCursor
        Try
            Select Case pID

                Case Is = 1 '    Detect accidental double clicks
                    Dim path As String
                    Dim newReg As RegistryKey
                    Try
                        ' The backup path is built before the key is opened, so the dated folders
                        ' are created even when the key cannot be opened.
                        path = ReturnFileName(CheckForFolder("DetectAccidentalDoubleClicks", "MouseTweaks"), "DetectAccidentalDoubleClicks")
                        newReg = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)

                        ' When the key cannot be opened, nothing is written and no result line is
                        ' shown.
                        If newReg IsNot Nothing Then
                            ' An existing file at this path is left as it is. Within one stamp
                            ' value, only the first save keeps the key as it was before any
                            ' change; later saves skip the backup and append their result to the
                            ' text already in meInfo.
                            If Not IO.File.Exists(path) Then
                                newReg.ToBinary(path)
                                ' The backup message replaces the description text, and the result
                                ' lines below are appended to it.
                                meInfo.Text = "Registry key is backed up to: " & vbCrLf & _
                                                        path & vbCrLf
                            End If
                            ' If the value exists, it is set to "1" or "0" from the check box. If
                            ' it does not exist, it is created only when the box is checked;
                            ' unchecking with no value present writes nothing and prints no result
                            ' line.
                            If newReg.QueryOnValueExist("UseDoubleClickTimer") Then
                                If chkTweak.Checked = True Then
                                    newReg.SetValue("UseDoubleClickTimer", "1", RegistryValueType.String)
                                    meInfo.AppendText("Registry change completed." & vbCrLf)
                                    chkTweak.Text = Uncheck
                                Else
                                    newReg.SetValue("UseDoubleClickTimer", "0", RegistryValueType.String)
                                    chkTweak.Text = Check
                                    meInfo.AppendText("Registry change completed." & vbCrLf)
                                End If
                            Else
                                If chkTweak.Checked = True Then
                                    newReg.SetValue("UseDoubleClickTimer", "1", RegistryValueType.String)
                                    chkTweak.Text = Uncheck
                                    meInfo.AppendText("Registry value created and saved." & vbCrLf)
                                End If
                            End If


                            newReg.Close()
                        Else

                        End If


                    Catch ex As Exception
                        meInfo.Text = SaveErrMsg & " Detect Accidental Double Clicks"
                    Finally

                    End Try

                Case Is = 2  '    Change mouse buffer size
                    Dim path As String
                    Dim newReg As RegistryKey
                    Try
                        path = ReturnFileName(CheckForFolder("MouseBufferSize", "MouseTweaks"), " MouseBufferSize")
                        ' If opening or writing this HKEY_LOCAL_MACHINE key throws, this case's
                        ' Catch shows the save error text in place of any backup message.
                        newReg = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\Mouclass\Parameters", True)

                        If newReg IsNot Nothing Then
                            If Not IO.File.Exists(path) Then
                                newReg.ToBinary(path)
                                meInfo.Text = "Registry key is backed up to: " & vbCrLf & _
                                                        path & vbCrLf
                            End If
                            ' Both branches write seSpace.EditValue as a DWord, so an existing
                            ' value is overwritten and a missing one is created the same way; an
                            ' editor showing 100 stores 100.
                            If newReg.QueryOnValueExist("MouseDataQueueSize") Then
                                newReg.SetValue("MouseDataQueuesize", seSpace.EditValue, RegistryValueType.DWord)
                                meInfo.AppendText("Registry change completed." & vbCrLf)
                            Else
                                newReg.SetValue("MouseDataQueueSize", seSpace.EditValue, RegistryValueType.DWord)
                                meInfo.AppendText("Registry value created and saved." & vbCrLf)
                            End If


                            newReg.Close()

                        Else

                        End If


                    Catch ex As Exception
                        meInfo.Text = SaveErrMsg & " Change Mouse Buffer Size"
                    Finally

                    End Try

                Case Is = 3  '    Display mouse pointer trails
                    Dim path As String
                    Dim newReg As RegistryKey
                    Try
                        path = ReturnFileName(CheckForFolder("MouseTrails", "MouseTweaks"), "MouseTrails")
                        newReg = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Mouse", True)

                        If newReg IsNot Nothing Then
                            If Not IO.File.Exists(path) Then
                                newReg.ToBinary(path)
                                meInfo.Text = "Registry key is backed up to: " & vbCrLf & _
                                                        path & vbCrLf

                            End If
                            ' MouseTrails is stored as the string "1" or "0", the same form
                            ' tvTweaks_AfterSelect reads back to set the check box.
                            If newReg.QueryOnValueExist("MouseTrails") Then
                                If chkTweak.Checked = True Then
                                    newReg.SetValue("MouseTrails", "1", RegistryValueType.String)
                                    chkTweak.Text = Uncheck
                                    meInfo.AppendText("Registry change completed." & vbCrLf)
                                Else
                                    newReg.SetValue("MouseTrails", "0", RegistryValueType.String)
                                    chkTweak.Text = Check
                                    meInfo.AppendText("Registry change completed." & vbCrLf)
                                End If
                            Else
                                If chkTweak.Checked = True Then
                                    newReg.SetValue("MouseTrails", "1", RegistryValueType.String)
                                    chkTweak.Text = Uncheck
                                    meInfo.AppendText("Registry value created and saved." & vbCrLf)
                                End If
                            End If


                            newReg.Close()

                        Else

                        End If


                    Catch ex As Exception
                        meInfo.Text = SaveErrMsg & " Display Mouse Pointer Trails"
                    Finally

                    End Try

                Case Is = 4  '    Reverse mouse buttons
                    Dim path As String
                    Dim newReg As RegistryKey
                    Try
                        path = ReturnFileName(CheckForFolder("ReverseButtons", "MouseTweaks"), "ReverseButtons")
                        newReg = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Mouse", True)

                        If newReg IsNot Nothing Then
                            If Not IO.File.Exists(path) Then
                                newReg.ToBinary(path)
                                meInfo.Text = "Registry key is backed up to: " & vbCrLf & _
                                                        path & vbCrLf
                            End If
                            ' After writing "1" here, reselecting the node shows the box checked,
                            ' because AfterSelect tests for the same string.
                            If newReg.QueryOnValueExist("SwapMouseButtons") Then
                                If chkTweak.Checked = True Then
                                    newReg.SetValue("SwapMouseButtons", "1", RegistryValueType.String)
                                    chkTweak.Text = Uncheck
                                    meInfo.AppendText("Registry change completed." & vbCrLf)
                                Else
                                    newReg.SetValue("SwapMouseButtons", "0", RegistryValueType.String)
                                    chkTweak.Text = Check
                                    meInfo.AppendText("Registry change completed." & vbCrLf)
                                End If
                            Else
                                If chkTweak.Checked = True Then
                                    newReg.SetValue("SwapMouseButtons", "1", RegistryValueType.String)
                                    chkTweak.Text = Uncheck
                                    meInfo.AppendText("Registry value created and saved." & vbCrLf)
                                End If
                            End If


                            newReg.Close()

                        Else

                        End If


                    Catch ex As Exception
                        meInfo.Text = SaveErrMsg & " Reverse Mouse Buttons"
                    Finally

                    End Try

                Case Is = 5 '    Mouse "Snap To"
                    Dim path As String
                    Dim newReg As RegistryKey
                    Try
                        path = ReturnFileName(CheckForFolder("MouseSnapTo", "MouseTweaks"), "MouseSnapTo")
                        newReg = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Mouse", True)

                        If newReg IsNot Nothing Then
                            If Not IO.File.Exists(path) Then
                                newReg.ToBinary(path)
                                meInfo.Text = "Registry key is backed up to: " & vbCrLf & _
                                                        path & vbCrLf

                            End If
                            ' SnapToDefaultButton follows the same rule: "1" when checked, "0"
                            ' when unchecked, and created only when checked and absent.
                            If newReg.QueryOnValueExist("SnapToDefaultButton") Then
                                If chkTweak.Checked = True Then
                                    newReg.SetValue("SnapToDefaultButton", "1", RegistryValueType.String)
                                    chkTweak.Text = Uncheck
                                    meInfo.AppendText("Registry change completed." & vbCrLf)
                                Else
                                    newReg.SetValue("SnapToDefaultButton", "0", RegistryValueType.String)
                                    chkTweak.Text = Check
                                    meInfo.AppendText("Registry change completed." & vbCrLf)
                                End If
                            Else
                                If chkTweak.Checked = True Then
                                    newReg.SetValue("SnapToDefaultButton", "1", RegistryValueType.String)
                                    chkTweak.Text = Uncheck
                                    meInfo.AppendText("Registry value created and saved." & vbCrLf)
                                End If
                            End If


                            newReg.Close()

                        Else


                        End If
                    Catch ex As Exception
                        meInfo.Text = SaveErrMsg & " Mouse Snap To"
                    Finally

                    End Try
            End Select
            ' Runs after whichever case ran, including one that hit its own Catch, so Save stays
            ' off until the next edit.
            btnSave.Enabled = False

        Catch ex As Exception
        Finally
            ' Restores the cursor even if an exception escapes the inner handlers.
            Cursor = Cursors.Default
        End Try
    End Sub


End Class
