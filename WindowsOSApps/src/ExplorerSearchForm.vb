' Shows five Explorer search registry tweaks in a tree and keeps each tweak's check box in step
' with the registry. Each tweak's description comes from a VistaDB table. The Load handler
' connects to the database and builds the tree. Selecting a node reads that tweak's description
' row and its current registry values into the check boxes. Any user change enables Save, and
' SaveTweaks then makes a dated backup folder, exports the key there and writes the new values.
' The node Tags 1–5 set in BuildTree are the shared key that AfterSelect, btnSave_Click and
' SaveTweaks all switch on, and isLoaded stops the handlers from reacting before loading ends.
Imports BlackBytes.Registry
Imports Boss
Imports System.IO
Imports VistaDB
Imports VistaDB.Provider

Public Class ExplorerSearchForm
    ' the database from which we pull our info from
    Dim isLoaded As Boolean = False
    ''' <summary>
    ''' Connected once in the Load handler to data\tweakInfo.vdb under the startup folder; the table
    ''' below is bound to it.
    ''' </summary>
    Dim db As VistaDBDatabase
    ''' <summary>
    ''' Bound to the tweakInfo table in Load, but only opened inside AfterSelect, where each
    ''' selection opens it, filters to one tweakId row, reads the tweak memo and closes it again.
    ''' </summary>
    Dim table As VistaDBTable
    ''' <summary>
    ''' Captions for chkTweak: Uncheck is shown while a tweak is on and Check while it is off; both
    ''' the read path in AfterSelect and the write path in SaveTweaks set them.
    ''' </summary>
    Const Uncheck As String = "Uncheck to disable"
    Const Check As String = "Check to enable"
    Const Create As String = "Check to enable"
    ''' <summary>
    ''' Set inside each catch block to the display name of the tweak that failed, then appended to
    ''' OpenErrMsg or SaveErrMsg for meInfo.
    ''' </summary>
    Dim TweakName As String = ""

    ''' <summary>
    ''' Both prefixes are composed once in the Load handler, so later changes to TweakName do not
    ''' reach them; each catch site appends Me.TweakName itself.
    ''' </summary>
    Dim OpenErrMsg As String = ""
    Dim SaveErrMsg As String = ""

    ''' <summary>
    ''' Also used as the caption of the error message box in SaveTweaks.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Explorer - Search"
        End Get
    End Property

    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property

    ''' <summary>
    ''' The same string names the section folder that CheckForFolder hard-codes under
    ''' archives\TweakRegistryBackups.
    ''' </summary>
    Public Overrides ReadOnly Property Section() As String
        Get
            Return "WindowsOSApps"
        End Get
    End Property

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Forms Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub LoadHelp()
    End Sub

    ''' <summary>
    ''' Adds one root node with a Nothing Tag and five tweak nodes, each with one child naming its
    ''' Windows version. The child carries the same Tag (1–5) as its parent, so selecting either
    ''' routes to the same Case in AfterSelect and SaveTweaks. The progress bar counts one step per
    ''' tweak.
    ''' </summary>
    Private Sub BuildTree()
        Me.statusInfo.ImageIndex = 4
        Me.statusInfo.Caption = "Loading available information. Please Wait."
        ' A maximum of 5 matches the five increments of barProgress below, one per tweak; the end
        ' of the method puts it back to 100 and hides the bar.
        Me.pBar.Maximum = 5
        Me.barProgress.EditValue = 0
        Me.barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        ' Lets the status caption and progress bar paint before the nodes are added, and again
        ' after each step.
        Application.DoEvents()

        Dim group As System.Windows.Forms.TreeNode
        Dim entry As System.Windows.Forms.TreeNode

        group = New TreeNode
        group.Text = "Explorer - Search Tweaks"
        group.Tag = Nothing
        group.ImageIndex = 0
        group.SelectedImageIndex = 0
        Me.tvTweaks.Nodes.Add(group)

        group = New TreeNode
        group.Text = "Search all file types"
        ' Tag 1 pairs with tweakId 67 in AfterSelect and with Case 1 in SaveTweaks; renumbering a
        ' Tag here means changing both Select Case blocks to match.
        group.Tag = 1
        group.ImageIndex = 2
        group.SelectedImageIndex = 1
        Me.tvTweaks.Nodes(0).Nodes.Add(group)

        entry = New TreeNode
        entry.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        entry.ForeColor = Color.Navy
        entry.Text = "Windows XP"
        ' Repeats the parent's Tag so that clicking the version label behaves exactly like
        ' clicking the tweak itself.
        entry.Tag = 1
        entry.ImageIndex = 3
        entry.SelectedImageIndex = 3
        group.Nodes.Add(entry)
        Me.barProgress.EditValue += 1
        Application.DoEvents()

        group = New TreeNode
        group.Text = "Use classic search"
        group.Tag = 2
        group.ImageIndex = 2
        group.SelectedImageIndex = 1
        Me.tvTweaks.Nodes(0).Nodes.Add(group)

        entry = New TreeNode
        entry.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        entry.ForeColor = Color.Navy
        entry.Text = "Windows XP"
        entry.Tag = 2
        entry.ImageIndex = 3
        entry.SelectedImageIndex = 3
        group.Nodes.Add(entry)
        Me.barProgress.EditValue += 1
        Application.DoEvents()

        group = New TreeNode
        group.Text = "Show filter in Active Directory search"
        group.Tag = 3
        group.ImageIndex = 2
        group.SelectedImageIndex = 1
        Me.tvTweaks.Nodes(0).Nodes.Add(group)

        entry = New TreeNode
        entry.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        entry.ForeColor = Color.Navy
        entry.Text = "Windows 2000/XP"
        entry.Tag = 3
        entry.ImageIndex = 3
        entry.SelectedImageIndex = 3
        group.Nodes.Add(entry)
        Me.barProgress.EditValue += 1
        Application.DoEvents()

        group = New TreeNode
        group.Text = "Hide search button in Explorer toolbar"
        group.Tag = 4
        group.ImageIndex = 2
        group.SelectedImageIndex = 1
        Me.tvTweaks.Nodes(0).Nodes.Add(group)

        entry = New TreeNode
        entry.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        entry.ForeColor = Color.Navy
        entry.Text = "Windows 2000/XP"
        entry.Tag = 4
        entry.ImageIndex = 3
        entry.SelectedImageIndex = 3
        group.Nodes.Add(entry)
        Me.barProgress.EditValue += 1
        Application.DoEvents()

        group = New TreeNode
        group.Text = "Change default search options"
        group.Tag = 5
        group.ImageIndex = 2
        group.SelectedImageIndex = 1
        Me.tvTweaks.Nodes(0).Nodes.Add(group)

        entry = New TreeNode
        entry.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        entry.ForeColor = Color.Navy
        entry.Text = "Windows XP"
        entry.Tag = 5
        entry.ImageIndex = 3
        entry.SelectedImageIndex = 3
        group.Nodes.Add(entry)
        Me.barProgress.EditValue += 1
        Application.DoEvents()

        Me.tvTweaks.ExpandAll()
        ' Selecting the root raises AfterSelect with a Nothing Tag, which hides chkTweak and Save,
        ' so nothing can be saved until a tweak node is chosen.
        Me.tvTweaks.SelectedNode = Me.tvTweaks.Nodes(0)
        Me.statusInfo.ImageIndex = -1
        Me.statusInfo.Caption = ""
        Me.pBar.Maximum = 100
        Me.barProgress.EditValue = 0
        Me.barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    End Sub

    ''' <summary>
    ''' Sets up the error prefixes, connects the database and builds the tree. If any step throws,
    ''' the exception text replaces the intro in meInfo, and the tree may be left half-built because
    ''' BuildTree can stop part way.
    ''' </summary>
    Private Sub ExplorerSearchForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' load some information initially
        LoadHelp()
        ' refresh the form
        Me.Refresh()

        ' Composed before any catch block assigns TweakName, so these are fixed prefixes; the
        ' tweak name is added at the point of failure.
        OpenErrMsg = "There has been an error trying to access the registry setting for: " & TweakName
        SaveErrMsg = "There has been an error trying to save the new registry setting for: " & TweakName

        ' refresh the tree
        Try
            db = New VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
            table = New VistaDBTable(db, "tweakInfo") 'Initialize table connection
            ' Only the connection is opened here; the table object is created first, but the table
            ' is opened later, on each selection in AfterSelect.
            db.Connect()

            ' Cleared first so the root that BuildTree adds is Nodes(0), the index BuildTree
            ' itself uses for every tweak node and for the final selection.
            Me.tvTweaks.Nodes.Clear()
            BuildTree()

            Me.meInfo.Text = "This page of tweaks will let you fine tune Explorer; while in search mode, where possible."


        Catch ex As Exception
            Me.meInfo.Text = "The tweak information could not be loaded: " & ex.Message
        Finally
            ' In the Finally, so the check-box handlers become active even when the database or
            ' tree failed to load.
            isLoaded = True
        End Try
    End Sub

    ''' <summary>
    ''' Joins the folder from CheckForFolder with regBackup_, the tweak name and a stamp. For
    ''' example, folder X and "EnableFilter" give X\regBackup_EnableFilter_&lt;stamp&gt;.reg. The
    ''' stamp is fetched here again, separately from the call in CheckForFolder.
    ''' </summary>
    Private Function ReturnFileName(ByVal tweakPath As String, ByVal whichTweak As String) As String
        ' this funciton will return a filename based on a date-time-stamp
        Return tweakPath & "\regBackup_" & whichTweak & "_" & Boss.BossFunctions.FileDateStamp & ".reg"
    End Function
    ''' <summary>
    ''' Makes sure the chain
    ''' archives\TweakRegistryBackups\WindowsOSApps\&lt;whichPage&gt;\&lt;whichTweak&gt;\&lt;stamp&gt;
    ''' exists under the startup folder and returns the last folder. For example, ("EnableFilter",
    ''' "ExplorerSearchTweaks") returns
    ''' ...\WindowsOSApps\ExplorerSearchTweaks\EnableFilter\&lt;stamp&gt;. An IO error here is
    ''' thrown to the caller.
    ''' </summary>
    Private Function CheckForFolder(ByVal whichTweak As String, ByVal whichPage As String) As String
        ' this function will check for a certain folder; if it doesn't find it then it will create

        ' check for the archive folder
        If Not Directory.Exists(Application.StartupPath & "\archives") Then
            ' Directory.CreateDirectory also creates any missing parents and does nothing for a
            ' folder that already exists, so these Exists checks only skip calls that would have
            ' no effect.
            Directory.CreateDirectory(Application.StartupPath & "\archives")
        End If
        ' check for a TweakRegistryBackups folder in the archive folder
        If Not Directory.Exists(Application.StartupPath & "\archives\TweakRegistryBackups") Then
            Directory.CreateDirectory(Application.StartupPath & "\archives\TweakRegistryBackups")
        End If
        ' check for a WindowsOSApps folder in the archive folder
        Dim whichSection As String = Application.StartupPath & "\archives\TweakRegistryBackups\WindowsOSApps"
        If Not Directory.Exists(whichSection) Then
            Directory.CreateDirectory(whichSection)
        End If
        ' check for the page directory
        Dim whichPageDir As String = whichSection & "\" & whichPage
        If Not Directory.Exists(whichPageDir) Then
            Directory.CreateDirectory(whichPageDir)
        End If
        ' check for the tweak folder
        Dim whichTweakDir As String = whichPageDir & "\" & whichTweak
        If Not Directory.Exists(whichTweakDir) Then
            Directory.CreateDirectory(whichTweakDir)
        End If

        ' check if the directory for this day has been created, yet

        ' get the datestamp
        Dim dateStamp As String = Boss.BossFunctions.FileDateStamp
        ' check the tweak folder for a folder named after the datestamp
        Dim whichDateDir As String = whichTweakDir & "\" & dateStamp
        ' Each distinct FileDateStamp gets its own folder, so backups taken under an earlier stamp
        ' are kept apart from later ones.
        If Not Directory.Exists(whichDateDir) Then
            Directory.CreateDirectory(whichDateDir)
        End If

        ' return the todays directory
        Return whichDateDir
    End Function

    ''' <summary>
    ''' Handles Click rather than CheckedChanged, so once loading has finished any user click
    ''' enables Save; the boxes below react to CheckedChanged, which also fires when AfterSelect
    ''' sets them in code.
    ''' </summary>
    Private Sub chkCaseSensitive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCaseSensitive.Click
        If Not isLoaded Then Exit Sub
        If Not Me.btnSave.Enabled Then Me.btnSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Setting Checked in code during AfterSelect's Case 5 also lands here and enables Save; the
    ''' btnSave.Enabled = False at the end of AfterSelect turns it off again.
    ''' </summary>
    Private Sub chkIncludeSubfolders_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIncludeSubfolders.CheckedChanged
        If Not isLoaded Then Exit Sub
        If Not Me.btnSave.Enabled Then Me.btnSave.Enabled = True
    End Sub

    Private Sub chkSearchHidden_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSearchHidden.CheckedChanged
        If Not isLoaded Then Exit Sub
        If Not Me.btnSave.Enabled Then Me.btnSave.Enabled = True
    End Sub

    Private Sub chkSearchSystem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSearchSystem.CheckedChanged
        If Not isLoaded Then Exit Sub
        If Not Me.btnSave.Enabled Then Me.btnSave.Enabled = True
    End Sub


    ''' <summary>
    ''' Resets the controls, loads the selected tweak's description from the table, and then reads
    ''' the registry to set the check box or, for tweak 5, the four search-option boxes. Any
    ''' registry error goes to meInfo instead of the box state.
    ''' </summary>
    Private Sub tvTweaks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect
        ' The root node has no Tag, so it only hides the tweak controls and clears the text.
        If e.Node.Tag Is Nothing Then
            Me.chkTweak.Visible = False
            Me.btnSave.Visible = False
            Me.meInfo.Text = ""
        Else
            ' Starts from an unchecked, disabled box; each Case enables it only after a successful
            ' read. If the read throws, the box stays disabled until another node is selected.
            Me.chkTweak.Checked = False
            Me.chkTweak.Enabled = False
            Me.chkTweak.Text = Check
            Me.chkTweak.Visible = True
            Me.chkTweak.Visible = True
            ' Hidden for every tweak; Case 5 alone shows it in place of chkTweak.
            Me.pnlSearch.Visible = False

            Me.btnSave.Enabled = False
            Me.btnSave.Visible = True
            Me.meInfo.Text = ""
            ' open the table ables
            table.Open()
            table.First()

            Select Case CType(e.Node.Tag, Integer)
                Case 1
                    ' Selects the description row for this tweak; tweakIds 67–71 pair with Tags
                    ' 1–5 in order.
                    table.SetFilter("tweakId = 67")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' look in the HKEY_LOCAL_MACHINE
                        Dim openTweak As RegistryKey
                        ' Opened read-only (False), so reading needs no write access. A Nothing
                        ' result means the key is absent, and that is shown as off.
                        openTweak = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE).OpenSubKey("SYSTEM\CurrentControlSet\Control\ContentIndex", False)
                        If Not openTweak Is Nothing Then
                            If openTweak.QueryOnValueExist("FilterFilesWithUnknownExtensions") Then
                                Dim varType As Integer = openTweak.QueryDwordValue("FilterFilesWithUnknownExtensions")
                                ' Only an exact 1 shows as on. A value of 0 or any other number,
                                ' such as 2, shows unchecked, matching the 1 and 0 that SaveTweaks
                                ' writes.
                                If varType = 1 Then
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
                            openTweak.Close()
                        Else
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        Me.TweakName = "Filter Files With Unknown Extensions"
                        Me.meInfo.Text = OpenErrMsg & Me.TweakName
                    End Try
                Case 2
                    table.SetFilter("tweakId = 68")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' look in the HKEY_CURRENT_USER
                        Dim openTweak As RegistryKey
                        openTweak = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\CabinetState", False)
                        If Not openTweak Is Nothing Then
                            If openTweak.QueryOnValueExist("Use Search Asst") Then
                                Dim varType As String = CType(openTweak.QueryStringValue("Use Search Asst"), String)
                                ' The sense is inverted here: the string "no" shows as checked,
                                ' and "yes" or any other string shows as unchecked, matching
                                ' SaveTweaks, which writes "no" when checked.
                                If varType = "no" Then
                                    Me.chkTweak.Enabled = True
                                    Me.chkTweak.Checked = True
                                    Me.chkTweak.Text = Uncheck
                                Else
                                    Me.chkTweak.Enabled = True
                                    Me.chkTweak.Checked = False
                                    Me.chkTweak.Text = Check
                                End If
                            Else
                                Me.chkTweak.Checked = False
                                Me.chkTweak.Text = Check
                                Me.chkTweak.Enabled = True
                            End If
                            openTweak.Close()
                        Else
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        Me.TweakName = "Use Search Assistant"
                        Me.meInfo.Text = OpenErrMsg & Me.TweakName
                    End Try
                Case 3
                    table.SetFilter("tweakId = 69")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' look in the HKEY_CURRENT_USER
                        Dim openTweak As RegistryKey
                        openTweak = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Policies\Microsoft\Windows\Directory UI", False)
                        If Not openTweak Is Nothing Then
                            If openTweak.QueryOnValueExist("EnableFilter") Then
                                Dim varType As Integer = openTweak.QueryDwordValue("EnableFilter")
                                If varType = 1 Then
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
                            openTweak.Close()
                        Else
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        Me.TweakName = "Enable Filter"
                        Me.meInfo.Text = OpenErrMsg & Me.TweakName
                    End Try
                Case 4
                    table.SetFilter("tweakId = 70")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        ' look in the HKEY_CURRENT_USER
                        Dim openTweak As RegistryKey
                        openTweak = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                        If Not openTweak Is Nothing Then
                            If openTweak.QueryOnValueExist("NoShellSearchButton") Then
                                Dim varType As Integer = openTweak.QueryDwordValue("NoShellSearchButton")
                                If varType = 1 Then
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
                            openTweak.Close()
                        Else
                            Me.chkTweak.Checked = False
                            Me.chkTweak.Text = Check
                            Me.chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        Me.TweakName = "No Shell Search Button"
                        Me.meInfo.Text = OpenErrMsg & Me.TweakName
                    End Try
                Case 5
                    table.SetFilter("tweakId = 71")
                    Me.meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    ' The search-options tweak has four settings, so the panel of four boxes
                    ' replaces the single chkTweak.
                    If Me.pnlSearch.Visible = False Then
                        Me.chkTweak.Visible = False
                        Me.pnlSearch.Visible = True
                    End If
                    Try
                        ' look in the HKEY_CURRENT_USER
                        Dim openTweak As RegistryKey
                        Dim varType As Integer
                        openTweak = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer", False)
                        If Not openTweak Is Nothing Then
                            If openTweak.QueryOnValueExist("CaseSensitive") Then
                                varType = openTweak.QueryDwordValue("CaseSensitive")
                                ' CBool turns any nonzero DWORD into True, so 2 checks the box
                                ' just as 1 does. A value that is absent leaves its box as it was,
                                ' because nothing in this method resets these four boxes.
                                chkCaseSensitive.Checked = CBool(varType)
                            End If
                            If openTweak.QueryOnValueExist("IncludeSubFolders") Then
                                varType = openTweak.QueryDwordValue("IncludeSubFolders")
                                chkIncludeSubfolders.Checked = CBool(varType)
                            End If
                            If openTweak.QueryOnValueExist("SearchHidden") Then
                                varType = openTweak.QueryDwordValue("SearchHidden")
                                chkSearchHidden.Checked = CBool(varType)
                            End If
                            If openTweak.QueryOnValueExist("SearchSystemDirs") Then
                                varType = openTweak.QueryDwordValue("SearchSystemDirs")
                                chkSearchSystem.Checked = CBool(varType)
                            End If
                            openTweak.Close()
                        End If
                    Catch ex As Exception
                        Me.TweakName = "Search Options"
                        Me.meInfo.Text = OpenErrMsg & Me.TweakName
                    End Try
            End Select
            ' Setting Checked in code above raised CheckedChanged with isLoaded already True,
            ' which enabled Save; disabling it here means only a user change can enable Save.
            Me.btnSave.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Same rule as the search-option boxes: ignored during loading, and afterwards any change,
    ''' including one made in code, enables Save.
    ''' </summary>
    Private Sub chkTweak_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTweak.CheckedChanged
        If Not isLoaded Then Exit Sub
        If Not Me.btnSave.Enabled Then Me.btnSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the state of the check boxes for tweak pID. The backup folder and file name are
    ''' worked out before the inner Try, so an IO error there reaches the outer catch, which shows
    ''' the error and resets the cursor and button.
    ''' </summary>
    Private Sub SaveTweaks(ByVal pID As Integer)
        Me.Cursor = Cursors.WaitCursor
        Try
            Select Case pID
                Case 1
                    ' this code is for the Filter Files with Unknown extensions tweak
                    Dim fName As String = ReturnFileName(CheckForFolder("FilterFilesWithUnknown", "ExplorerSearchTweaks"), "FilterFilesWithUnknown")

                    ' this code is for the first tweak on the page
                    Dim openTweak As RegistryKey
                    Try
                        ' Opened for writing. If the key is absent, the next line creates it so
                        ' that the backup and SetValue have a target.
                        openTweak = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE).OpenSubKey("SYSTEM\CurrentControlSet\Control\ContentIndex", True)
                        If openTweak Is Nothing Then
                            openTweak = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE).CreateSubKey("SYSTEM\CurrentControlSet\Control\ContentIndex")
                        End If

                        ' create a backup of the registry if none exists
                        If Not File.Exists(fName) Then openTweak.ToBinary(fName)

                        ' do the task
                        If chkTweak.Checked Then
                            Me.chkTweak.Text = Uncheck
                            ' Checked writes 1 and unchecked writes 0, the two values the read
                            ' side in AfterSelect tells apart.
                            openTweak.SetValue("FilterFilesWithUnknownExtensions", 1, RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            openTweak.SetValue("FilterFilesWithUnknownExtensions", 0, RegistryValueType.REG_DWORD)
                        End If
                        openTweak.Close()

                    Catch ex As Exception
                        Me.TweakName = "Filter Files With Unknown Extensions"
                        Me.meInfo.Text = SaveErrMsg & Me.TweakName
                    End Try
                Case 2
                    ' this code is for the Use Search Assistant tweak
                    Dim fName As String = ReturnFileName(CheckForFolder("UseSearchAsst", "ExplorerSearchTweaks"), "UseSearchAsst")

                    Dim openTweak As RegistryKey
                    Try
                        openTweak = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\CabinetState", True)
                        If openTweak Is Nothing Then
                            openTweak = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\CabinetState")
                        End If

                        ' create a backup of the registry if none exists
                        If Not File.Exists(fName) Then openTweak.ToBinary(fName)

                        ' do the task
                        If chkTweak.Checked Then
                            Me.chkTweak.Text = Uncheck
                            ' Stored as a REG_SZ string, not a DWORD, and inverted: checked writes
                            ' "no", which AfterSelect reads back as checked.
                            openTweak.SetValue("Use Search Asst", "no", RegistryValueType.REG_SZ)
                        Else
                            Me.chkTweak.Text = Check
                            openTweak.SetValue("Use Search Asst", "yes", RegistryValueType.REG_SZ)
                        End If
                        openTweak.Close()

                    Catch ex As Exception
                        Me.TweakName = "Use Search Assistant"
                        Me.meInfo.Text = SaveErrMsg & Me.TweakName
                    End Try
                Case 3
                    'for the Enable Filter tweak
                    Dim fName As String = ReturnFileName(CheckForFolder("EnableFilter", "ExplorerSearchTweaks"), "EnableFilter")
                    Dim openTweak As RegistryKey
                    Try
                        ' Unlike the other single-box tweaks, this Case checks again for Nothing
                        ' after CreateSubKey and only then takes the backup and writes.
                        openTweak = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Policies\Microsoft\Windows\Directory UI", True)
                        If openTweak Is Nothing Then
                            openTweak = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER).CreateSubKey("Software\Policies\Microsoft\Windows\Directory UI")
                        End If

                        ' do the task
                        If Not openTweak Is Nothing Then
                            ' create a backup of the registry if none exists
                            If Not File.Exists(fName) Then openTweak.ToBinary(fName)
                            ' set the value
                            If chkTweak.Checked Then
                                Me.chkTweak.Text = Uncheck
                                openTweak.SetValue("EnableFilter", 1, RegistryValueType.REG_DWORD)
                            Else
                                Me.chkTweak.Text = Check
                                openTweak.SetValue("EnableFilter", 0, RegistryValueType.REG_DWORD)
                            End If
                            openTweak.Close()
                        End If

                    Catch ex As Exception
                        Me.TweakName = "Enable Filter"
                        Me.meInfo.Text = SaveErrMsg & Me.TweakName
                    End Try
                Case 4
                    ' this code is for the No Shell Search Button tweak
                    Dim fName As String = ReturnFileName(CheckForFolder("NoShellSearchButton", "ExplorerSearchTweaks"), "NoShellSearchButton")

                    Dim openTweak As RegistryKey
                    Try
                        openTweak = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                        If openTweak Is Nothing Then
                            openTweak = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                        End If

                        ' create a backup of the registry if none exists
                        If Not File.Exists(fName) Then openTweak.ToBinary(fName)

                        ' do the task
                        If chkTweak.Checked Then
                            Me.chkTweak.Text = Uncheck
                            openTweak.SetValue("NoShellSearchButton", 1, RegistryValueType.REG_DWORD)
                        Else
                            Me.chkTweak.Text = Check
                            openTweak.SetValue("NoShellSearchButton", 0, RegistryValueType.REG_DWORD)
                        End If
                        openTweak.Close()

                    Catch ex As Exception
                        Me.TweakName = "No Shell Search Button"
                        Me.meInfo.Text = SaveErrMsg & Me.TweakName
                    End Try
                Case 5
                    ' Writes all four values on every save, whether or not each one changed: 1 for
                    ' a checked box and 0 otherwise. The read side treats any nonzero value as
                    ' checked.
                    Dim fName As String = ReturnFileName(CheckForFolder("SearchOptions", "ExplorerSearchTweaks"), "SearchOptions")
                    Dim openTweak As RegistryKey
                    Try
                        openTweak = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer", True)

                        ' create a backup of the registry if none exists
                        If Not File.Exists(fName) Then openTweak.ToBinary(fName)

                        If chkCaseSensitive.Checked Then
                            openTweak.SetValue("CaseSensitive", 1, RegistryValueType.REG_DWORD)
                        Else
                            openTweak.SetValue("CaseSensitive", 0, RegistryValueType.REG_DWORD)
                        End If

                        If chkIncludeSubfolders.Checked Then
                            openTweak.SetValue("IncludeSubFolders", 1, RegistryValueType.REG_DWORD)
                        Else
                            openTweak.SetValue("IncludeSubFolders", 0, RegistryValueType.REG_DWORD)
                        End If

                        If chkSearchHidden.Checked Then
                            openTweak.SetValue("SearchHidden", 1, RegistryValueType.REG_DWORD)
                        Else
                            openTweak.SetValue("SearchHidden", 0, RegistryValueType.REG_DWORD)
                        End If

                        If chkSearchSystem.Checked Then
                            openTweak.SetValue("SearchSystemDirs", 1, RegistryValueType.REG_DWORD)
                        Else
                            openTweak.SetValue("SearchSystemDirs", 0, RegistryValueType.REG_DWORD)
                        End If
                        openTweak.Close()

                    Catch ex As Exception
                        Me.TweakName = "Search Options"
                        Me.meInfo.Text = SaveErrMsg & Me.TweakName
                    End Try
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Heading, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Me.btnSave.Enabled = False
        End Try
        ' Runs after both a normal finish and the outer catch, so the cursor is restored and Save
        ' stays disabled until the next change.
        Me.Cursor = Cursors.Default
        Me.btnSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves the tweak whose Tag belongs to the selected node.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Me.tvTweaks.SelectedNode Is Nothing Then Exit Sub
        ' For the root node the Nothing Tag converts to 0, and SaveTweaks(0) matches no Case, so
        ' it only resets the cursor and Save. Save is hidden while the root is selected anyway.
        Dim tweakNum As Integer = CType(Me.tvTweaks.SelectedNode.Tag, Integer)
        SaveTweaks(tweakNum)
    End Sub
End Class
