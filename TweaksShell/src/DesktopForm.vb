' Presents nine Windows desktop registry tweaks in a tree, shows the current registry state of the
' chosen one, and writes the user's choice back. On load, BuildTree fills tvTweaks, and a VistaDB
' table named tweakInfo is bound so it can supply the descriptions. Selecting a node runs
' tvTweaks_AfterSelect, which uses the node's integer Tag to pick a description row and a registry
' value, then sets chkTweak or the spin editors. Edits to those controls enable btnSave, and
' btnSave_Click passes the same Tag to SaveTweaks. SaveTweaks first exports the key to a .reg
' backup in a dated folder from CheckForFolder and ReturnFileName, then sets the value. The Tag
' number links the tree node, the description row, the read path and the write path, so all four
' must change together.
Imports System.IO
Imports System.Data.OleDb
Imports BlackBytes.Registry
Imports BossMisc
Imports BossUI
Imports Boss.BossFunctions
Imports VistaDB

''' <summary>
''' Heading, ID and Section override members of PluginPageForm and return fixed strings for this
''' page.
''' </summary>
Public Class DesktopForm
    Inherits BossMisc.PluginPageForm
    ''' <summary>
    ''' Stays False until DesktopForm_Load ends; it is set in that method's Finally, so it becomes
    ''' True even after a failed load. The change handlers exit while it is False, so building the
    ''' form does not enable btnSave or the editors.
    ''' </summary>
    Dim isLoaded As Boolean = False
    ''' <summary>
    ''' db is connected once in DesktopForm_Load; table is opened and closed again on each tree
    ''' selection to read one description memo.
    ''' </summary>
    Dim db As VistaDBDatabase
    Dim table As VistaDBTable
    ''' <summary>
    ''' Checkbox captions: the box reads Uncheck while the tweak is on and Check while it is off,
    ''' and the read and save code switch the caption together with Checked.
    ''' </summary>
    Const Uncheck = "Uncheck to disable"
    Const Check = "Check to enable"
    Const Create = "Check to enable"
    ''' <summary>
    ''' Name of the tweak whose read or save failed; each Catch sets it just before building the
    ''' message shown in meInfo.
    ''' </summary>
    Dim TweakName As String = ""
    ''' <summary>
    ''' Composed once in DesktopForm_Load while TweakName is still empty, so the prefix carries no
    ''' name and each Catch appends TweakName itself.
    ''' </summary>
    Dim OpenErrMsg As String = ""
    Dim SaveErrMsg As String = ""

    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Windows Desktop"
        End Get
    End Property
    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property
    Public Overrides ReadOnly Property Section() As String
        Get
            Return "TweaksShell"
        End Get
    End Property
    Private Sub LoadHelp()
    End Sub

#Region " Build a list of tweaks "
    ''' <summary>
    ''' Adds one root and nine tweak nodes to tvTweaks, each tweak with a child naming the Windows
    ''' versions it applies to, and advances the progress bar once per tweak. The root's Tag is
    ''' Nothing. Each tweak node and its version child share the same Tag, from 1 to 9, so clicking
    ''' either one loads the same tweak.
    ''' </summary>
    Private Sub BuildTree()
        Dim ourNode As System.Windows.Forms.TreeNode
        Dim mainNode As New TreeNode
        ' Shows a busy status while the tree is filled; it is cleared again at the end of this
        ' method.
        statusInfo.ImageIndex = 4
        statusInfo.Caption = "Loading available information. Please Wait."
        ' A range of nine gives one step for each tweak added below; the range is restored to 100
        ' at the end.
        pBar.Maximum = 9
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        ' Lets the status text and progress bar repaint before the tree is built, because this
        ' work runs on the UI thread.
        Application.DoEvents()
        mainNode.Text = "Desktop Tweaks"
        mainNode.Tag = Nothing
        ' Image 0 marks the root, images 2 and 1 mark a tweak (unselected and selected), and image
        ' 3 marks a version note.
        mainNode.ImageIndex = 0
        mainNode.SelectedImageIndex = 0
        tvTweaks.Nodes.Add(mainNode)
        mainNode = New TreeNode
        mainNode.Text = "Disable web content in Explorer and Desktop"
        mainNode.Tag = 1
        mainNode.ImageIndex = 2
        mainNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(mainNode)
        ourNode = New TreeNode
        ' Version children get a navy 9-point Arial font, so they read as notes under their tweak.
        ourNode.NodeFont = New Font("Arial", CType(9, Single), FontStyle.Regular)
        ourNode.ForeColor = Color.Navy
        ourNode.Text = "Windows XP"
        ourNode.Tag = 1
        ourNode.ImageIndex = 3
        ourNode.SelectedImageIndex = 3
        mainNode.Nodes.Add(ourNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        mainNode = New TreeNode
        mainNode.Text = "Disable Desktop right click context menu"
        mainNode.Tag = 2
        mainNode.ImageIndex = 2
        mainNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(mainNode)
        ourNode = New TreeNode
        ourNode.NodeFont = New Font("Arial", CType(9, Single), FontStyle.Regular)
        ourNode.ForeColor = Color.Navy
        ourNode.Text = "All versions of Windows"
        ourNode.Tag = 2
        ourNode.ImageIndex = 3
        ourNode.SelectedImageIndex = 3
        mainNode.Nodes.Add(ourNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        mainNode = New TreeNode
        mainNode.Text = "Enable Active Window Tracking"
        mainNode.Tag = 3
        mainNode.ImageIndex = 2
        mainNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(mainNode)
        ourNode = New TreeNode
        ourNode.NodeFont = New Font("Arial", CType(9, Single), FontStyle.Regular)
        ourNode.ForeColor = Color.Navy
        ourNode.Text = "All versions of Windows"
        ourNode.Tag = 3
        ourNode.ImageIndex = 3
        ourNode.SelectedImageIndex = 3
        mainNode.Nodes.Add(ourNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        mainNode = New TreeNode
        mainNode.Text = "Change screen saver password grace period"
        mainNode.Tag = 4
        mainNode.ImageIndex = 2
        mainNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(mainNode)
        ourNode = New TreeNode
        ourNode.NodeFont = New Font("Arial", CType(9, Single), FontStyle.Regular)
        ourNode.ForeColor = Color.Navy
        ourNode.Text = "Windows 2000/XP"
        ourNode.Tag = 4
        ourNode.ImageIndex = 3
        ourNode.SelectedImageIndex = 3
        mainNode.Nodes.Add(ourNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        mainNode = New TreeNode
        mainNode.Text = "Change application focus settings"
        mainNode.Tag = 5
        mainNode.ImageIndex = 2
        mainNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(mainNode)
        ourNode = New TreeNode
        ourNode.NodeFont = New Font("Arial", CType(9, Single), FontStyle.Regular)
        ourNode.ForeColor = Color.Navy
        ourNode.Text = "All versions of Windows"
        ourNode.Tag = 5
        ourNode.ImageIndex = 3
        ourNode.SelectedImageIndex = 3
        mainNode.Nodes.Add(ourNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        mainNode = New TreeNode
        mainNode.Text = "Show username and computer name on the desktop"
        mainNode.Tag = 6
        mainNode.ImageIndex = 2
        mainNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(mainNode)
        ourNode = New TreeNode
        ourNode.NodeFont = New Font("Arial", CType(9, Single), FontStyle.Regular)
        ourNode.ForeColor = Color.Navy
        ourNode.Text = "Windows 2000/XP"
        ourNode.Tag = 6
        ourNode.ImageIndex = 3
        ourNode.SelectedImageIndex = 3
        mainNode.Nodes.Add(ourNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        mainNode = New TreeNode
        mainNode.Text = "Launch desktop in seperate process"
        mainNode.Tag = 7
        mainNode.ImageIndex = 2
        mainNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(mainNode)
        ourNode = New TreeNode
        ourNode.NodeFont = New Font("Arial", CType(9, Single), FontStyle.Regular)
        ourNode.ForeColor = Color.Navy
        ourNode.Text = "Windows 2000/XP"
        ourNode.Tag = 7
        ourNode.ImageIndex = 3
        ourNode.SelectedImageIndex = 3
        mainNode.Nodes.Add(ourNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        mainNode = New TreeNode
        mainNode.Text = "Show pop-up descriptions for Explorer and desktop"
        mainNode.Tag = 8
        mainNode.ImageIndex = 2
        mainNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(mainNode)
        ourNode = New TreeNode
        ourNode.NodeFont = New Font("Arial", CType(9, Single), FontStyle.Regular)
        ourNode.ForeColor = Color.Navy
        ourNode.Text = "All versions of Windows"
        ourNode.Tag = 8
        ourNode.ImageIndex = 3
        ourNode.SelectedImageIndex = 3
        mainNode.Nodes.Add(ourNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        mainNode = New TreeNode
        mainNode.Text = "Disable desktop clean-up wizard"
        mainNode.Tag = 9
        mainNode.ImageIndex = 2
        mainNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(mainNode)
        ourNode = New TreeNode
        ourNode.NodeFont = New Font("Arial", CType(9, Single), FontStyle.Regular)
        ourNode.ForeColor = Color.Navy
        ourNode.Text = "Windows XP"
        ourNode.Tag = 9
        ourNode.ImageIndex = 3
        ourNode.SelectedImageIndex = 3
        mainNode.Nodes.Add(ourNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        ' Expanding everything shows each tweak's version note without an extra click.
        tvTweaks.ExpandAll()
        ' Selecting the root fires tvTweaks_AfterSelect with a Nothing Tag, which only hides the
        ' controls and exits before using table. That is why this can run before DesktopForm_Load
        ' creates the table.
        tvTweaks.SelectedNode = tvTweaks.Nodes(0)
        statusInfo.ImageIndex = -1
        statusInfo.Caption = ""
        ' Restores a range of 100, clears the status text and hides the bar once the tree is
        ' complete.
        pBar.Maximum = 100
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    End Sub
#End Region

    ''' <summary>
    ''' Builds the tree first, then binds and connects the VistaDB file data\tweakInfo.vdb under the
    ''' start-up folder. If any step throws, the tree is disabled; isLoaded is set either way.
    ''' </summary>
    Private Sub DesktopForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' No tweak is selected yet, so the checkbox and Save button stay hidden until a tweak node
        ' is chosen.
        chkTweak.Visible = False
        btnSave.Visible = False
        LoadHelp()
        Me.Refresh()
        OpenErrMsg = "There has been an error trying to access the registry setting for: " & TweakName
        SaveErrMsg = "There has been an error trying to save the new registry setting for: " & TweakName
        Try
            ' Clearing first means a repeated load does not add a second set of nodes.
            tvTweaks.Nodes.Clear()
            BuildTree()
            '' get path to db 
            db = New VistaDB.VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
            ' The table object is only bound here; tvTweaks_AfterSelect opens and closes it for
            ' each selection.
            table = New VistaDB.VistaDBTable(db, "tweakInfo")
            db.Connect()
            meInfo.Text = "This page of tweaks will let you personalize your desktop where possible."
        Catch ex As Exception
            ' With the tree disabled, no selection can reach tvTweaks_AfterSelect, which needs
            ' table to read a description.
            tvTweaks.Enabled = False
        Finally
            isLoaded = True
        End Try
    End Sub
#Region " Save File return stamp "

    ''' <summary>
    ''' Makes sure the backup chain
    ''' archives\TweakRegistryBackups\TweaksShell\whichPage\whichTweak\stamp exists under the
    ''' start-up folder, creating each missing level in turn, and returns the innermost folder. For
    ''' example, CheckForFolder("NoRun", "desktopTweaks") returns
    ''' StartupPath\archives\TweakRegistryBackups\TweaksShell\desktopTweaks\NoRun followed by a
    ''' folder named with whatever FileDateStamp returns.
    ''' </summary>
    Private Function CheckForFolder(ByVal whichTweak As String, ByVal whichPage As String) As String
        '' archives folder
        If Directory.Exists(Application.StartupPath & "\archives") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\archives")
        End If
        '' TweakRegistryBackups folder
        If Directory.Exists(Application.StartupPath & "\archives\TweakRegistryBackups") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\archives\TweakRegistryBackups")
        End If
        '' TweaksShell folder
        Dim baseSphere As String = Application.StartupPath & "\archives\TweakRegistryBackups\TweaksShell"
        If Directory.Exists(baseSphere) = False Then
            Directory.CreateDirectory(baseSphere)
        End If
        '' The page that made the calls to the registry
        Dim thePage As String = baseSphere & "\" & whichPage
        If Directory.Exists(thePage) = False Then
            Directory.CreateDirectory(thePage)
        End If
        '' return tweak folder
        Dim theTweak As String = thePage & "\" & whichTweak
        If Directory.Exists(theTweak) = False Then
            Directory.CreateDirectory(theTweak)
        End If
        ' The stamp names the innermost folder, so saves made under different stamps land in
        ' different folders.
        Dim fileToDateStamp As String = FileDateStamp()
        '' return day folder
        Dim fileName As String = theTweak & "\" & fileToDateStamp
        If Directory.Exists(fileName) = False Then
            Directory.CreateDirectory(fileName)
        End If
        Return fileName
    End Function

    ''' <summary>
    ''' Appends regBackup_whichTweak_stamp.reg to the folder from CheckForFolder; for "NoRun" the
    ''' name is regBackup_NoRun_ followed by the stamp and .reg. FileDateStamp is called again here,
    ''' apart from the call inside CheckForFolder, so the folder name and the file name each come
    ''' from their own call.
    ''' </summary>
    Private Function ReturnFileName(ByVal tweakPath As String, ByVal whichTweak As String) As String
        Dim archiveName As String = tweakPath & "\" & "regBackup_" & whichTweak & "_" & FileDateStamp() & ".reg"
        Return archiveName
    End Function

#End Region

#Region " Key Changed "

    ''' <summary>
    ''' Same pattern for all three spin editors: changes made during load are ignored, and any later
    ''' change enables btnSave. Values set by tvTweaks_AfterSelect also pass through here, which is
    ''' why that method disables btnSave again at its end.
    ''' </summary>
    Private Sub seFlashCount_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles seFlashCount.EditValueChanged
        If isLoaded = False Then Exit Sub
        If btnSave.Enabled = False Then btnSave.Enabled = True
    End Sub
    Private Sub seForeGroundLock_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles seForeGroundLock.EditValueChanged
        If isLoaded = False Then Exit Sub
        If btnSave.Enabled = False Then btnSave.Enabled = True
    End Sub
    Private Sub seGracePeriod_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles seGracePeriod.EditValueChanged
        If isLoaded = False Then Exit Sub
        If btnSave.Enabled = False Then btnSave.Enabled = True
    End Sub

#End Region

#Region " Tweak Selected "
    ''' <summary>
    ''' With a Nothing Tag (the root), hides every control and stops. Otherwise it resets the
    ''' controls and loads the description row whose tweakId is 40 plus the Tag. It then reads the
    ''' tweak's registry value to set the checkbox or spin editors. For example, Tag 4 filters on
    ''' tweakId = 44, shows the grace-period panel and fills seGracePeriod from Winlogon.
    ''' </summary>
    Private Sub tvTweaks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect
        If e.Node.Tag Is Nothing = True Then
            pnlAppFocus.Visible = False
            pnlGracePeriod.Visible = False
            chkTweak.Visible = False
            btnSave.Visible = False
            meInfo.Text = ""
            Exit Sub
        Else
            ' Defaults to unchecked, so a tweak whose key or value is absent shows as off.
            chkTweak.Checked = False
            chkTweak.Enabled = True
            chkTweak.Text = Check
            chkTweak.Visible = True
            ''  Reset the fields/controls on change
            seFlashCount.EditValue = 0
            seGracePeriod.EditValue = 0
            seForeGroundLock.EditValue = 0
            pnlAppFocus.Visible = False
            pnlGracePeriod.Visible = False
            ''force user to save changes
            btnSave.Visible = True
            btnSave.Enabled = False
            meInfo.Text = ""
        End If
        ' Opened for each selection and closed inside each case once the memo is read, so the
        ' registry reads below run with the table closed.
        table.Open()
        table.First()

        ' The Tag was stored as an Integer in BuildTree; these case numbers must match those tags
        ' and the cases in SaveTweaks.
        Select Case CType(e.Node.Tag, Integer)
            Case 1
                table.SetFilter("tweakId = 41")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                Try
                    Dim regKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                    If Not regKey Is Nothing Then
                        ' Only a value of exactly 1 counts as on. A missing key, a missing value,
                        ' or any other number such as 0 or 2 leaves the box unchecked. Tags 2, 7,
                        ' 8 and 9 use the same rule.
                        If regKey.QueryOnValueExist("ClassicShell") = True Then
                            Dim tText As Integer = regKey.QueryDwordValue("ClassicShell")
                            If tText = 1 Then
                                ' Setting Checked raises chkTweak_CheckedChanged, which enables
                                ' btnSave; the end of this method turns it off again.
                                chkTweak.Checked = True
                                chkTweak.Text = Uncheck
                                chkTweak.Enabled = True
                            Else
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                                chkTweak.Checked = False
                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        regKey.Close()
                    Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    End If
                Catch ex As Exception
                    TweakName = "Classic Shell"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try
            Case 2
                table.SetFilter("tweakId = 42")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                Try
                    Dim regKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("NoViewContextMenu") = True Then
                            Dim tText As Integer = regKey.QueryDwordValue("NoViewContextMenu")
                            If tText = 1 Then
                                chkTweak.Checked = True
                                chkTweak.Text = Uncheck
                                chkTweak.Enabled = True
                            Else
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                                chkTweak.Checked = False
                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        regKey.Close()
                    Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    End If
                Catch ex As Exception
                    TweakName = "No View Context Menu"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try
            Case 3
                table.SetFilter("tweakId = 43")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                chkTweak.Enabled = True
                Try
                    Dim regKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Desktop", False)
                    If Not regKey Is Nothing Then
                        ' Active window tracking is on when the lowest bit of the first byte of
                        ' UserPreferencesMask is set.
                        If regKey.QueryOnValueExist("UserPreferencesMask") = True AndAlso (regKey.QueryBinaryValue("UserPreferencesMask")(0) And 1) = 1 Then
                            ' Only the on state is set here; otherwise the box keeps the unchecked
                            ' default and the Check caption set above.
                            chkTweak.Checked = True
                            chkTweak.Text = Uncheck
                        End If
                        regKey.Close()
                    End If
                Catch ex As Exception
                    TweakName = "Windows Update Menu Text"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try
            Case 4
                table.SetFilter("tweakId = 44")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                ' This tweak edits a number rather than a flag, so the panel replaces the
                ' checkbox; the Checked and Text assignments below therefore change a hidden
                ' control.
                If pnlGracePeriod.Visible = False Then pnlGracePeriod.Visible = True
                chkTweak.Visible = False
                Try
                    ' Unlike most tweaks here, this is read from HKEY_LOCAL_MACHINE. It is held as
                    ' a string value, so it is copied to the editor's Text rather than EditValue.
                    Dim regKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", False)
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("ScreenSaverGracePeriod") = True Then
                            Dim tText As String = regKey.QueryStringValue("ScreenSaverGracePeriod")
                            seGracePeriod.Text = tText
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        regKey.Close()
                    Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    End If
                Catch ex As Exception
                    TweakName = "Screen Saver Grace Period"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try
            Case 5
                table.SetFilter("tweakId = 45")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                ' Both values are numbers, so they are shown in the application-focus panel
                ' instead of the checkbox.
                If pnlAppFocus.Visible = False Then pnlAppFocus.Visible = True
                chkTweak.Visible = False
                Try
                    Dim regKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Desktop", False)
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("ForegroundLockTimeout") = True Then
                            ' ForegroundFlashCount is read only when ForegroundLockTimeout exists;
                            ' otherwise both editors keep the 0 set above.
                            seForeGroundLock.EditValue = regKey.QueryDwordValue("ForegroundLockTimeout")
                            seFlashCount.EditValue = regKey.QueryDwordValue("ForegroundFlashCount")
                        End If
                        regKey.Close()
                    End If
                    ' Loading the editors raised EditValueChanged and enabled btnSave; this undoes
                    ' that.
                    btnSave.Enabled = False
                Catch ex As Exception
                    TweakName = "ForegroundFlashCount"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try
            Case 6
                table.SetFilter("tweakId = 46")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                chkTweak.Enabled = True
                Try
                    Dim regKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.ClassesRoot).OpenSubKey("CLSID\{20D04FE0-3AEA-1069-A2D8-08002B30309D}", False)
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("LocalIzedString") = True Then
                            Dim tText As String = regKey.QueryExpandedStringValue("LocalizedString")
                            ' The state is judged by the first character of LocalizedString. A
                            ' leading % (the environment-variable form SaveTweaks writes when
                            ' checked) means on; @ or anything else means off. The caption is not
                            ' changed here, so it stays Check even when the box is checked.
                            If tText.StartsWith("@") Then
                                chkTweak.Checked = False
                            ElseIf tText.StartsWith("%") Then
                                chkTweak.Checked = True
                            Else
                                chkTweak.Checked = False
                            End If
                        End If
                        regKey.Close()
                    End If
                Catch ex As Exception
                    TweakName = "Localized String"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try
            Case 7
                table.SetFilter("tweakId = 47")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                Try
                    Dim regKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer", False)
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("DesktopProcess") = True Then
                            Dim tText As Integer = regKey.QueryDwordValue("DesktopProcess")
                            If tText = 1 Then
                                chkTweak.Checked = True
                                chkTweak.Text = Uncheck
                                chkTweak.Enabled = True
                            Else
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                                chkTweak.Checked = False
                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        regKey.Close()
                    Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    End If
                Catch ex As Exception
                    TweakName = "Desktop Process"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try
            Case 8
                table.SetFilter("tweakId = 48")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                Try
                    Dim regKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("ShowInfoTip") = True Then
                            Dim tText As Integer = regKey.QueryDwordValue("ShowInfoTip")
                            If tText = 1 Then
                                chkTweak.Checked = True
                                chkTweak.Text = Uncheck
                                chkTweak.Enabled = True
                            Else
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                                chkTweak.Checked = False
                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        regKey.Close()
                    Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    End If
                Catch ex As Exception
                    TweakName = "Show Info Tip"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try
            Case 9
                table.SetFilter("tweakId = 49")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                Try
                    Dim regKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Desktop\CleanupWiz", False)
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("NoRun") = True Then
                            Dim tText As Integer = regKey.QueryDwordValue("NoRun")
                            If tText = 1 Then
                                chkTweak.Checked = True
                                chkTweak.Text = Uncheck
                                chkTweak.Enabled = True
                            Else
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                                chkTweak.Checked = False
                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        regKey.Close()
                    Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    End If
                Catch ex As Exception
                    TweakName = "No run"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try
        End Select
        ' Changes made above through Checked or EditValue may have enabled btnSave; ending with it
        ' disabled means Save is offered only after the user's own edit.
        btnSave.Enabled = False

    End Sub
#End Region

#Region " Tweak Change "
    ''' <summary>
    ''' After load, a checkbox change for tags 4 or 5 enables the spin editors, whose own change
    ''' handlers then enable Save. Any other tag enables btnSave directly. A Nothing Tag on the root
    ''' becomes 0 through CType and falls to Case Else.
    ''' </summary>
    Private Sub chkTweak_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTweak.CheckedChanged
        ''  Reset the fields/controls on change
        If isLoaded = False Then Exit Sub
        Select Case CType(tvTweaks.SelectedNode.Tag, Integer)
            Case 4
                If seGracePeriod.Enabled = False Then seGracePeriod.Enabled = True
            Case 5
                If seFlashCount.Enabled = False Then seFlashCount.Enabled = True
                If seForeGroundLock.Enabled = False Then seForeGroundLock.Enabled = True
            Case Else
                If btnSave.Enabled = False Then btnSave.Enabled = True
        End Select

    End Sub
#End Region

#Region " Save Changes "
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If tvTweaks.SelectedNode Is Nothing Then
            Exit Sub
        Else
            ' The node's Tag decides which tweak is written. The root's Nothing Tag becomes 0,
            ' which matches no case in SaveTweaks, so only the cursor and button are reset.
            Dim pageID As Integer = CType(tvTweaks.SelectedNode.Tag, Integer)
            SaveTweaks(pageID)
        End If
    End Sub

    ''' <summary>
    ''' For each tag, builds the backup path and opens the key for writing. It exports the key to
    ''' that .reg file only if the file does not exist yet, then writes the new value. The export
    ''' runs before SetValue, so the backup holds the key as it was before this save. Each case has
    ''' its own Try, so a failure shows the save error text and Finally still closes the key.
    ''' </summary>
    Private Sub SaveTweaks(ByVal pID As Integer)
        Dim regKey As RegistryKey
        Dim tweakPath As String
        Me.Cursor = Cursors.WaitCursor
        Try
            Select Case pID
                Case 1
                    Try
                        tweakPath = ReturnFileName(CheckForFolder("DisableWeb", "desktopTweaks"), "DisableWeb")
                        regKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                        ' Tags 1, 2 and 9 create the key when it is missing. The other cases only
                        ' open it, so a missing key leaves regKey as Nothing, and the next call on
                        ' it fails into that case's Catch.
                        If regKey Is Nothing = True Then regKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                        ' Only the first save under a given stamp writes the backup, so later
                        ' saves under the same stamp keep the earliest state.
                        If File.Exists(tweakPath) = False Then regKey.ToBinary(tweakPath)
                        If chkTweak.Checked = True Then
                            chkTweak.Text = Uncheck
                            ' Checked writes 1 and unchecked writes 0, matching how
                            ' tvTweaks_AfterSelect reads the value back, and the caption flips to
                            ' match.
                            regKey.SetValue("ClassicShell", 1, RegistryValueType.DWord)
                        Else
                            chkTweak.Text = Check
                            regKey.SetValue("ClassicShell", 0, RegistryValueType.DWord)
                        End If
                    Catch ex As Exception
                        TweakName = "Classic Shell"
                        meInfo.Text = SaveErrMsg & TweakName
                    Finally
                        If Not regKey Is Nothing Then regKey.Close()
                    End Try
                Case 2
                    Try
                        tweakPath = ReturnFileName(CheckForFolder("DisableRightMenu", "desktopTweaks"), "DisableRightMenu")
                        regKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                        If regKey Is Nothing = True Then regKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                        If File.Exists(tweakPath) = False Then regKey.ToBinary(tweakPath)
                        If chkTweak.Checked = True Then
                            chkTweak.Text = Uncheck
                            regKey.SetValue("NoViewContextMenu", 1, RegistryValueType.DWord)
                        Else
                            chkTweak.Text = Check
                            regKey.SetValue("NoViewContextMenu", 0, RegistryValueType.DWord)
                        End If
                    Catch ex As Exception
                        TweakName = "No View Context Menu"
                        meInfo.Text = SaveErrMsg & TweakName
                    Finally
                        If Not regKey Is Nothing Then regKey.Close()
                    End Try
                Case 3
                    Try
                        tweakPath = ReturnFileName(CheckForFolder("ActiveWindowTracking", "desktopTweaks"), "ActiveWindowTracking")
                        regKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Desktop", True)
                        If File.Exists(tweakPath) = False Then regKey.ToBinary(tweakPath)
                        ' Only the lowest bit of the mask's first byte is changed; the other bits
                        ' are Windows' other interface settings.
                        Dim mask() As Byte = regKey.QueryBinaryValue("UserPreferencesMask")
                        ' Or 1 sets bit 0 and And &HFE clears only that bit. For example, a first
                        ' byte of &H90 becomes &H91 when checked and goes back to &H90 when
                        ' unchecked.
                        If chkTweak.Checked = True Then
                            chkTweak.Text = Uncheck
                            mask(0) = mask(0) Or 1
                        Else
                            chkTweak.Text = Check
                            mask(0) = mask(0) And &HFE
                        End If
                        ' The whole array read above is written back, so every byte after the
                        ' first keeps its current value.
                        regKey.SetValue("UserPreferencesMask", mask, RegistryValueType.Binary)
                    Catch ex As Exception
                        TweakName = "Active Window Tracking"
                        meInfo.Text = SaveErrMsg & TweakName
                    Finally
                        If Not regKey Is Nothing Then regKey.Close()
                    End Try
                Case 4
                    Try
                        tweakPath = ReturnFileName(CheckForFolder("ScreenSaverGracePeriod", "desktopTweaks"), "ScreenSaverGracePeriod")
                        ' Writing here needs write access to HKEY_LOCAL_MACHINE; if opening or
                        ' writing fails, the Catch shows the save error.
                        regKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", True)
                        If File.Exists(tweakPath) = False Then regKey.ToBinary(tweakPath)
                        ' The editor's Text is stored as a string value, matching how
                        ' tvTweaks_AfterSelect reads it; the EditValueChanging handler keeps the
                        ' editor from going below 0.
                        regKey.SetValue("ScreenSaverGracePeriod", seGracePeriod.Text, RegistryValueType.String)
                    Catch ex As Exception
                        TweakName = "Screen Saver Grace Period"
                        meInfo.Text = SaveErrMsg & TweakName
                    Finally
                        If Not regKey Is Nothing Then regKey.Close()
                    End Try
                Case 5
                    Try
                        tweakPath = ReturnFileName(CheckForFolder("ApplicationFocus", "desktopTweaks"), "ApplicationFocus")
                        regKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Desktop", True)
                        If File.Exists(tweakPath) = False Then regKey.ToBinary(tweakPath)
                        ' Each spin editor's EditValue is written as a DWord, and both values are
                        ' written together even if only one changed.
                        regKey.SetValue("ForegroundLockTimeout", seForeGroundLock.EditValue, RegistryValueType.DWord)
                        regKey.SetValue("ForegroundFlashCount", seFlashCount.EditValue, RegistryValueType.DWord)
                    Catch ex As Exception
                        TweakName = "Windows Update Menu Text"
                        meInfo.Text = SaveErrMsg & TweakName

                    Finally
                        If Not regKey Is Nothing Then regKey.Close()
                    End Try
                Case 6

                    Try
                        tweakPath = ReturnFileName(CheckForFolder("LocalizedString", "desktopTweaks"), "LocalizedString")
                        regKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.ClassesRoot).OpenSubKey("CLSID\{20D04FE0-3AEA-1069-A2D8-08002B30309D}", True)
                        ' As with the other tweaks, the backup is taken before LocalizedString is
                        ' replaced, so the earlier string can be restored from the .reg file.
                        If File.Exists(tweakPath) = False Then regKey.ToBinary(tweakPath)
                        ' Checked, My Computer is named after the user and the computer; unchecked, it
                        ' takes Windows' own name from shell32's resources again.
                        If chkTweak.Checked = True Then
                            chkTweak.Text = Uncheck
                            regKey.SetValue("LocalizedString", "%USERNAME% on %COMPUTERNAME%", RegistryValueType.ExpandString)
                        Else
                            chkTweak.Text = Check
                            regKey.SetValue("LocalizedString", "@%SystemRoot%\system32\shell32.dll,-9216", RegistryValueType.ExpandString)
                        End If
                    Catch ex As Exception
                        TweakName = "Windows Update Menu Text"
                        meInfo.Text = SaveErrMsg & TweakName

                    Finally
                        If Not regKey Is Nothing Then regKey.Close()
                    End Try
                Case 7
                    '' "Desktop Process"
                    Try
                        tweakPath = ReturnFileName(CheckForFolder("DesktopProcess", "desktopTweaks"), "DesktopProcess")
                        regKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer", True)
                        If File.Exists(tweakPath) = False Then regKey.ToBinary(tweakPath)
                        If chkTweak.Checked = True Then
                            chkTweak.Text = Uncheck
                            regKey.SetValue("DesktopProcess", 1, RegistryValueType.DWord)
                        Else
                            chkTweak.Text = Check
                            regKey.SetValue("DesktopProcess", 0, RegistryValueType.DWord)
                        End If
                    Catch ex As Exception
                        TweakName = "Desktop Process"
                        meInfo.Text = SaveErrMsg & TweakName
                    Finally
                        If Not regKey Is Nothing Then regKey.Close()
                    End Try
                Case 8
                    '' "Pop up on Info tip"
                    Try
                        tweakPath = ReturnFileName(CheckForFolder("ShowInfotip", "desktopTweaks"), "ShowInfoTip")
                        regKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        If File.Exists(tweakPath) = False Then regKey.ToBinary(tweakPath)
                        If chkTweak.Checked = True Then
                            chkTweak.Text = Uncheck
                            regKey.SetValue("ShowInfoTip", 1, RegistryValueType.DWord)
                        Else
                            chkTweak.Text = Check
                            regKey.SetValue("ShowInfoTip", 0, RegistryValueType.DWord)
                        End If
                    Catch ex As Exception
                        TweakName = "Show Info Tip"
                        meInfo.Text = SaveErrMsg & TweakName
                    Finally
                        If Not regKey Is Nothing Then regKey.Close()
                    End Try
                Case 9
                    '' "NoRun"
                    Try
                        tweakPath = ReturnFileName(CheckForFolder("NoRun", "desktopTweaks"), "NoRun")
                        regKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Desktop\CleanupWiz", True)
                        ' This key is created when missing, so the first save works even on a
                        ' system where the key does not exist yet.
                        If regKey Is Nothing = True Then regKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Desktop\CleanupWiz")
                        If File.Exists(tweakPath) = False Then regKey.ToBinary(tweakPath)
                        If chkTweak.Checked = True Then
                            chkTweak.Text = Uncheck
                            regKey.SetValue("NoRun", 1, RegistryValueType.DWord)
                        Else
                            chkTweak.Text = Check
                            regKey.SetValue("NoRun", 0, RegistryValueType.DWord)
                        End If
                    Catch ex As Exception
                        TweakName = "NoRun"
                        meInfo.Text = SaveErrMsg & TweakName
                    Finally
                        If Not regKey Is Nothing Then regKey.Close()
                    End Try
            End Select
        Catch ex As Exception
            ' Restores the cursor and the button if anything escapes the inner Try blocks;
            ' execution then continues to the same two steps below.
            Me.Cursor = Cursors.Default
            btnSave.Enabled = False
        End Try
        ' Reached after both success and the outer Catch, so the wait cursor is cleared and Save
        ' stays disabled until the next edit.
        Me.Cursor = Cursors.Default
        btnSave.Enabled = False
    End Sub

#Region " Grace Period "
    ''' <summary>
    ''' Replaces a negative incoming value with 0 before the editor accepts it; for example, -5
    ''' becomes 0. The two focus editors below use the same rule, so none of the three editors holds
    ''' a negative number.
    ''' </summary>
    Private Sub seGracePeriod_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles seGracePeriod.EditValueChanging
        If e.NewValue < 0 Then
            e.NewValue = 0
        End If
    End Sub
#End Region

#Region " Foreground Lock "
    Private Sub seForeGroundLock_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles seForeGroundLock.EditValueChanging
        If e.NewValue < 0 Then
            e.NewValue = 0
        End If
    End Sub

    Private Sub seFlashCount_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles seFlashCount.EditValueChanging
        If e.NewValue < 0 Then
            e.NewValue = 0
        End If
    End Sub

#End Region

#End Region

End Class
