' Presents seven Windows shutdown registry settings as a tree. For the selected setting it shows a
' description from a local VistaDB table and lets the user change the registry value with a
' checkbox and a Save button. Load connects to the database and calls BuildTree, whose nodes carry
' integer tags 1 to 7. The same tags drive the Select Case in the AfterSelect handler, which reads
' the current value, and in SaveTweaks, which writes the new one. Before each write, SaveTweaks
' builds a dated backup path with CheckForFolder and ReturnFileName and saves the key there if
' that file does not exist yet. Checkbox changes enable Save, and the code disables it again after
' loading a tweak and after each save.
Imports System.IO
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports VistaDB
Imports BlackBytes.Registry
''' <summary>
''' A plugin page: the three overridden properties below return fixed strings that the base page
''' type exposes. All other behaviour comes from the form's own event handlers.
''' </summary>
Public Class WindowsShutdownForm
    Inherits BossMisc.PluginPageForm

    ''' <summary>
    ''' Stays False until the Load handler's Finally block runs, so chkTweak_CheckedChanged ignores
    ''' checkbox changes made before loading ends. It is set to True even when loading fails.
    ''' </summary>
    Private isLoaded As Boolean = False

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fixed page title returned through the base class property.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Windows Shutdown"
        End Get
    End Property

    ''' <summary>
    ''' Fixed identifier string returned as is; nothing in this form reads it.
    ''' </summary>
    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property


    ''' <summary>
    ''' Fixed section name, the same text used as a folder level in CheckForFolder's backup path.
    ''' </summary>
    Public Overrides ReadOnly Property Section() As String
        Get
            Return "TweaksShell"
        End Get
    End Property

    Private Sub LoadHelp()

    End Sub

    ''' <summary>
    ''' Fills tvTweaks with one root node and seven tweak nodes, each with indented information
    ''' children, and advances the progress bar once per tweak. The numeric Tag on each tweak node
    ''' is the key that AfterSelect and SaveTweaks switch on, so a new tweak needs a new tag value
    ''' and a matching Case in both places.
    ''' </summary>
    Private Sub BuildTree()
        statusInfo.ImageIndex = 4
        statusInfo.Caption = "Loading available information. Please Wait."
        ' The maximum of 7 matches the seven increments of barProgress below. It is put back to
        ' 100 when the tree is finished.
        pBar.Maximum = 7
        barProgress.EditValue = 0
        ' Shows the progress item only while the tree is built; the end of this method hides it
        ' again.
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        Dim newNode As TreeNode
        Dim childNode As TreeNode

        ' Lets the status caption and progress bar repaint before the nodes are added on the UI
        ' thread.
        Application.DoEvents()

        newNode = New TreeNode
        newNode.Text = "Windows Shutdown Tweaks"
        ' A Tag of Nothing marks the root as "not a tweak", so selecting it takes the branch in
        ' AfterSelect that hides the checkbox and Save button.
        newNode.Tag = Nothing
        newNode.ImageIndex = 0
        newNode.SelectedImageIndex = 0
        tvTweaks.Nodes.Add(newNode)

        newNode = New TreeNode
        newNode.Text = "Enable system shutdown logging"
        ' Tag 1 selects the shutdown-logging Case in both AfterSelect and SaveTweaks.
        newNode.Tag = 1
        newNode.ImageIndex = 2
        ' Tweak nodes use image 2 normally and image 1 when selected, while information children
        ' use image 3 in both states.
        newNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(newNode)

        ' Information children are styled in a smaller navy font so they read as notes under their
        ' tweak.
        childNode = New TreeNode
        childNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        childNode.ForeColor = Color.Navy
        childNode.Text = "Windows XP"
        ' The child repeats its parent's tag, so clicking the note line loads and saves the same
        ' tweak as clicking the tweak itself.
        childNode.Tag = 1
        childNode.ImageIndex = 3
        childNode.SelectedImageIndex = 3
        newNode.Nodes.Add(childNode)

        ' One step per tweak. After the seventh tweak the value reaches 7, equal to the maximum
        ' set above.
        barProgress.EditValue += 1
        Application.DoEvents()

        newNode = New TreeNode
        newNode.Text = "Enable save settings on Windows shutdown"
        newNode.Tag = 2
        newNode.ImageIndex = 2
        newNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(newNode)

        childNode = New TreeNode
        childNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        childNode.ForeColor = Color.Navy
        childNode.Text = "All versions of Windows"
        childNode.Tag = 2
        childNode.ImageIndex = 3
        childNode.SelectedImageIndex = 3
        newNode.Nodes.Add(childNode)

        barProgress.EditValue += 1
        Application.DoEvents()

        newNode = New TreeNode
        newNode.Text = "Enable clear page file on system shutdown"
        newNode.Tag = 3
        newNode.ImageIndex = 2
        newNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(newNode)

        childNode = New TreeNode
        childNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        childNode.ForeColor = Color.Navy
        childNode.Text = "Windows 2000/XP"
        childNode.Tag = 3
        childNode.ImageIndex = 3
        childNode.SelectedImageIndex = 3
        newNode.Nodes.Add(childNode)

        barProgress.EditValue += 1
        Application.DoEvents()

        newNode = New TreeNode
        newNode.Text = "Enable auto end hung applications on shutdown"
        newNode.Tag = 4
        newNode.ImageIndex = 2
        newNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(newNode)

        childNode = New TreeNode
        childNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        childNode.ForeColor = Color.Navy
        childNode.Text = "All versions of Windows"
        childNode.Tag = 4
        childNode.ImageIndex = 3
        childNode.SelectedImageIndex = 3
        newNode.Nodes.Add(childNode)

        barProgress.EditValue += 1
        Application.DoEvents()

        newNode = New TreeNode
        newNode.Text = "Enable auto reboot on BSOD"
        newNode.Tag = 5
        newNode.ImageIndex = 2
        newNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(newNode)

        childNode = New TreeNode
        childNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        childNode.ForeColor = Color.Navy
        childNode.Text = "Windows 2000/XP"
        childNode.Tag = 5
        childNode.ImageIndex = 3
        childNode.SelectedImageIndex = 3
        newNode.Nodes.Add(childNode)

        barProgress.EditValue += 1
        Application.DoEvents()

        newNode = New TreeNode
        newNode.Text = "Enable quick reboot"
        newNode.Tag = 6
        newNode.ImageIndex = 2
        newNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(newNode)

        childNode = New TreeNode
        childNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        childNode.ForeColor = Color.Navy
        childNode.Text = "Windows 2000"
        childNode.Tag = 6
        childNode.ImageIndex = 3
        childNode.SelectedImageIndex = 3
        newNode.Nodes.Add(childNode)

        barProgress.EditValue += 1
        Application.DoEvents()

        newNode = New TreeNode
        newNode.Text = "Enable power off on system shutdown"
        newNode.Tag = 7
        newNode.ImageIndex = 2
        newNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(newNode)

        childNode = New TreeNode
        childNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        childNode.ForeColor = Color.Navy
        childNode.Text = "Windows 2000/XP"
        childNode.Tag = 7
        childNode.ImageIndex = 3
        childNode.SelectedImageIndex = 3
        newNode.Nodes.Add(childNode)

        ' Tweak 7 is the only one with two information children. Both carry tag 7.
        childNode = New TreeNode
        childNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        childNode.ForeColor = Color.Navy
        childNode.Text = "This feature must be supported by the computer BIOS"
        childNode.Tag = 7
        childNode.ImageIndex = 3
        childNode.SelectedImageIndex = 3
        newNode.Nodes.Add(childNode)

        barProgress.EditValue += 1
        Application.DoEvents()

        ' Expands every node so all the notes are visible without extra clicks.
        tvTweaks.ExpandAll()
        ' Selecting the root raises AfterSelect with a Tag of Nothing, which leaves the checkbox
        ' and Save button hidden until a tweak is chosen.
        tvTweaks.SelectedNode = tvTweaks.Nodes(0)

        ' Restores the status bar to its idle state: no image, empty caption, progress maximum 100
        ' and the progress item hidden.
        statusInfo.ImageIndex = -1
        statusInfo.Caption = ""
        pBar.Maximum = 100
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    End Sub


    ''' <summary>
    ''' Connects to the tweak-description database, builds the tree and sets the intro text. Any
    ''' exception from these steps is shown in meInfo instead of the intro text.
    ''' </summary>
    Private Sub WindowsShutdownForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadHelp()
        Me.Refresh()

        ' These two prefixes are built once, from TweakName's value at load time. The catch blocks
        ' later append TweakName to them again when they report a failure.
        OpenErrMsg = "There has been an error trying to access the registry setting for: " & TweakName
        SaveErrMsg = "There has been an error trying to save the new registry setting for: " & TweakName

        Try
            ' The database file is expected under the application's start-up folder at
            ' data\tweakInfo.vdb. The table object is created here but only opened in AfterSelect,
            ' each time a tweak is chosen.
            db = New VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
            table = New VistaDBTable(db, "tweakInfo")
            db.Connect()

            ' Clearing first keeps the root at Nodes(0), which BuildTree relies on when it adds
            ' every tweak node.
            tvTweaks.Nodes.Clear()

            BuildTree()

            meInfo.Text = "This page of tweaks will let you personalize the Windows shutdown process where possible."
        Catch ex As Exception
            ' If connecting or building fails, the tree may be empty or partial. The page stays
            ' usable only for nodes that were already added.
            meInfo.Text = "There has been an error trying to load the tweak information: " & ex.Message
        Finally
            ' In Finally, so the checkbox handler becomes active whether loading succeeded or not.
            isLoaded = True
        End Try


    End Sub

    ''' <summary>
    ''' Ensures the backup folder chain exists and returns its deepest level:
    ''' StartupPath\archives\TweakRegistryBackups\TweaksShell\&lt;whichPage&gt;\&lt;whichTweak&gt;\&lt;date
    ''' stamp&gt;. Each level is checked and created in turn. For example, ("AutoReboot",
    ''' "WindowsShutdownTweaks") yields
    ''' ...\TweaksShell\WindowsShutdownTweaks\AutoReboot\&lt;stamp&gt;.
    ''' </summary>
    Private Function CheckForFolder(ByVal whichTweak As String, ByVal whichPage As String) As String
        Dim archivesPath As String
        Dim tweaksPath As String
        Dim descPath As String
        Dim specificTweakPath As String
        Dim fileDate As String
        Dim finalPath As String

        If Not Directory.Exists(Application.StartupPath & "\archives") Then
            Directory.CreateDirectory(Application.StartupPath & "\archives")
        End If

        archivesPath = Application.StartupPath & "\archives\TweakRegistryBackups"

        If Not Directory.Exists(archivesPath) Then
            Directory.CreateDirectory(archivesPath)
        End If

        tweaksPath = archivesPath & "\TweaksShell"

        If Not Directory.Exists(tweaksPath) Then
            Directory.CreateDirectory(tweaksPath)
        End If

        ' whichPage and whichTweak are used as folder names without checks, so they must be valid
        ' path segments.
        descPath = tweaksPath & "\" & whichPage

        If Not Directory.Exists(descPath) Then
            Directory.CreateDirectory(descPath)
        End If

        specificTweakPath = descPath & "\" & whichTweak

        If Not Directory.Exists(specificTweakPath) Then
            Directory.CreateDirectory(specificTweakPath)
        End If

        ' The stamp text comes from Boss.BossFunctions.FileDateStamp. Saves that get the same
        ' stamp share one folder.
        fileDate = Boss.BossFunctions.FileDateStamp()

        finalPath = specificTweakPath & "\" & fileDate

        If Not Directory.Exists(finalPath) Then
            Directory.CreateDirectory(finalPath)
        End If

        Return finalPath
    End Function

    ''' <summary>
    ''' Appends the backup file name to a folder returned by CheckForFolder:
    ''' &lt;tweakPath&gt;\regBackup_&lt;whichTweak&gt;_&lt;stamp&gt;.reg. The stamp is fetched again
    ''' here rather than reused from CheckForFolder.
    ''' </summary>
    Private Function ReturnFileName(ByVal tweakPath As String, ByVal whichTweak As String) As String
        Return tweakPath & "\" & "regBackup_" & whichTweak & "_" & _
        Boss.BossFunctions.FileDateStamp() & ".reg"
    End Function


    ''' <summary>
    ''' Opened in the Load handler and held for the form's lifetime. The table is reopened and
    ''' closed for each tree selection.
    ''' </summary>
    Dim db As VistaDBDatabase
    Dim table As VistaDBTable
    ''' <summary>
    ''' Checkbox captions. Create is the same text as Check, so a missing registry value and a value
    ''' set to "off" show the same label.
    ''' </summary>
    Private Const Uncheck As String = "Uncheck to disable"
    Private Const Check As String = "Check to enable"
    Private Const Create As String = Check

    ''' <summary>
    ''' Name appended to the error messages by each catch block. Each catch block sets it just
    ''' before showing a message.
    ''' </summary>
    Private TweakName As String = ""
    Private OpenErrMsg As String = ""
    Private SaveErrMsg As String = ""

    ''' <summary>
    ''' Shows the description and current registry state for the selected node. The checkbox starts
    ''' unchecked and disabled, and each Case enables it only if the registry read finishes without
    ''' an exception. Each Case filters the table to its tweakId, reads the "tweak" memo into
    ''' meInfo, and then reads one registry value to set the checkbox state and caption.
    ''' </summary>
    Private Sub tvTweaks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect
        Dim tweakId As Long
        Dim tweakKey As String

        Dim aKey As RegistryKey

        ' Root node (or any node without a tag): there is nothing to edit, so the controls are
        ' hidden.
        If e.Node.Tag Is Nothing Then
            chkTweak.Visible = False
            btnSave.Visible = False

            meInfo.Text = ""
        Else
            ' Starting disabled means a failed registry read leaves the checkbox unusable for that
            ' tweak, so a value that could not be read cannot be saved.
            chkTweak.Checked = False
            chkTweak.Enabled = False
            chkTweak.Visible = True
            chkTweak.Text = Create

            btnSave.Enabled = False
            btnSave.Visible = True

            meInfo.Text = ""

            ' The table is opened and positioned for every selection and closed inside each Case
            ' right after the memo is read, before the registry is touched.
            table.Open()

            table.First()

            ' The Tag is converted to Integer. Values outside 1–7 match no Case, so the checkbox
            ' stays disabled with the description empty.
            Select Case CType(e.Node.Tag, Integer)
                Case 1 'Enable system shutdown logging
                    table.SetFilter("tweakId = 1")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        ' Opens the key read-only (False). OpenSubKey returning Nothing means the
                        ' key is absent, which is handled below as "not set".
                        aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                       .OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Reliability", False)

                        If Not aKey Is Nothing Then
                            ' A present value decides checked or unchecked. An absent value or key
                            ' leaves the box unchecked with the Create caption, but still enabled,
                            ' so Save can create it.
                            If aKey.QueryOnValueExist("ShutdownReasonUI") Then
                                tweakId = aKey.QueryDwordValue("ShutdownReasonUI")

                                ' For shutdown logging a DWORD of 1 means on. For example,
                                ' ShutdownReasonUI = 1 gives a checked box captioned "Uncheck to
                                ' disable", and any other number gives an unchecked box.
                                If tweakId = 1 Then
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
                                chkTweak.Text = Create
                                chkTweak.Enabled = True
                            End If

                            aKey.Close()
                        Else
                            ' The Reliability key does not exist. SaveTweaks creates it with
                            ' CreateSubKey if the user checks the box and saves.
                            chkTweak.Checked = False
                            chkTweak.Text = Create
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        ' Reached on any exception in the registry read. The checkbox stays
                        ' disabled, as set above.
                        TweakName = "Shutdown Reason UI"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 2 'Enable save settings on Windows shutdown
                    table.SetFilter("tweakId = 2")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER) _
                        .OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)

                        If Not aKey Is Nothing Then
                            If aKey.QueryOnValueExist("NoSaveSettings") Then
                                tweakId = aKey.QueryDwordValue("NoSaveSettings")

                                ' The logic is inverted for NoSaveSettings: a DWORD of 0 means
                                ' settings are saved, so 0 shows as checked and 1 as unchecked.
                                ' SaveTweaks writes the opposite numbers to match.
                                If tweakId = 0 Then
                                    chkTweak.Checked = True
                                    chkTweak.Text = Uncheck
                                    chkTweak.Enabled = True
                                Else
                                    chkTweak.Text = Check
                                    chkTweak.Checked = False
                                    chkTweak.Enabled = True
                                End If
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Create
                                chkTweak.Enabled = True
                            End If

                            aKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Create
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        TweakName = "No Save Setting"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 3 'Enable clear page file on shutdown
                    table.SetFilter("tweakId = 3")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                        .OpenSubKey("SYSTEM\CurrentControlSet\Control\Session Manager\Memory Management", False)

                        If Not aKey Is Nothing Then
                            If aKey.QueryOnValueExist("ClearPageFileAtShutdown") Then
                                tweakId = aKey.QueryDwordValue("ClearPageFileAtShutdown")

                                If tweakId = 1 Then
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
                                chkTweak.Text = Create
                                chkTweak.Enabled = True
                            End If

                            aKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Create
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        TweakName = "Clear Page File At Shutdown"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 4 'Enable auto end hung applications on shutdown
                    table.SetFilter("tweakId = 4")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER) _
                        .OpenSubKey("Control Panel\Desktop", False)

                        If Not aKey Is Nothing Then
                            If aKey.QueryOnValueExist("AutoEndTasks") Then
                                ' AutoEndTasks is read as a string, not a DWORD. Only the exact
                                ' text "1" counts as enabled; "0" or anything else shows as
                                ' unchecked.
                                tweakKey = aKey.QueryStringValue("AutoEndTasks")


                                If tweakKey = "1" Then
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
                                chkTweak.Text = Create
                                chkTweak.Enabled = True
                            End If

                            aKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Create
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        TweakName = "AutoEnd Tasks"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 5 'Enable auto reboot on BSOD
                    table.SetFilter("tweakId = 5")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                        .OpenSubKey("SYSTEM\CurrentControlSet\Control\CrashControl", False)

                        If Not aKey Is Nothing Then
                            If aKey.QueryOnValueExist("AutoReboot") Then
                                ' AutoReboot is a DWORD like ShutdownReasonUI, with 1 meaning
                                ' enabled.
                                tweakId = aKey.QueryDwordValue("AutoReboot")


                                If tweakId = 1 Then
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
                                chkTweak.Text = Create
                                chkTweak.Enabled = True
                            End If

                            aKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Create
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        TweakName = "AutoReboot"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try


                Case 6 'Enable quick reboot
                    table.SetFilter("tweakId = 6")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                        .OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", False)

                        If Not aKey Is Nothing Then
                            If aKey.QueryOnValueExist("EnableQuickReboot") Then
                                ' Cases 6 and 7 read different string values from the same
                                ' Winlogon key. Both treat "1" as on.
                                tweakKey = aKey.QueryStringValue("EnableQuickReboot")


                                If tweakKey = "1" Then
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
                                chkTweak.Text = Create
                                chkTweak.Enabled = True
                            End If

                            aKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Create
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        TweakName = "Enable Quick Reboot"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 7 'Enable power off on system shutdown
                    table.SetFilter("tweakId = 7")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    Try
                        aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                        .OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", False)

                        If Not aKey Is Nothing Then
                            If aKey.QueryOnValueExist("PowerdownAfterShutdown") Then
                                tweakKey = aKey.QueryStringValue("PowerdownAfterShutdown")

                                If tweakKey = "1" Then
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
                                chkTweak.Text = Create
                                chkTweak.Enabled = True
                            End If

                            aKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Create
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        TweakName = "Powerdown After Shutdown"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
            End Select

            ' Setting chkTweak.Checked above raises CheckedChanged, which enables Save once the
            ' form is loaded. Disabling it here means Save only lights up after the user changes
            ' the box.
            btnSave.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Turns on the Save button whenever the checkbox changes after loading. SaveTweaks and
    ''' AfterSelect turn it off again.
    ''' </summary>
    Private Sub chkTweak_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTweak.CheckedChanged
        If Not isLoaded Then
            Return
        End If

        If Not btnSave.Enabled Then btnSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the checkbox state to the registry for tweak pID, which uses the same tag numbers as
    ''' BuildTree. Each Case opens the key writable, creating it if missing. It saves a backup file
    ''' before the value changes, then writes the on or off value and sets the matching caption.
    ''' Errors are reported in meInfo, and every path ends with the default cursor and Save
    ''' disabled.
    ''' </summary>
    Private Sub SaveTweaks(ByVal pID As Integer)
        Dim aKey As RegistryKey
        Dim regBackupFile As String

        ' The wait cursor covers folder creation, the backup and the registry write. Both the
        ' normal path and the outer catch restore it.
        Me.Cursor = Cursors.WaitCursor

        Try
            Select Case pID
                Case 1 'Enable system shutdown logging
                    Try

                        ' Opened with write access (True), because SetValue below modifies this
                        ' key.
                        aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                        .OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Reliability", True)

                        ' The backup path is resolved, and its folders created, before the key is
                        ' created or written.
                        regBackupFile = ReturnFileName(CheckForFolder("ShutdownReasonUI", "WindowsShutdownTweaks"), "ShutdownReasonUI")

                        ' The key is missing, so it is created. The backup below then records the
                        ' new key as it is before the value is set.
                        If aKey Is Nothing Then
                            aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                            .CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Reliability")
                        End If

                        ' The backup is taken before SetValue, so it holds the prior state. If a
                        ' file with this name already exists it is left untouched, so only the
                        ' first save under a given stamp is kept.
                        If Not File.Exists(regBackupFile) Then
                            aKey.ToBinary(regBackupFile)
                        End If

                        ' Checked writes 1 and unchecked writes 0, as a DWORD. The caption is
                        ' flipped to describe the next action.
                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            aKey.SetValue("ShutdownReasonUI", 1, RegistryValueType.REG_DWORD)
                        Else
                            chkTweak.Text = Check
                            aKey.SetValue("ShutdownReasonUI", 0, RegistryValueType.REG_DWORD)
                        End If

                    Catch ex As Exception
                        TweakName = "Shutdown Reason UI"
                        meInfo.Text = SaveErrMsg & TweakName
                    Finally
                        ' Runs on success and failure. The Nothing check covers an exception
                        ' thrown before a key was obtained.
                        If Not aKey Is Nothing Then aKey.Close()
                    End Try

                Case 2 'Enable save settings on Windows shutdown
                    Try
                        aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER) _
                        .OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                        regBackupFile = ReturnFileName(CheckForFolder("NoSaveSettings", "WindowsShutdownTweaks"), "NoSaveSettings")

                        If aKey Is Nothing Then
                            aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER) _
                            .CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                        End If

                        If Not File.Exists(regBackupFile) Then
                            aKey.ToBinary(regBackupFile)
                        End If

                        ' Inverted as in AfterSelect: checked (save settings on) writes
                        ' NoSaveSettings = 0, and unchecked writes 1.
                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            aKey.SetValue("NoSaveSettings", 0, RegistryValueType.REG_DWORD)
                        Else
                            chkTweak.Text = Check
                            aKey.SetValue("NoSaveSettings", 1, RegistryValueType.REG_DWORD)
                        End If

                    Catch ex As Exception
                        TweakName = "No Save Settings"
                        meInfo.Text = SaveErrMsg & TweakName
                    Finally
                        If Not aKey Is Nothing Then aKey.Close()
                    End Try

                Case 3 'Enable clear page file on system shutdown
                    Try
                        aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                        .OpenSubKey("SYSTEM\CurrentControlSet\Control\Session Manager\Memory Management", True)

                        regBackupFile = ReturnFileName(CheckForFolder("ClearPageFileAtShutDown", "WindowsShutdownTweaks"), "ClearPageFileAtShutdown")

                        If aKey Is Nothing Then
                            aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                            .CreateSubKey("SYSTEM\CurrentControlSet\Control\Session Manager\Memory Management")
                        End If

                        If Not File.Exists(regBackupFile) Then
                            aKey.ToBinary(regBackupFile)
                        End If

                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            aKey.SetValue("ClearPageFileAtShutdown", 1, RegistryValueType.REG_DWORD)
                        Else
                            chkTweak.Text = Check
                            aKey.SetValue("ClearPageFileAtShutdown", 0, RegistryValueType.REG_DWORD)
                        End If

                    Catch ex As Exception
                        TweakName = "Clear Page File At Shutdown"
                        meInfo.Text = SaveErrMsg & TweakName
                    Finally
                        If Not aKey Is Nothing Then aKey.Close()
                    End Try

                Case 4 'Enable auto end hung applications on shutdown
                    Try
                        aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER) _
                        .OpenSubKey("Control Panel\Desktop", True)

                        regBackupFile = ReturnFileName(CheckForFolder("AutoEndTasks", "WindowsShutdownTweaks"), "AutoEndTask")

                        If aKey Is Nothing Then
                            aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_CURRENT_USER) _
                            .CreateSubKey("Control Panel\Desktop")
                        End If

                        If Not File.Exists(regBackupFile) Then
                            aKey.ToBinary(regBackupFile)
                        End If

                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            ' Written as REG_SZ text "1"/"0" to match the QueryStringValue read in
                            ' AfterSelect. A DWORD here would not compare equal to "1" there.
                            aKey.SetValue("AutoEndTasks", "1", RegistryValueType.REG_SZ)
                        Else
                            chkTweak.Text = Check
                            aKey.SetValue("AutoEndTasks", "0", RegistryValueType.REG_SZ)
                        End If

                    Catch ex As Exception
                        TweakName = "AutoEnd Tasks"
                        meInfo.Text = SaveErrMsg & TweakName
                    Finally
                        If Not aKey Is Nothing Then aKey.Close()
                    End Try

                Case 5 'Enable auto reboot on BSOD
                    Try
                        aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                        .OpenSubKey("SYSTEM\CurrentControlSet\Control\CrashControl", True)

                        regBackupFile = ReturnFileName(CheckForFolder("AutoReboot", "WindowsShutdownTweaks"), "AutoReboot")

                        If aKey Is Nothing Then
                            aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                            .CreateSubKey("SYSTEM\CurrentControlSet\Control\CrashControl")
                        End If

                        If Not File.Exists(regBackupFile) Then
                            aKey.ToBinary(regBackupFile)
                        End If

                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            aKey.SetValue("AutoReboot", 1, RegistryValueType.REG_DWORD)
                        Else
                            chkTweak.Text = Check
                            aKey.SetValue("AutoReboot", 0, RegistryValueType.REG_DWORD)
                        End If

                    Catch ex As Exception
                        TweakName = "Auto Reboot"
                        meInfo.Text = SaveErrMsg & TweakName
                    Finally
                        If Not aKey Is Nothing Then aKey.Close()
                    End Try


                Case 6 'Enable quick reboot
                    Try
                        aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                        .OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", True)

                        regBackupFile = ReturnFileName(CheckForFolder("EnableQuickReboot", "WindowsShutdownTweaks"), "EnableQuickReboot")

                        ' Cases 6 and 7 both open, create and back up the same Winlogon key, each
                        ' under its own backup folder name.
                        If aKey Is Nothing Then
                            aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                            .CreateSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon")
                        End If

                        If Not File.Exists(regBackupFile) Then
                            aKey.ToBinary(regBackupFile)
                        End If

                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            aKey.SetValue("EnableQuickReboot", "1", RegistryValueType.REG_SZ)
                        Else
                            chkTweak.Text = Check
                            aKey.SetValue("EnableQuickReboot", "0", RegistryValueType.REG_SZ)
                        End If

                    Catch ex As Exception
                        TweakName = "Enable Quick Reboot"
                        meInfo.Text = SaveErrMsg & TweakName
                    Finally
                        If Not aKey Is Nothing Then aKey.Close()
                    End Try

                Case 7 'Enable power off on system shutdown
                    Try
                        aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                        .OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", True)

                        regBackupFile = ReturnFileName(CheckForFolder("PowerdownAtShutdown", "WindowsShutdownTweaks"), "PowerdownAtShutdown")

                        If aKey Is Nothing Then
                            aKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.HKEY_LOCAL_MACHINE) _
                            .CreateSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon")
                        End If

                        If Not File.Exists(regBackupFile) Then
                            aKey.ToBinary(regBackupFile)
                        End If

                        ' Writes PowerdownAfterShutdown, the value AfterSelect reads. The backup
                        ' folder and file names use the label passed to CheckForFolder and
                        ' ReturnFileName instead.
                        If chkTweak.Checked Then
                            chkTweak.Text = Uncheck
                            aKey.SetValue("PowerdownAfterShutdown", "1", RegistryValueType.REG_SZ)
                        Else
                            chkTweak.Text = Check
                            aKey.SetValue("PowerdownAfterShutdown", "0", RegistryValueType.REG_SZ)
                        End If

                    Catch ex As Exception
                        TweakName = "Powerdown At Shutdown"
                        meInfo.Text = SaveErrMsg & TweakName
                    Finally
                        If Not aKey Is Nothing Then aKey.Close()
                    End Try
            End Select

        Catch ex As Exception
            ' Outer handler for anything the per-case catches do not trap. It restores the cursor
            ' and disables Save without showing a message.
            Me.Cursor = Cursors.Default
            btnSave.Enabled = False

            Exit Sub
        End Try

        ' Normal exit. Save stays disabled until the next checkbox change, even if a per-case
        ' catch reported an error.
        Me.Cursor = Cursors.Default
        btnSave.Enabled = False

    End Sub

    ''' <summary>
    ''' Sends the selected node's tag to SaveTweaks. Because child nodes carry their parent's tag,
    ''' saving from a note line saves that note's tweak.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Guard for a click with no selection. Normally Save is hidden unless a tagged node is
        ' selected.
        If tvTweaks.SelectedNode Is Nothing Then Exit Sub

        Dim whichRadioButton As Integer

        ' CType turns the node's Tag into the tweak number. A tag of Nothing becomes 0, which
        ' matches no Case in SaveTweaks.
        whichRadioButton = CType(tvTweaks.SelectedNode.Tag, Integer)

        SaveTweaks(whichRadioButton)

    End Sub

End Class
