' Presents seventeen Explorer file-mode registry tweaks as a tree, shows each tweak's description
' from a VistaDB table, reflects its current registry state in one checkbox, and writes the chosen
' state back. Load connects to the database and builds the tree. Selecting a node reads the
' description row and the registry into chkTweak, changing the checkbox enables Save, and Save
' passes the node's Tag to SaveTweaks. The Tag number, 1 to 17, links every step: it picks the
' Select Case branch in both the reader and the writer, and the table row tweakId = Tag + 49. In
' most branches, SaveTweaks first hands the key to ToBinary with a dated .reg path under the
' archives folder.
Imports BossMisc
Imports System.ComponentModel
Imports System.IO
Imports Boss.BossFunctions
Imports BlackBytes.Registry
Imports VistaDB

''' <summary>
''' Plugin page in the WindowsOSApps section. The form holds a single selection at a time: chkTweak
''' and btnSave always refer to the tweak under tvTweaks.SelectedNode, and no per-tweak state is
''' kept between selections.
''' </summary>
Public Class ExplorerFileForm
    Inherits PluginPageForm
    'VistaDB objects - tweakInfo data file
    Private isLoaded As Boolean = False
    ''' <summary>
    ''' Created in Load from data\tweakInfo.vdb under the application folder and connected once. It
    ''' stays open for the form's lifetime so that each selection only has to open the table.
    ''' </summary>
    Private db As VistaDBDatabase
    ''' <summary>
    ''' The tweakInfo table over db. AfterSelect opens it, filters it to one tweakId row, reads the
    ''' 'tweak' memo and closes it again inside each branch, before any registry access happens.
    ''' </summary>
    Private table As VistaDBTable
    ''' <summary>
    ''' Captions for chkTweak. Uncheck is shown while the tweak is on and Check while it is off.
    ''' Both AfterSelect and SaveTweaks set the caption next to every change of Checked so the two
    ''' stay in step.
    ''' </summary>
    Private Const Uncheck As String = "Uncheck to disable"
    Private Const Check As String = "Check to enable"
    Private Const Create As String = "Check to enable"
    ''' <summary>
    ''' Assigned inside a failing branch just before its name is appended to OpenErrMsg or
    ''' SaveErrMsg. Changing it afterwards does not alter those two messages, because they are built
    ''' only once.
    ''' </summary>
    Private TweakName As String = ""
    ''' <summary>
    ''' Built once in Load from TweakName as it stood at that moment. Later assignments to TweakName
    ''' do not update it, which is why every Catch appends the tweak name again.
    ''' </summary>
    Private OpenErrMsg As String = ""
    Private SaveErrMsg As String = ""

    ''' <summary>
    ''' InitializeComponent must run before Load, because Load and the handlers use tvTweaks,
    ''' chkTweak, btnSave, meInfo and the progress bar items it creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Plugin Form Properties "

    ''' <summary>
    ''' Title of this page. SaveTweaks also uses it as the caption of its error message box.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Explorer - Files"
        End Get
    End Property

    ''' <summary>
    ''' Identifier string reported through the PluginPageForm override. Nothing in this form reads
    ''' it.
    ''' </summary>
    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get

    End Property

    ''' <summary>
    ''' Groups this page under the WindowsOSApps section. The same name is the third folder level
    ''' that CheckForFolder creates for registry backups.
    ''' </summary>
    Public Overrides ReadOnly Property Section() As String
        Get
            Return "WindowsOSApps"
        End Get
    End Property

#End Region

#Region "Loading and Building Tree Sections"

    Private Sub LoadHelp()
    End Sub

    ''' <summary>
    ''' Fills tvTweaks with one root node whose Tag is Nothing and seventeen tweak nodes tagged 1 to
    ''' 17. Each tweak node has one navy child naming the Windows versions it applies to. The child
    ''' carries its parent's Tag, so clicking either line reaches the same branch in AfterSelect and
    ''' SaveTweaks. Each tweak addition is followed by a progress step and DoEvents so the status
    ''' bar repaints while the tree is built.
    ''' </summary>
    Private Sub BuildTree()
        Dim tNode, fNode As TreeNode
        ' Image 4 and the wait message are shown only while building. Both are cleared at the end
        ' with ImageIndex -1 and an empty caption.
        statusInfo.ImageIndex = 4
        statusInfo.Caption = "Loading available information. Please Wait."
        ' A Maximum of 17 matches the seventeen EditValue increments below, so the bar is full
        ' exactly when the last tweak has been added. It is set back to 100 once the build is
        ' done.
        pBar.Maximum = 17
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        ' Lets the status bar paint the wait message and the empty bar before the first node is
        ' created. Without it, nothing would show until the method returned.
        Application.DoEvents()

        ' The root node's Tag stays Nothing. AfterSelect uses that to hide the checkbox and the
        ' Save button, and CInt turns it into 0 in btnSave_Click.
        tNode = New TreeNode
        tNode.Text = "Explorer - File Mode Tweaks"
        tNode.Tag = Nothing
        tNode.ImageIndex = 0
        tNode.SelectedImageIndex = 0
        tvTweaks.Nodes.Add(tNode)
        ' Tweak node using image 2 when not selected and image 1 when selected. Tag 1 leads
        ' AfterSelect to row tweakId 50 and the NoStrCmpLogical value under the current user's
        ' Policies\Explorer key.
        tNode = New TreeNode
        tNode.Text = "Change sort order"
        tNode.Tag = 1
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        ' Version child using image 3 in both states, with Arial 9 navy text to set it apart from
        ' tweak names. Its Tag of 1 repeats the parent's, so selecting this line loads and saves
        ' the same tweak.
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "All versions of Windows"
        fNode.Tag = 1
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        ' One step per tweak. After the seventeenth step, EditValue equals the Maximum of 17 set
        ' above.
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Remove Go To menu item"
        ' Tag 2 maps to row 51 and the NoGoTo DWORD under the current user's Policies\Explorer
        ' key.
        tNode.Tag = 2
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "Windows 2000"
        fNode.Tag = 2
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Restore folder windows on startup"
        ' Tag 3 maps to row 52 and the PersistBrowsers DWORD under Explorer\Advanced.
        tNode.Tag = 3
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "Windows XP"
        fNode.Tag = 3
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Remove Shared Documents from My Computer"
        ' Tag 4 maps to row 53 and the NoSharedDocuments DWORD under Policies\Explorer.
        tNode.Tag = 4
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "Windows XP"
        fNode.Tag = 4
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Speed up access to AVI media files"
        ' Tag 5 maps to row 54. This tweak is stored by renaming a CLSID key rather than by
        ' setting a value.
        tNode.Tag = 5
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "Windows XP"
        fNode.Tag = 5
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Add menu option to Move or Copy To as folder"
        ' Tag 6 maps to row 55 and the Copy To and Move To context menu handler subkeys, which are
        ' added and removed together.
        tNode.Tag = 6
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "All versions of Windows"
        fNode.Tag = 6
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Change auto complete mode"
        ' Tag 7 maps to row 56 and the Append Completion string under Explorer\AutoComplete.
        tNode.Tag = 7
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "All versions of Windows"
        fNode.Tag = 7
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Show hidden operating system files"
        ' Tag 8 maps to row 57 and the ShowSuperHidden DWORD under Explorer\Advanced.
        tNode.Tag = 8
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "All versions of Windows"
        fNode.Tag = 8
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Show encryption commands on shortcut menu"
        ' Tag 9 maps to row 58 and EncryptionContextMenu, the only tweak read and written under
        ' HKEY_LOCAL_MACHINE.
        tNode.Tag = 9
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "Windows 2000/XP"
        fNode.Tag = 9
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Launch folder windows as seperate process"
        ' Tag 10 maps to row 59 and the SeperateProcess DWORD under Explorer\Advanced, with that
        ' spelling kept in both reader and writer.
        tNode.Tag = 10
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "All versions of Windows"
        fNode.Tag = 10
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Show 'Open With' program checkbox"
        ' Tag 11 maps to row 60 and the default value of the open-as command for unknown file
        ' types.
        tNode.Tag = 11
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "All versions of Windows"
        fNode.Tag = 11
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Auto expand folders in Explorer"
        ' Tag 12 maps to row 61 and the FriendlyTree DWORD under Explorer\Advanced.
        tNode.Tag = 12
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "All versions of Windows"
        fNode.Tag = 12
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Show Send To context menu"
        ' Tag 13 maps to row 62 and the default value of the Send To context menu handler subkey.
        tNode.Tag = 13
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "All versions of Windows"
        fNode.Tag = 13
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Disable thumbnail cache"
        ' Tag 14 maps to row 63 and the DisableThumbnailCache DWORD under Explorer\Advanced.
        tNode.Tag = 14
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "Windows XP"
        fNode.Tag = 14
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Show attribute column"
        ' Tag 15 maps to row 64 and the ShowAttribCol DWORD under Explorer\Advanced.
        tNode.Tag = 15
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "Windows 2000/XP"
        fNode.Tag = 15
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Add Explore From Here to every folder"
        ' Tag 16 maps to row 65 and the Explore verb under Directory\shell, which is created or
        ' deleted as a whole.
        tNode.Tag = 16
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "All versions of Windows"
        fNode.Tag = 16
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        tNode = New TreeNode
        tNode.Text = "Show hidden files and folders"
        ' Tag 17 maps to row 66 and the Hidden DWORD under Explorer\Advanced. It is the last node
        ' added, so EditValue reaches 17 right after it.
        tNode.Tag = 17
        tNode.ImageIndex = 2
        tNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tNode)
        fNode = New TreeNode
        fNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        fNode.ForeColor = System.Drawing.Color.Navy
        fNode.Text = "All versions of Windows"
        fNode.Tag = 17
        fNode.ImageIndex = 3
        fNode.SelectedImageIndex = 3
        tNode.Nodes.Add(fNode)
        barProgress.EditValue += 1
        Application.DoEvents()
        ' ExpandAll makes every version child visible. Selecting the root goes through
        ' AfterSelect's Nothing-Tag path, so the page opens with the checkbox and Save hidden
        ' until a tweak is chosen.
        tvTweaks.ExpandAll()
        tvTweaks.SelectedNode = tvTweaks.Nodes(0)
        statusInfo.ImageIndex = -1
        statusInfo.Caption = ""
        ' Restores the bar to Maximum 100, value 0 and hidden, the state it had before this build
        ' started.
        pBar.Maximum = 100
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    End Sub

#End Region

#Region "Initializing Explorer File Mode Form"

    ''' <summary>
    ''' Sets up the page in a fixed order: error templates first, then the database, then the tree.
    ''' If creating the database object or connecting throws, the Catch runs before BuildTree, so a
    ''' bad data file leaves an empty tree with the reason in meInfo.
    ''' </summary>
    Private Sub ExplorerFileForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadHelp()
        Me.Refresh()
        ' Both templates are fixed here. Each Catch in AfterSelect and SaveTweaks appends the
        ' tweak name to them when it reports.
        OpenErrMsg = "There has been an error trying to access the registry setting for: " & TweakName
        SaveErrMsg = "There has been an error trying to save the new registry setting for: " & TweakName

        Try
            ' The path is relative to the executable's folder, so tweakInfo.vdb must sit in a data
            ' subfolder next to it.
            db = New VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
            ' The table object is created before Connect. It is only opened later, in AfterSelect,
            ' each time a tweak is selected.
            table = New VistaDBTable(db, "tweakInfo")
            db.Connect()

            ' Clears any existing nodes first so that Nodes(0), which BuildTree uses for every
            ' tweak, is the root it has just added.
            tvTweaks.Nodes.Clear()
            BuildTree()
            meInfo.Text = "This page of tweaks will let you fine tune Explorer; while it is in file manager mode, where possible."
        Catch ex As Exception
            ' Shows the exception text in the same box that normally holds the tweak description,
            ' so the failure stays visible on the page.
            meInfo.Text = "The tweak information could not be loaded: " & ex.Message
        Finally
            ' Set in Finally so CheckedChanged reacts to the user even when the data file failed
            ' to open and the error was shown in meInfo.
            isLoaded = True
        End Try

    End Sub

#End Region

#Region "Helpers"

    'Create backup folder and tweak folder to save registry key tweak in so we can undo if necessary
    Private Function CheckForFolder(ByVal whichTweak As String, ByVal whichPage As String) As String
        ' Builds the backup path one level at a time: archives, TweakRegistryBackups,
        ' WindowsOSApps, the page name, the tweak name, and then a folder named by FileDateStamp.
        ' For example, CheckForFolder("NoGoTo", "ExplorerFileTweaks") yields
        ' StartupPath\archives\TweakRegistryBackups\WindowsOSApps\ExplorerFileTweaks\NoGoTo\<stamp>.
        ' Each level is created only if missing, so repeated saves reuse the folders. Any failure
        ' to create a level throws back to SaveTweaks.
        If Directory.Exists(Application.StartupPath & "\archives") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\archives")
        End If
        If Directory.Exists(Application.StartupPath & "\archives\TweakRegistryBackups") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\archives\TweakRegistryBackups")
        End If
        Dim regBackupFolder As String = Application.StartupPath & "\archives\TweakRegistryBackups\WindowsOSApps"
        If Directory.Exists(regBackupFolder) = False Then
            Directory.CreateDirectory(regBackupFolder)
        End If
        Dim regBackupPageFolder As String = regBackupFolder & "\" & whichPage
        If Directory.Exists(regBackupPageFolder) Then
            'Nothing to do here
        Else
            Directory.CreateDirectory(regBackupPageFolder)
        End If

        Dim regBackupTweakFolder As String = regBackupPageFolder & "\" & whichTweak
        If Directory.Exists(regBackupTweakFolder) Then
            'Nothing to do here
        Else
            Directory.CreateDirectory(regBackupTweakFolder)
        End If

        ' The stamp comes from its own FileDateStamp call. ReturnFileName makes a separate call
        ' for the file name.
        Dim backupDateStamp As String = FileDateStamp()
        Dim tweakPath As String = regBackupTweakFolder & "\" & backupDateStamp

        If Directory.Exists(tweakPath) Then

        Else
            Directory.CreateDirectory(tweakPath)
        End If

        ' Returns the innermost dated folder, which ReturnFileName turns into a full .reg file
        ' path.
        Return tweakPath

    End Function

    ''' <summary>
    ''' Appends regBackup_&lt;tweak&gt;_&lt;stamp&gt;.reg to the folder; for NoGoTo that gives
    ''' &lt;folder&gt;\regBackup_NoGoTo_&lt;stamp&gt;.reg. SaveTweaks writes a backup only when this
    ''' exact file does not exist yet, so the stamp decides how often a fresh backup is kept.
    ''' </summary>
    Private Function ReturnFileName(ByVal tweakPath As String, ByVal whichTweak As String) As String
        Dim dateStamp As String = FileDateStamp()
        Return tweakPath & "\regBackup_" & whichTweak & "_" & dateStamp & ".reg"
    End Function

#End Region

#Region "Explorer File Mode Form controls and saving"

    ''' <summary>
    ''' Shows one tweak: its description from the table and its current registry state in chkTweak.
    ''' The checkbox is first reset to unchecked and disabled, and the reading paths then enable it.
    ''' A branch that throws therefore leaves it disabled, with the error text in meInfo. Because
    ''' setting Checked here raises CheckedChanged, the method ends by turning Save off again.
    ''' </summary>
    Private Sub tvTweaks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect
        Dim RegKey As BlackBytes.Registry.RegistryKey
        ' The root node has no Tag, so there is nothing to show and the controls are hidden.
        If e.Node.Tag Is Nothing Then
            Me.chkTweak.Visible = False
            Me.btnSave.Visible = False
            Me.meInfo.Text = ""
        Else
            ' Resets the box before reading to unchecked, disabled, with the caption Check. Once
            ' isLoaded is true, this assignment can fire CheckedChanged and enable Save, which the
            ' last statement of the method undoes.
            Me.chkTweak.Checked = False
            Me.chkTweak.Enabled = False
            Me.chkTweak.Visible = True
            Me.chkTweak.Text = Check
            Me.btnSave.Enabled = False
            Me.btnSave.Visible = True
            Me.meInfo.Text = ""
            ' Holds the DWORD read in the numeric branches. Only a value of exactly 1 counts as
            ' on, so 0, 2 or any other number shows unchecked.
            Dim keyValue As Integer
            ' The table is opened here and closed inside each branch right after its memo is read,
            ' so it is never open during registry access.
            table.Open()
            table.First()
            ' Each branch reads row tweakId = Tag + 49 (Tag 1 gives 50, Tag 17 gives 66) and then
            ' the registry item that the matching SaveTweaks branch writes. A missing key or
            ' missing value reads as off.
            Select Case CInt(e.Node.Tag)
                Case 1 'No String Compare - Win 2000
                    ' On means NoStrCmpLogical = 1 under the current user's Policies\Explorer key.
                    ' SaveTweaks deletes the value to turn the tweak off, so a missing value is
                    ' the usual off state.
                    table.SetFilter("tweakId = 50")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' Opened read-only with False. A Nothing result means the key does not
                        ' exist, which is shown as off with the checkbox enabled.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            If RegKey.QueryOnValueExist("NoStrCmpLogical") Then
                                keyValue = RegKey.QueryDwordValue("NoStrCmpLogical")
                                If keyValue = 1 Then
                                    Me.chkTweak.Checked = True
                                    Me.chkTweak.Text = Uncheck
                                    Me.chkTweak.Enabled = True
                                Else
                                    Me.chkTweak.Checked = False
                                    Me.chkTweak.Text = Check
                                End If
                            Else
                                Me.chkTweak.Checked = False
                                Me.chkTweak.Text = Check
                                Me.chkTweak.Enabled = True
                            End If
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        ' This branch alone also pops up the exception message and stack trace in
                        ' a message box before writing the error to meInfo.
                        MsgBox(ex.Message + ControlChars.NewLine + ex.StackTrace.ToString)
                        TweakName = "NoStrCmpLogical"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 2 'No Go To
                    ' NoGoTo is written as 1 when on and as 0 when off. A value of 0 and a missing
                    ' value both show unchecked.
                    table.SetFilter("tweakId = 51")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            If RegKey.QueryOnValueExist("NoGoTo") Then
                                keyValue = RegKey.QueryDwordValue("NoGoTo")
                                If keyValue = 1 Then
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
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "No Go To"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 3 'Persist Browsers
                    table.SetFilter("tweakId = 52")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' PersistBrowsers lives under Explorer\Advanced rather than Policies, and
                        ' only the value 1 counts as on.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            If RegKey.QueryOnValueExist("PersistBrowsers") Then
                                keyValue = RegKey.QueryDwordValue("PersistBrowsers")
                                If keyValue = 1 Then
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
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "Persist Browsers"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 4 'No Shared Documents
                    table.SetFilter("tweakId = 53")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' Reads NoSharedDocuments under Policies\Explorer, using the same 1-on,
                        ' 0-off scheme as NoGoTo.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            If RegKey.QueryOnValueExist("NoSharedDocuments") Then
                                keyValue = RegKey.QueryDwordValue("NoSharedDocuments")
                                If keyValue = 1 Then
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
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "No Shared Documents"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 5 'Faster AVI
                    table.SetFilter("tweakId = 54")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        ' The state is held in the key's name, not in a value. The CLSID key is
                        ' looked up first under its normal name and then with a leading dash,
                        ' which is the name SaveTweaks gives it when the tweak is on. If neither
                        ' name exists, the tweak reads as off.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("CLSID\{87D62D94-71B3-4b9a-9489-5FE6850DC73E}", False)
                        If RegKey Is Nothing Then RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("CLSID\-{87D62D94-71B3-4b9a-9489-5FE6850DC73E}", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            ' The dash is looked for after the first six characters of ShortName,
                            ' the length of "CLSID\". The dashed name shows as on and the normal
                            ' name as off.
                            If RegKey.ShortName.Substring(6).StartsWith("-") Then
                                Me.chkTweak.Checked = True
                                Me.chkTweak.Text = Uncheck
                                Me.chkTweak.Enabled = True
                            Else
                                Me.chkTweak.Checked = False
                                Me.chkTweak.Text = Check
                                Me.chkTweak.Enabled = True
                            End If
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "CLSID tweak"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 6 'Add Copy To and Move To category as folder
                    table.SetFilter("tweakId = 55")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' Only the presence of the Copy To handler subkey is tested. Its default
                        ' value and the Move To subkey, which SaveTweaks adds and removes with it,
                        ' are not examined.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("AllFilesystemObjects\shellex\ContextMenuHandlers\Copy To", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            Me.chkTweak.Checked = True
                            Me.chkTweak.Text = Uncheck
                            Me.chkTweak.Enabled = True
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "Copy To"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 7 'Append Completion
                    table.SetFilter("tweakId = 56")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' Append Completion is a string value. Exactly "Yes" is on, while "No",
                        ' any other text or no value at all is off.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\AutoComplete", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            If RegKey.QueryOnValueExist("Append Completion") Then
                                If RegKey.QueryStringValue("Append Completion") = "Yes" Then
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
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "Append Completion"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 8 'Show super hidden files and folders
                    table.SetFilter("tweakId = 57")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' Reads ShowSuperHidden under Explorer\Advanced, with 1 as on and 0 as
                        ' off.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            If RegKey.QueryOnValueExist("ShowSuperHidden") Then
                                keyValue = RegKey.QueryDwordValue("ShowSuperHidden")
                                If keyValue = 1 Then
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
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "Show Supper Hidden"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 9 'Show Encryption Menu Option in Context Menu
                    table.SetFilter("tweakId = 58")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' This is the only branch that reads HKEY_LOCAL_MACHINE, and SaveTweaks
                        ' writes the same path there, so this setting is not per user.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_LOCAL_MACHINE).OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            If RegKey.QueryOnValueExist("EncryptionContextMenu") Then
                                keyValue = RegKey.QueryDwordValue("EncryptionContextMenu")
                                If keyValue = 1 Then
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
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "Encryption Context Menu"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 10 'Seperate Process for Windows
                    table.SetFilter("tweakId = 59")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' The value name is spelled SeperateProcess both here and in SaveTweaks.
                        ' Both must use the same spelling to see each other's value.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            If RegKey.QueryOnValueExist("SeperateProcess") Then
                                keyValue = RegKey.QueryDwordValue("SeperateProcess")
                                If keyValue = 1 Then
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
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "Seperate Process"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 11
                    'Open With checkbox
                    table.SetFilter("tweakId = 60")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' Reads the default value of Unknown\shell\openas\command. Only the exact
                        ' short command counts as on; the longer command ending in %2 that
                        ' SaveTweaks writes for off, and any other text, read as off.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("Unknown\shell\openas\command", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            ' On is the shorter command that SaveTweaks writes as the key's default
                            ' value (REG_SZ). Windows keeps the command as REG_EXPAND_SZ, read as well.
                            Dim openCommand As String = ""
                            If RegKey.QueryOnValueExist("") Then
                                ' QueryStringValue is tried first, and if it throws, the value is
                                ' read as an expanded string instead. Either way, the result must
                                ' match the on command character for character.
                                Try
                                    openCommand = RegKey.QueryStringValue("")
                                Catch ex As Exception
                                    openCommand = RegKey.QueryExpandedStringValue("")
                                End Try
                            End If
                            If openCommand = "%SystemRoot%\system32\rundll32.exe %SystemRoot%\system32\shell32.dll,OpenAs_RunDLL %1" Then
                                Me.chkTweak.Checked = True
                                Me.chkTweak.Text = Uncheck
                                Me.chkTweak.Enabled = True
                            Else
                                Me.chkTweak.Checked = False
                                Me.chkTweak.Text = Check
                                Me.chkTweak.Enabled = True
                            End If
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "Open As"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 12
                    'Friendly Tree option toggle
                    table.SetFilter("tweakId = 61")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' Reads FriendlyTree under Explorer\Advanced, with 1 as on and 0 as off.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            If RegKey.QueryOnValueExist("FriendlyTree") Then
                                keyValue = RegKey.QueryDwordValue("FriendlyTree")
                                If keyValue = 1 Then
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
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "Friendly Tree"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 13
                    'Send To Context Menu Handler
                    table.SetFilter("tweakId = 62")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' A missing Send To subkey reads as off. AndAlso ensures QueryStringValue
                        ' runs only after the default value has been found to exist.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("AllFilesystemObjects\shellex\ContextMenuHandlers\Send To", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            ' On is the handler CLSID as the default value; off leaves it empty.
                            If RegKey.QueryOnValueExist("") AndAlso RegKey.QueryStringValue("") <> "" Then
                                Me.chkTweak.Checked = True
                                Me.chkTweak.Text = Uncheck
                                Me.chkTweak.Enabled = True
                            Else
                                Me.chkTweak.Checked = False
                                Me.chkTweak.Text = Check
                                Me.chkTweak.Enabled = True
                            End If
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "Context Menu Handler - Send To"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 14
                    'Disable Thumbnail Cache
                    table.SetFilter("tweakId = 63")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' Reads DisableThumbnailCache under Explorer\Advanced, with 1 as on and 0
                        ' as off.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            If RegKey.QueryOnValueExist("DisableThumbnailCache") Then
                                keyValue = RegKey.QueryDwordValue("DisableThumbnailCache")
                                If keyValue = 1 Then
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
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "Disable Thumbnail Cache"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 15
                    'Show Attrib Column
                    table.SetFilter("tweakId = 64")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' Reads ShowAttribCol under Explorer\Advanced, with 1 as on and 0 as off.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            If RegKey.QueryOnValueExist("ShowAttribCol") Then
                                keyValue = RegKey.QueryDwordValue("ShowAttribCol")
                                If keyValue = 1 Then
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
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "Show Attrib Column"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 16
                    'Add Explore From Here to every folder context menu
                    table.SetFilter("tweakId = 65")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' On means only that Directory\shell\Explore\command exists. The command
                        ' text inside it is not compared.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("Directory\shell\Explore\command", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            Me.chkTweak.Checked = True
                            Me.chkTweak.Text = Uncheck
                            Me.chkTweak.Enabled = True
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "Explore"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 17
                    'Show hidden files and folders
                    table.SetFilter("tweakId = 66")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' SaveTweaks writes Hidden as 1 for on and 2 for off. Any value other than
                        ' 1, including 2, shows unchecked.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If RegKey Is Nothing Then
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        Else
                            If RegKey.QueryOnValueExist("Hidden") Then
                                keyValue = RegKey.QueryDwordValue("Hidden")
                                If keyValue = 1 Then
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
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "Hidden"
                        Me.meInfo.Text = OpenErrMsg & TweakName
                    End Try
            End Select
            ' Runs after every branch. The Checked assignments above may have fired CheckedChanged
            ' and enabled Save, so it is turned off here until the user changes the box.
            Me.btnSave.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Turns Save on after a change of the checkbox. Nothing happens until Load's Finally has set
    ''' isLoaded. It cannot tell a user click from AfterSelect's own assignments, which is why
    ''' AfterSelect disables Save again at its end.
    ''' </summary>
    Private Sub chkTweak_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTweak.CheckedChanged
        If isLoaded = False Then Exit Sub
        If Me.btnSave.Enabled = False Then
            Me.btnSave.Enabled = True
        Else
        End If
    End Sub

    ''' <summary>
    ''' Writes the checkbox state for tweak pID to the registry, using the same branch numbers as
    ''' AfterSelect. Each branch builds a backup path, opens its key writable, hands the key to
    ''' ToBinary when that backup file is not there yet, and then sets or removes the value and
    ''' updates the caption. An inner Catch reports the error in meInfo, while the outer Catch shows
    ''' a message box.
    ''' </summary>
    Private Sub SaveTweaks(ByVal pID As Integer)
        ' The wait cursor stays on for the whole save. Both the outer Catch and the end of the
        ' method set it back.
        Me.Cursor = Cursors.WaitCursor
        Dim RegKey As BlackBytes.Registry.RegistryKey
        ' Each Case builds the backup path before its inner Try. A failure creating the folders
        ' therefore lands in the outer Catch before any registry change, which shows the error.
        Try
            Select Case pID
                Case 1 'No String Compare Logical - Win 2000
                    ' The backup goes to
                    ' ...\ExplorerFileTweaks\NoStrCmpLogical\<stamp>\regBackup_NoStrCmpLogical_<stamp>.reg.
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("NoStrCmpLogical", "ExplorerFileTweaks"), "NoStrCmpLogical")
                    Try
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                        ' If Policies\Explorer does not exist, it is created so the value can be
                        ' written, and the new key is what gets backed up.
                        If RegKey Is Nothing Then
                            RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                        End If
                        ' The key is given to ToBinary before any value changes. Skipping this
                        ' step when the file already exists keeps the first backup made with this
                        ' stamp, which is the state before this run of saves.
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            RegKey.SetValue("NoStrCmpLogical", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            ' Off removes the value instead of writing 0. AfterSelect reads a
                            ' missing value as unchecked, so the two agree.
                            RegKey.DeleteValue("NoStrCmpLogical")
                        End If
                        RegKey.Close()
                    Catch ex As Exception
                        TweakName = "NoStrCmpLogical"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 2 'No Go To
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("NoGoTo", "ExplorerFileTweaks"), "NoGoTo")
                    Try
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                        If RegKey Is Nothing Then
                            RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                        End If
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            ' Unlike NoStrCmpLogical, NoGoTo is kept when off and set to 0.
                            RegKey.SetValue("NoGoTo", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            RegKey.SetValue("NoGoTo", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If
                        RegKey.Close()
                    Catch ex As Exception
                        TweakName = "No Go To"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 3 'Persist Browsers
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("PersistBrowsers", "ExplorerFileTweaks"), "PersistBrowsers")
                    Try
                        ' Advanced is opened but not created. If it is missing, RegKey is Nothing,
                        ' the ToBinary call throws into this branch's Catch, and the registry is
                        ' left unchanged.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            RegKey.SetValue("PersistBrowsers", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            RegKey.SetValue("PersistBrowsers", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If
                        RegKey.Close()
                    Catch ex As Exception
                        TweakName = "Persist Browsers"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 4 'No Shared Documents
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("NoSharedDocuments", "ExplorerFileTweaks"), "NoSharedDocuments")
                    Try
                        ' This is the same Policies\Explorer key as cases 1 and 2, since registry
                        ' paths are matched without regard to letter case.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\currentVersion\Policies\Explorer", True)
                        If RegKey Is Nothing Then
                            RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                        End If
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            RegKey.SetValue("NoSharedDocuments", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            RegKey.SetValue("NoSharedDocuments", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If
                        RegKey.Close()
                    Catch ex As Exception
                        TweakName = "No Shared Documents"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 5 'Faster AVI
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("FasterAVI", "ExplorerFileTweaks"), "FasterAVI")
                    Try
                        ' Checked renames the key from its normal name to the dashed name, and
                        ' unchecked renames it back. Each direction opens the name it expects to
                        ' find and calls ToBinary before RenameKey, so the backup holds the key as
                        ' it was before the rename.
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("CLSID\{87D62D94-71B3-4b9a-9489-5FE6850DC73E}", True)
                            If File.Exists(regFilePath) Then
                            Else
                                RegKey.ToBinary(regFilePath)
                            End If
                            If RegKey Is Nothing Then
                            Else
                                RegKey.RenameKey("-{87D62D94-71B3-4b9a-9489-5FE6850DC73E}")
                                RegKey.Close()
                            End If
                        Else
                            Me.chkTweak.Text = Check
                            RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("CLSID\-{87D62D94-71B3-4b9a-9489-5FE6850DC73E}", True)
                            If File.Exists(regFilePath) Then
                            Else
                                RegKey.ToBinary(regFilePath)
                            End If
                            If RegKey Is Nothing Then
                            Else
                                RegKey.RenameKey("{87D62D94-71B3-4b9a-9489-5FE6850DC73E}")
                                RegKey.Close()
                            End If
                        End If
                    Catch ex As Exception
                        TweakName = "CLSID tweak"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 6 'Add Copy To and Move To category as folder
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("CopyToMoveTo", "ExplorerFileTweaks"), "CopyToMoveTo")
                    Try
                        ' Works on the ContextMenuHandlers parent. On creates Copy To and Move To
                        ' and sets each default value to a handler CLSID; off deletes both. The
                        ' parent is handed to ToBinary before either change, so the backup covers
                        ' both subkeys.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("AllFilesystemObjects\shellex\ContextMenuHandlers", True)
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If

                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            ' The result of CreateSubKey is not used. The new subkey is reopened
                            ' writable by its full path so its default value can be set.
                            RegKey.CreateSubKey("Copy To")
                            RegKey.Close()
                            RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("AllFilesystemObjects\shellex\ContextMenuHandlers\Copy To", True)
                            RegKey.SetValue("", "{C2FBB630-2971-11d1-A18C-00C04FD75D13}", BlackBytes.Registry.RegistryValueType.REG_SZ)
                            RegKey.Close()
                            RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("AllFilesystemObjects\shellex\ContextMenuHandlers", True)
                            RegKey.CreateSubKey("Move To")
                            RegKey.Close()
                            RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("AllFilesystemObjects\shellex\ContextMenuHandlers\Move To", True)
                            ' "Move To" gets its own handler CLSID, one above that of "Copy To".
                            ' Both subkeys are written together so the two menu entries come and
                            ' go together.
                            RegKey.SetValue("", "{C2FBB631-2971-11d1-A18C-00C04FD75D13}", BlackBytes.Registry.RegistryValueType.REG_SZ)
                            RegKey.Close()
                        Else
                            Me.chkTweak.Text = Check
                            ' Both deletes go through the same parent key. If deleting Copy To
                            ' throws, Move To is not attempted and this branch's Catch reports the
                            ' failure.
                            RegKey.DeleteSubKey("Copy To")
                            RegKey.DeleteSubKey("Move To")
                            RegKey.Close()
                        End If
                    Catch ex As Exception
                        TweakName = "Copy To"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 7
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("AppendCompletion", "ExplorerFileTweaks"), "AppendCompletion")
                    Try
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\AutoComplete", True)
                        ' The read side treats a missing AutoComplete key as "off", so it is
                        ' created here before use.
                        If RegKey Is Nothing Then
                            RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\AutoComplete")
                        End If
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            ' Stored as REG_SZ "Yes" or "No". AfterSelect compares against "Yes"
                            ' only.
                            RegKey.SetValue("Append Completion", "Yes", BlackBytes.Registry.RegistryValueType.REG_SZ)
                        Else
                            Me.chkTweak.Text = Check
                            RegKey.SetValue("Append Completion", "No", BlackBytes.Registry.RegistryValueType.REG_SZ)
                        End If
                        RegKey.Close()
                    Catch ex As Exception
                        TweakName = "Auto Completion"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 8 'Show super hidden
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("ShowSuperHidden", "ExplorerFileTweaks"), "ShowSuperHidden")
                    Try
                        ' Uses the same 1/0 DWORD pattern as cases 3, 10, 12, 14 and 15 under
                        ' Explorer\Advanced, with the key opened but not created.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            RegKey.SetValue("ShowSuperHidden", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            RegKey.SetValue("ShowSuperHidden", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If
                        RegKey.Close()
                    Catch ex As Exception
                        TweakName = "Show Super Hidden"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 9 'Encryption Menu in Context Menu
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("EncryptionContextMenu", "ExplorerFileTweaks"), "EncryptionContextMenu")
                    Try
                        ' Writes under HKEY_LOCAL_MACHINE, matching the read side. Any exception
                        ' while opening, backing up or writing ends in this branch's Catch with
                        ' the save message.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_LOCAL_MACHINE).OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            RegKey.SetValue("EncryptionContextMenu", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            RegKey.SetValue("EncryptionContextMenu", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If
                        RegKey.Close()
                    Catch ex As Exception
                        TweakName = "Encryption Context Menu"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 10 'Seperate Process for Windows
                    ' The spelling SeperateProcess must match the value name that AfterSelect
                    ' reads.
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("SeperateProcess", "ExplorerFileTweaks"), "SeperateProcess")
                    Try
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            RegKey.SetValue("SeperateProcess", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            RegKey.SetValue("SeperateProcess", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If
                        RegKey.Close()
                    Catch ex As Exception
                        TweakName = "Seperate Process"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 11
                    'Open With checkbox
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("OpenWith", "ExplorerFileTweaks"), "OpenWith")
                    ' On writes this shorter command. Off writes oldValue, the same command with a
                    ' trailing %2. AfterSelect treats only newValue as on, so oldValue reads back
                    ' as off.
                    Dim newValue As String = "%SystemRoot%\system32\rundll32.exe %SystemRoot%\system32\shell32.dll,OpenAs_RunDLL %1"
                    Dim oldValue As String = "%SystemRoot%\system32\rundll32.exe %SystemRoot%\system32\shell32.dll,OpenAs_RunDLL %1 %2"
                    Try
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("Unknown\shell\openas\command", True)
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            ' Always written as REG_SZ, whatever type the existing value had. The
                            ' read side handles both REG_SZ and REG_EXPAND_SZ.
                            RegKey.SetValue("", newValue, BlackBytes.Registry.RegistryValueType.REG_SZ)
                        Else
                            Me.chkTweak.Text = Check
                            RegKey.SetValue("", oldValue, BlackBytes.Registry.RegistryValueType.REG_SZ)
                        End If
                        RegKey.Close()
                    Catch ex As Exception
                        TweakName = "Open As"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 12
                    'Friendly Tree View
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("FriendlyTree", "ExplorerFileTweaks"), "FriendlyTree")
                    Try
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            RegKey.SetValue("FriendlyTree", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            RegKey.SetValue("FriendlyTree", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If
                        RegKey.Close()
                    Catch ex As Exception
                        TweakName = "Friendly Tree"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 13
                    'Send To Context Menu Handler
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("SendTo", "ExplorerFileTweaks"), "SendTo")
                    ' When on, this handler CLSID is written as the default value. Off writes an
                    ' empty string and keeps the subkey, and AfterSelect's non-empty test tells
                    ' the two states apart.
                    Dim newValue As String = "{7BA4C740-9E81-11CF-99D3-00AA004AE837}"
                    Try
                        ' The subkey is opened, not created, so it must already exist for this
                        ' branch to succeed.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("AllFilesystemObjects\shellex\ContextMenuHandlers\Send To", True)
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            RegKey.SetValue("", newValue, BlackBytes.Registry.RegistryValueType.REG_SZ)
                        Else
                            Me.chkTweak.Text = Check
                            RegKey.SetValue("", "", BlackBytes.Registry.RegistryValueType.REG_SZ)
                        End If
                        RegKey.Close()
                    Catch ex As Exception
                        TweakName = "Send To"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 14
                    'Disable Thumbnail Cache
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("DisableThumbnailCache", "ExplorerFileTweaks"), "DisableThumbnailCache")
                    Try
                        ' Writes DisableThumbnailCache under Explorer\Advanced, with 1 as on and 0
                        ' as off.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            RegKey.SetValue("DisableThumbnailCache", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            RegKey.SetValue("DisableThumbnailCache", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If
                        RegKey.Close()
                    Catch ex As Exception
                        TweakName = "Disable Thumbnail Cache"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 15
                    'Show Attrib Column
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("ShowAttribCol", "ExplorerFileTweaks"), "ShowAttribCol")
                    Try
                        ' Writes ShowAttribCol under Explorer\Advanced, with 1 as on and 0 as off.
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            RegKey.SetValue("ShowAttribCol", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            RegKey.SetValue("ShowAttribCol", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If
                        RegKey.Close()
                    Catch ex As Exception
                        TweakName = "Show Attrib Column"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 16
                    'Add Explore From Here to every folder context menu
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("AddExplorerHere", "ExplorerFileTweaks"), "AddExplorerHere")
                    Try
                        ' On when the command key is missing: builds the whole verb, namely
                        ' Explore with the display text "Explore from here", its command subkey,
                        ' and the command line. No backup is taken on this path because there was
                        ' no key to hand to ToBinary. When the command key already exists, it is
                        ' backed up and its command overwritten.
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("Directory\shell\Explore\command", True)
                            If RegKey Is Nothing Then
                                RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("Directory\shell", True)
                                RegKey.CreateSubKey("Explore")
                                RegKey.Close()
                                RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("Directory\shell\Explore", True)
                                RegKey.SetValue("", "Explore from here", BlackBytes.Registry.RegistryValueType.REG_SZ)
                                RegKey.CreateSubKey("command")
                                RegKey.Close()
                                RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("Directory\shell\Explore\command", True)
                                ' The doubled quotes in the VB literal put real quotes around %1,
                                ' so a folder path with spaces stays a single argument.
                                RegKey.SetValue("", "explorer.exe /e /root ""%1""", BlackBytes.Registry.RegistryValueType.REG_SZ)
                                RegKey.Close()
                            Else
                                If File.Exists(regFilePath) Then
                                Else
                                    RegKey.ToBinary(regFilePath)
                                End If
                                RegKey.SetValue("", "explorer.exe /e /root ""%1""", BlackBytes.Registry.RegistryValueType.REG_SZ)
                                RegKey.Close()
                            End If
                        Else
                            Me.chkTweak.Text = Check
                            ' Off: backs up the command key, closes it, and then deletes the
                            ' Explore verb with everything under it from Directory\shell. If the
                            ' command key is already gone, nothing is changed.
                            RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("Directory\shell\Explore\command", True)
                            If RegKey Is Nothing Then
                            Else
                                If File.Exists(regFilePath) Then
                                Else
                                    RegKey.ToBinary(regFilePath)
                                End If
                                RegKey.Close()
                                RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CLASSES_ROOT).OpenSubKey("Directory\shell", True)
                                RegKey.DeleteSubKeyTree("Explore")
                                RegKey.Close()
                            End If
                        End If
                    Catch ex As Exception
                        TweakName = "Explore Here"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 17
                    Dim regFilePath As String = ReturnFileName(CheckForFolder("Hidden", "ExplorerFileTweaks"), "Hidden")
                    Try
                        RegKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        If File.Exists(regFilePath) Then
                        Else
                            RegKey.ToBinary(regFilePath)
                        End If
                        If Me.chkTweak.Checked = True Then
                            Me.chkTweak.Text = Uncheck
                            RegKey.SetValue("Hidden", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            ' Off writes 2, not 0. AfterSelect shows only 1 as on.
                            RegKey.SetValue("Hidden", 2, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                        End If
                        RegKey.Close()
                    Catch ex As Exception
                        TweakName = "Hidden"
                        Me.meInfo.Text = SaveErrMsg & TweakName
                    End Try
            End Select
        Catch ex As Exception
            ' Reached when building the backup folders throws, or when an error escapes an inner
            ' block. The page Heading is used as the box title.
            MessageBox.Show(ex.Message, Me.Heading, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Me.btnSave.Enabled = False
        End Try
        ' Runs after both success and failure, so the cursor is reset and Save stays off until the
        ' checkbox changes again.
        Me.Cursor = Cursors.Default
        Me.btnSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves the tweak of the selected node. The root's Tag is Nothing, and CInt(Nothing) gives 0,
    ''' which matches no SaveTweaks branch; the button is hidden on that node anyway. Version
    ''' children carry their parent's Tag, so saving from them works the same way.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If tvTweaks.SelectedNode Is Nothing Then
        Else
            Dim selTag As Integer = CInt(tvTweaks.SelectedNode.Tag)
            SaveTweaks(selTag)
        End If
    End Sub

#End Region

End Class
