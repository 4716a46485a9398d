Imports System.IO
Imports VistaDB
Imports BlackBytes.Registry
Imports VB = Microsoft.VisualBasic
Imports Boss.BossFunctions

''' <summary>
''' Settings page for keyboard delay, repeat rate and input buffer size. Help text is read from the
''' tweakInfo table, and every save first writes a backup of the affected registry key under the
''' archives folder.
''' </summary>
Public Class KeyboardTweaksForm
    Inherits BossMisc.PluginPageForm

    ''' <summary>
    ''' Set to True only after the database opens and the tree is built. Until then the edit
    ''' handlers do nothing, so no failed or partial load can enable Save.
    ''' </summary>
    Private isLoaded As Boolean = False
    'db and table - using the vistadb .net provider we will be reading information from vistadb and populating the form
    Private db As VistaDBDatabase
    Private table As VistaDBTable

    'constants
    Private Const Uncheck As String = "Uncheck to disable"
    Private Const Check As String = "Check to enable"
    Private Const Create As String = "Check to enable"

    'variables
    Private TweakName As String = ""
    Private OpenErrMsg As String = ""
    Private SaveErrMsg As String = ""

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "plugin standard code (must have)"
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Keyboard Tweaks"
        End Get
    End Property

    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property

    Public Overrides ReadOnly Property Section() As String
        Get
            Return "HardwareTweaks"
        End Get
    End Property
#End Region

#Region "Load tweak help menu"
    Private Sub LoadHelp()
    End Sub
#End Region

#Region "Build tree"
    'Because we'll be doing multiple processes/methods we'll have a status bar and progress bar to help show the user what and how long things will take
    'so we will prepare the status bar and progress bar so we can use them during this procedure
    Private Sub BuildTree()
        ' The progress maximum of 3 matches the three option nodes added below, each of which adds
        ' 1. The maximum is set back to 100 when the tree is done.
        Me.statusInfo.ImageIndex = 4
        Me.statusInfo.Caption = "Loading available tweaks."
        Me.pBar.Maximum = 3
        Me.barProgress.EditValue = 0
        Me.barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        ' Lets the status text and progress bar paint before the tree is built on the UI thread.
        Application.DoEvents()
        Dim tn As TreeNode
        Dim parentNode As TreeNode = New TreeNode
        parentNode.Text = "Keyboard Tweaks"
        parentNode.Tag = Nothing
        parentNode.ImageIndex = 0
        parentNode.SelectedImageIndex = 0
        tvTweaks.Nodes.Add(parentNode)

        parentNode = New TreeNode
        parentNode.Text = "Keyboard delay"
        parentNode.Tag = 1
        parentNode.ImageIndex = 2
        parentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(parentNode)
        tn = New TreeNode
        tn.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn.ForeColor = Color.Navy
        tn.Text = "All Windows"
        tn.Tag = 1
        tn.ImageIndex = 3
        tn.SelectedImageIndex = 3
        parentNode.Nodes.Add(tn)
        Me.barProgress.EditValue += 1
        Application.DoEvents()

        parentNode = New TreeNode
        parentNode.Text = "Keyboard repeat rate"
        parentNode.Tag = 2
        parentNode.ImageIndex = 2
        parentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(parentNode)
        tn = New TreeNode
        tn.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn.ForeColor = Color.Navy
        tn.Text = "All Windows"
        tn.Tag = 2
        tn.ImageIndex = 3
        tn.SelectedImageIndex = 3
        parentNode.Nodes.Add(tn)
        Me.barProgress.EditValue += 1
        Application.DoEvents()

        parentNode = New TreeNode
        parentNode.Text = "Change keyboard buffer size"
        parentNode.Tag = 4
        parentNode.ImageIndex = 2
        parentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(parentNode)
        tn = New TreeNode
        tn.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn.ForeColor = Color.Navy
        tn.Text = "Windows 2000/XP"
        tn.Tag = 4
        tn.ImageIndex = 3
        tn.SelectedImageIndex = 3
        parentNode.Nodes.Add(tn)
        Me.barProgress.EditValue += 1
        Application.DoEvents()

        tvTweaks.ExpandAll()
        ' Selecting the root raises AfterSelect with a Nothing tag, which hides the option panel
        ' and the Save button.
        tvTweaks.SelectedNode = tvTweaks.Nodes(0)
        Me.statusInfo.Caption = ""
        Me.statusInfo.ImageIndex = -1
        Me.pBar.Maximum = 100
        Me.barProgress.EditValue = 0
        Me.barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    End Sub
#End Region

#Region "Back up registry name/folder creation"
    Private Function CheckForFolder(ByVal whichTweak As String, ByVal whichPage As String) As String
        'check for an archives folder
        Dim path1, path2, path3, newFolderName As String
        Dim dtStamp As String
        ' Builds archives\TweakRegistryBackups\HardwareTweaks\whichPage\whichTweak\stamp one level
        ' at a time and returns the last folder. For example, ("KeyboardDelay", "KeyboardTweaks")
        ' returns
        ' StartupPath\archives\TweakRegistryBackups\HardwareTweaks\KeyboardTweaks\KeyboardDelay\<stamp>.
        If Directory.Exists(Application.StartupPath + "\archives") = False Then
            Directory.CreateDirectory(Application.StartupPath + "\archives")
        End If

        'check to see if there is a registry backup file folder
        If Directory.Exists(Application.StartupPath + "\archives\TweakRegistryBackups") = False Then
            Directory.CreateDirectory(Application.StartupPath + "\archives\TweakRegistryBackups")
        End If

        'check for a this plugin's registry backup
        path1 = Application.StartupPath + "\archives\TweakRegistryBackups\HardwareTweaks"
        If Directory.Exists(path1) = False Then
            Directory.CreateDirectory(path1)
        End If

        'check for a this tweaks folder
        path2 = path1 + "\" + whichPage
        If Directory.Exists(path2) = False Then
            Directory.CreateDirectory(path2)
        End If

        'now we check for this folder
        path3 = path2 + "\" + whichTweak
        If Directory.Exists(path3) = False Then
            Directory.CreateDirectory(path3)
        End If

        'create a dtstamp
        dtStamp = FileDateStamp()

        'create a folder housing using the dtstamp as the name
        newFolderName = path3 + "\" + dtStamp
        'check for this folder 
        If Directory.Exists(newFolderName) = False Then
            Directory.CreateDirectory(newFolderName)
        End If

        Return newFolderName
    End Function

    ''' <summary>
    ''' FileDateStamp is called again here, separately from the folder stamp, so the name's stamp
    ''' can differ from the folder's if the clock ticks between the two calls.
    ''' </summary>
    Private Function ReturnFileName(ByVal tweakPath As String, ByVal whichTweak As String) As String
        'create the back up file "tweakPath" + "RegBackup_" + "TweakName" + "_" + "dtstamp" + ".reg"
        'where "\archives\TweakRegistryBackups\HardwareTweaks" + "tweakPath" + "\regBackup_" + "TweakName" + "_" + "hhmmss" + ddmmmyy + ".reg"
        'this way when we restore we can have it translate this back into the correct location.
        Return tweakPath & "\regBackup_" & whichTweak & "_" & FileDateStamp() & ".reg"
    End Function
#End Region

#Region "form load"
    Private Sub KeyboardTweaksForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Me.statusInfo.ImageIndex = 0
        Me.statusInfo.Caption = "Loading available information. Please Wait."
        Application.DoEvents()

        LoadHelp()
        'setup err msg and save msg message
        OpenErrMsg = "There has been an error trying to access the registry setting for: " & TweakName
        SaveErrMsg = "There has been an error trying to save the new registry setting for: " & TweakName

        Try
            'open the vistadb tweakInfo database
            db = New VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
            db.Connect()
            'open the table (found inside the database)
            table = New VistaDBTable(db, "tweakInfo")
            'if that worked then create the tree
            BuildTree()

            isLoaded = True
            meInfo.Text = "This page of tweaks will let fine tune your registry keyboard settings where possible."

        Catch ex As Exception
            MessageBox.Show(ex.Message, Heading, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.statusInfo.ImageIndex = -1
            Me.statusInfo.Caption = ""
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "checkbox, edit or spinbox changed"
    Private Sub chkTweak_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTweak.CheckedChanged
        ' Assigning seSpace.EditValue while an option loads also raises these events. AfterSelect
        ' disables Save again afterwards, so Save is enabled only by a user edit.
        If isLoaded = False Then Exit Sub
        'the begin update/checked changed signals it all down.
        'if the tweak is available then enable save button
        If btnSave.Enabled = False Then btnSave.Enabled = True
    End Sub

    Private Sub seSpace_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles seSpace.EditValueChanged
        If isLoaded = False Then Exit Sub
        'the begin update/checked changed signals it all down.
        'if the tweak is available then enable save button
        If btnSave.Enabled = False Then btnSave.Enabled = True
    End Sub
#End Region

#Region "AfterSelect"
    Private Sub tvTweaks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect
        ' Only the root node has a Nothing tag. Every option node and its child share one numeric
        ' tag, so selecting either one loads the same option.
        If e.Node.Tag Is Nothing Then
            pnlText.Visible = False
            chkTweak.Visible = False
            btnSave.Visible = False
            Me.meInfo.Text = ""
        Else
            pnlText.Visible = False
            chkTweak.Visible = True
            ' The check box is reset before any registry read so a failed read cannot leave the
            ' previous option's state showing.
            Me.chkTweak.Checked = False
            Me.chkTweak.Enabled = False
            Me.seSpace.Enabled = True
            Me.chkTweak.Text = "Check to enable"
            btnSave.Visible = True
            btnSave.Enabled = False
            Me.meInfo.Text = ""
            Dim RegKey As RegistryKey = Nothing

            Try
                'this section will occur once the user selects a sub node item.
                'each selection will read a record from the "tweaks" vistadb file and it will associate/relate it to the same tag.  .
                Me.table.Open()
                Me.table.First()
                ' These tags are the same ids SaveTweaks switches on. Changing a tag in BuildTree
                ' needs a matching change in both places.
                Select Case CInt(e.Node.Tag)
                    Case 1 'keyboardDelay
                        Me.table.SetFilter("tweakId = 105")
                        Me.meInfo.Text = Me.table.GetMemo("tweak")
                        Me.table.Close()
                        Try
                            Me.chkTweak.Visible = False
                            Me.lText.Text = "Delay:"
                            ' The single spin edit is shared by all options, so its range is set
                            ' for this option before the registry value is assigned.
                            seSpace.Properties.MinValue = 0
                            seSpace.Properties.MaxValue = 3
                            Me.pnlText.Visible = True
                            RegKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Keyboard", False)
                            If Not RegKey Is Nothing Then
                                If RegKey.QueryOnValueExist("KeyboardDelay") Then
                                    ' KeyboardDelay is stored as a string. A non-numeric value
                                    ' throws and goes to the Catch, which disables the spin edit
                                    ' and shows the error text.
                                    seSpace.EditValue = Convert.ToInt32(RegKey.QueryStringValue("KeyboardDelay"))
                                Else
                                    ' A missing value or key shows 1.
                                    seSpace.EditValue = 1
                                End If
                                RegKey.Close()
                            Else
                                Me.seSpace.EditValue = 1
                            End If
                        Catch ex As Exception
                            If Not RegKey Is Nothing Then RegKey.Close()
                            Me.meInfo.Text = OpenErrMsg & " Keyboard Delay"
                            Me.seSpace.Enabled = False
                            Me.btnSave.Enabled = False
                        Finally
                            ' Loading the value raised EditValueChanged and enabled Save. This
                            ' turns it off again so merely selecting an option never offers a
                            ' save.
                            btnSave.Enabled = False
                        End Try
                    Case 2 'keyboardRepeat
                        Me.table.SetFilter("tweakId = 106")
                        Me.meInfo.Text = Me.table.GetMemo("tweak")
                        Me.table.Close()
                        Try
                            Me.chkTweak.Visible = False
                            Me.lText.Text = "Repeat Delay:"
                            seSpace.Properties.MinValue = 1
                            seSpace.Properties.MaxValue = 31
                            Me.pnlText.Visible = True
                            RegKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Keyboard", False)
                            If Not RegKey Is Nothing Then
                                If RegKey.QueryOnValueExist("KeyboardSpeed") Then
                                    seSpace.EditValue = Convert.ToInt32(RegKey.QueryStringValue("KeyboardSpeed"))
                                Else
                                    ' A missing KeyboardSpeed shows 30.
                                    seSpace.EditValue = 30
                                End If
                                RegKey.Close()
                            Else
                                Me.seSpace.EditValue = 30
                            End If
                        Catch ex As Exception
                            If Not RegKey Is Nothing Then RegKey.Close()
                            Me.meInfo.Text = OpenErrMsg & " Keyboard repeat rate"
                            Me.seSpace.Enabled = False
                            Me.btnSave.Enabled = False
                        Finally
                            btnSave.Enabled = False
                        End Try
                    Case 3 'disabled windows key
                        Me.table.SetFilter("tweakId = 107")
                        Me.meInfo.Text = Me.table.GetMemo("tweak")
                        Me.table.Close()
                        Try
                            Me.chkTweak.Enabled = True
                        Catch ex As Exception
                            Me.meInfo.Text = OpenErrMsg & " Disable Windows Key"
                            Me.chkTweak.Enabled = False
                            Me.btnSave.Enabled = False
                        Finally
                            btnSave.Enabled = False
                        End Try
                    Case 4 'change keyboard buffer size
                        Me.table.SetFilter("tweakId = 108")
                        Me.meInfo.Text = Me.table.GetMemo("tweak")
                        Me.table.Close()
                        Try
                            Me.chkTweak.Visible = False
                            Me.lText.Text = "Queue Size:"
                            seSpace.Properties.MinValue = 1
                            seSpace.Properties.MaxValue = 200
                            Me.pnlText.Visible = True
                            ' The buffer size lives under LocalMachine, not the per-user key used
                            ' by the other two options, so here it is opened read-only.
                            RegKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\Kbdclass\Parameters", False)
                            If Not RegKey Is Nothing Then
                                If RegKey.QueryOnValueExist("KeyboardDataQueueSize") Then
                                    ' Unlike the two Control Panel values, this one is a DWORD and
                                    ' is read as a number.
                                    Dim val As Integer = RegKey.QueryDwordValue("KeyboardDataQueueSize")
                                    seSpace.EditValue = val
                                Else
                                    ' A missing KeyboardDataQueueSize shows 100.
                                    seSpace.EditValue = 100
                                End If
                                RegKey.Close()
                            Else
                                Me.seSpace.EditValue = 100
                            End If
                        Catch ex As Exception
                            If Not RegKey Is Nothing Then RegKey.Close()
                            Me.meInfo.Text = OpenErrMsg & " Keyboard buffer size"
                            Me.seSpace.Enabled = False
                            Me.btnSave.Enabled = False
                        Finally
                            btnSave.Enabled = False
                        End Try
                End Select
            Catch ex As Exception
                Me.meInfo.Text = OpenErrMsg & vbCrLf & ex.Message
                Me.table.Close()
            Finally
            End Try
        End If
    End Sub
#End Region

#Region "save changes"
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' A root node's Nothing tag converts to 0 through CInt, which matches no case in
        ' SaveTweaks.
        If tvTweaks.SelectedNode Is Nothing Then
            Exit Sub
        Else
            'user clicked the sub node item, so lets update the keyboard settings.
            Dim tt As Integer = CInt(tvTweaks.SelectedNode.Tag)
            'lets begin saving the tweaks based on the id in the table.
            SaveTweaks(tt)
        End If
    End Sub

    Private Sub SaveTweaks(ByVal pID As Integer)
        Me.Cursor = Cursors.WaitCursor
        Dim backUpFile As String

        'NOTE: No need to put a registry value/key checker. RegistryKey will create the key/value if it's not present.
        Dim RegKey As RegistryKey = Nothing
        ' Any exception ends the save and leaves Save enabled. The Finally block still restores
        ' the cursor.
        Try
            Select Case pID
                Case 1 'keyboard delay
                    'we will first backup what we will save and alter
                    'below we will check for a backup folder and creating a folder for this tweak
                    backUpFile = ReturnFileName(CheckForFolder("KeyboardDelay", "KeyboardTweaks"), "KeyboardDelay")
                    'now we will open the current registry setting
                    RegKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Keyboard", True)
                    ' When the key can't be opened, nothing is backed up or written and no message
                    ' is shown.
                    If Not RegKey Is Nothing Then
                        'and finally backup(reading from) and save(writing to) the registry settings.
                        If Not File.Exists(backUpFile) Then
                            ' The backup is written before SetValue, so it holds the value as it
                            ' was before this change.
                            RegKey.ToBinary(backUpFile)
                            Me.meInfo.Text = "Registry key is backed up to: " & backUpFile & vbCrLf
                        End If
                        If RegKey.QueryOnValueExist("KeyboardDelay") = True Then
                            ' Both branches write the same REG_SZ value. The existence check only
                            ' chooses which message is shown. The spin edit's text is written so
                            ' the value keeps the string form it is read back in.
                            RegKey.SetValue("KeyboardDelay", Me.seSpace.Text.ToString, RegistryValueType.ReqSz)
                            Me.meInfo.AppendText("Registry changed completed." & vbCrLf)
                        Else
                            RegKey.SetValue("KeyboardDelay", Me.seSpace.Text.ToString, RegistryValueType.ReqSz)
                            Me.meInfo.AppendText("Registry value created and saved." & vbCrLf)
                        End If
                        RegKey.Close()
                    Else
                        'if variables are still null then the registry key couldn't be picked up. This may be from a perimissions reason.
                        'OR the reg value was left out mistakenly when creating the plugin for windows.
                    End If
                Case 2 'keyboard repeat rate
                    'we will first backup what we will save and alter
                    'below we will check for a backup folder and creating a folder for this tweak
                    backUpFile = ReturnFileName(CheckForFolder("RepeatDelay", "KeyboardTweaks"), "RepeatDelay")
                    'now we will open the current registry setting
                    RegKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CurrentUser).OpenSubKey("Control Panel\Keyboard", True)
                    If Not RegKey Is Nothing Then
                        'and finally backup(reading from) and save(writing to) the registry settings.
                        If Not File.Exists(backUpFile) Then
                            ' Same backup-then-write order as the delay option, here for
                            ' KeyboardSpeed in the same key.
                            RegKey.ToBinary(backUpFile)
                            Me.meInfo.Text = "Registry key is backed up to: " & vbCrLf & backUpFile & vbCrLf
                        End If
                        If RegKey.QueryOnValueExist("KeyboardSpeed") = True Then
                            RegKey.SetValue("KeyboardSpeed", Me.seSpace.Text.ToString, RegistryValueType.ReqSz)
                            Me.meInfo.AppendText("Registry change completed." & vbCrLf)
                        Else
                            RegKey.SetValue("KeyboardSpeed", Me.seSpace.Text.ToString, RegistryValueType.ReqSz)
                            Me.meInfo.AppendText("Registry value created and saved." & vbCrLf)
                        End If
                        RegKey.Close()
                    Else
                        'if variables are still null then the registry key couldn't be picked up. This may be from a perimissions reason.
                        'OR the reg value was left out mistakenly when creating the plugin for windows.
                    End If
                Case 3 'disabled windows key
                    '--------------------------------------------------------------------
                    'nothing here
                    '--------------------------------------------------------------------

                Case 4 'change keyboard buffer size
                    'we will first backup what we will save and alter
                    'below we will check for a backup folder and creating a folder for this tweak
                    backUpFile = ReturnFileName(CheckForFolder("KeyboardBufferSize", "KeyboardTweaks"), "KeyboardBufferSize")
                    'now we will open the current registry setting
                    RegKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\Kbdclass\Parameters", True)
                    ' This key is under LocalMachine and is opened for writing, which generally
                    ' needs administrator rights. A Nothing result skips both the backup and the
                    ' write.
                    If Not RegKey Is Nothing Then
                        'and finally backup(reading from) and save(writing to) the registry settings.
                        If Not File.Exists(backUpFile) Then
                            RegKey.ToBinary(backUpFile)
                            Me.meInfo.Text = "Registry key is backed up to: " & vbCrLf & backUpFile & vbCrLf
                        End If
                        If RegKey.QueryOnValueExist("KeyboardDataQueueSize") = True Then
                            ' The value is written as a DWORD from EditValue, matching the numeric
                            ' read in AfterSelect.
                            RegKey.SetValue("KeyboardDataQueueSize", Me.seSpace.EditValue, RegistryValueType.ReqDword)
                            Me.meInfo.AppendText("Registry change completed." & vbCrLf)
                        Else
                            RegKey.SetValue("KeyboardDataQueueSize", Me.seSpace.EditValue, RegistryValueType.ReqDword)
                            Me.meInfo.AppendText("Registry value created and saved." & vbCrLf)
                        End If
                        RegKey.Close()
                    Else
                        'if variables are still null then the registry key couldn't be picked up. This may be from a perimissions reason.
                        'OR the reg value was left out mistakenly when creating the plugin for windows.
                    End If
            End Select
            'changes have been made so disable the save button
            btnSave.Enabled = False
        Catch ex As Exception
            If Not RegKey Is Nothing Then RegKey.Close()
            MessageBox.Show(SaveErrMsg & vbCrLf & ex.Message, Heading, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success and on failure alike, so the wait cursor never stays on.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

End Class
