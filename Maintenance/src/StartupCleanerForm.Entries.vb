' Shows, in one tree, the programs set to start with Windows, and lets the user inspect each one.
' The tree is built from the machine's Run, RunOnce and RunOnceEx registry keys, the current
' user's Run and RunOnce keys, and the .lnk shortcuts in the common and per-user Startup folders.
' Each leaf node carries a RegInfoClass tag with either the registry location and command line or
' the shortcut's details, while grouping nodes carry Nothing. On load the tree is built and its
' root selected. Each later selection clears the detail panes, fills the registry or shortcut tab
' from the tag, reads file metadata for the program, and enables the backup option and the toolbar
' delete button only for leaf nodes.
Imports BossMisc.MSjogren.Samples.ShellLink.VB
Imports System.IO
Imports Scripting

Imports Xceed.Zip

Imports DevExpress.XtraEditors

Imports VistaDB

Imports Microsoft.Win32
Imports System.ComponentModel

Partial Public Class StartupCleanerForm
    Inherits BossMisc.PluginPageForm

    ''' <summary>
    ''' Heading, ID and Section are read-only overrides that return constant strings, so every
    ''' instance of this page reports the same values.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Startup Cleaner"
        End Get
    End Property

    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property

    Public Overrides ReadOnly Property Section() As String
        Get
            Return "Maintenance"
        End Get
    End Property

    ''' <summary>
    ''' Sets the help panel text once, from the form's Load handler.
    ''' </summary>
    Private Sub LoadHelp()
        mHelp.Text = "One of the more irritating things about some programs is how they decide for themselves; legitimately or malware wise, that they should start at the same time Windows boots up. This section will display in the treeview listing just what is starting up at boot time." & _
        ControlChars.CrLf & ControlChars.CrLf & "To delete an item just select it and then click on the button in the toolbar. The next time you restart Windows the program will no longer startup as well."
    End Sub

#Region "Helper Functions"
    ''' <summary>
    ''' Resets every detail box and its tooltip on both the registry and shortcut tabs. AfterSelect
    ''' calls this before filling anything, so a grouping node, or a selection whose file lookup
    ''' throws partway, shows no values left over from the previous item.
    ''' </summary>
    Private Sub ClearInfo()
        'Clear startup information
        teRegName.Text = ""
        ToolTipController.SetToolTip(teRegName, "")

        teRegPath.Text = ""
        ToolTipController.SetToolTip(teRegPath, "")

        teRegRoot.Text = ""
        ToolTipController.SetToolTip(teRegRoot, "")

        teRegFileName.Text = ""
        ToolTipController.SetToolTip(teRegFileName, "")

        ' File name, size and version are never given tooltips elsewhere, so only their text is
        ' reset; the same holds for the link arguments, hot key and link version boxes below.
        teFileName.Text = ""
        teFilePath.Text = ""
        ToolTipController.SetToolTip(teFilePath, "")

        teFileSize.Text = ""
        teDateCreated.Text = ""
        ToolTipController.SetToolTip(teDateCreated, "")

        teLastWrite.Text = ""
        ToolTipController.SetToolTip(teLastWrite, "")

        teLastAccess.Text = ""
        ToolTipController.SetToolTip(teLastAccess, "")

        teVersion.Text = ""
        teCompany.Text = ""
        ToolTipController.SetToolTip(teCompany, "")

        'Clear Link information
        teLinkTarget.Text = ""
        ToolTipController.SetToolTip(teLinkTarget, "")

        teWorkingFolder.Text = ""
        ToolTipController.SetToolTip(teWorkingFolder, "")

        teLinkArguments.Text = ""

        teDescription.Text = ""
        ToolTipController.SetToolTip(teDescription, "")

        teIconPath.Text = ""
        ToolTipController.SetToolTip(teIconPath, "")

        teHotKey.Text = ""

        teLinkFileName.Text = ""
        ToolTipController.SetToolTip(teLinkFileName, "")

        teLinkFilePath.Text = ""
        ToolTipController.SetToolTip(teLinkFilePath, "")

        teLinkFileSize.Text = ""
        teLinkDateCreated.Text = ""
        ToolTipController.SetToolTip(teLinkDateCreated, "")

        teLinkLastWrite.Text = ""
        ToolTipController.SetToolTip(teLinkLastWrite, "")

        teLinkLastAccess.Text = ""
        ToolTipController.SetToolTip(teLinkLastAccess, "")

        teLinkFileVersion.Text = ""
        teLinkCompany.Text = ""
        ToolTipController.SetToolTip(teLinkCompany, "")
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree: a root, then an All Users branch at Nodes(0).Nodes(0) and a Current
    ''' User branch at Nodes(0).Nodes(1), each with one child per startup source, filled by the Add
    ''' helpers. A failure not caught by a helper jumps to the empty outer Catch, leaving the tree
    ''' as built so far.
    ''' </summary>
    Private Sub BuildRegTree()
        Try
            tvRegStartup.Nodes.Clear()

            ' Grouping nodes get a Nothing tag; AfterSelect relies on this to disable backup and
            ' delete for them. Image index 0 is used for the root and the leaves, 1 for All Users
            ' nodes, and 2 for Current User nodes.
            Dim newnode As New TreeNode
            newnode.Text = "Registry Startup Settings"
            newnode.Tag = Nothing
            newnode.ImageIndex = 0
            newnode.SelectedImageIndex = 0

            tvRegStartup.Nodes.Add(newnode)

            'Add All user settings
            newnode = New TreeNode
            newnode.Text = "All Users Settings"
            newnode.Tag = Nothing
            newnode.ImageIndex = 1
            newnode.SelectedImageIndex = 1

            ' The children below are reached by position, so All Users must be added first as
            ' index 0 and Current User second as index 1.
            tvRegStartup.Nodes(0).Nodes.Add(newnode)

            '************************************************************************
            'Add All User (everytime) settings
            newnode = New TreeNode
            newnode.Text = "Run Everytime"
            newnode.Tag = Nothing
            newnode.ImageIndex = 1
            newnode.SelectedImageIndex = 1

            tvRegStartup.Nodes(0).Nodes(0).Nodes.Add(newnode)
            AddAllUserentries(newnode)

            '*************************************************************************
            'Add All User (runonce) settings
            newnode = New TreeNode
            newnode.Text = "Run Once"
            newnode.Tag = Nothing
            newnode.ImageIndex = 1
            newnode.SelectedImageIndex = 1

            tvRegStartup.Nodes(0).Nodes(0).Nodes.Add(newnode)
            AddAllUserRunOnce(newnode)

            '*************************************************************************
            'Add All User (runonceEx) settings
            newnode = New TreeNode
            newnode.Text = "Run Once Extended"
            newnode.Tag = Nothing
            newnode.ImageIndex = 1
            newnode.SelectedImageIndex = 1

            tvRegStartup.Nodes(0).Nodes(0).Nodes.Add(newnode)
            AddAllUserRunOnceEx(newnode)


            '***************************************************************
            'Add All Users Start Menu Startup Items
            newnode = New TreeNode
            newnode.Text = "Start Menu - Startup"
            newnode.Tag = Nothing
            newnode.ImageIndex = 1
            newnode.SelectedImageIndex = 1

            tvRegStartup.Nodes(0).Nodes(0).Nodes.Add(newnode)
            ' The start-menu helpers catch errors only per file, so a failure while reading the
            ' folder itself is caught here, and the branches added after this point are still built.
            Try
                AddAllUserStartMenu(newnode)
            Catch ex As Exception
            End Try

            '**********************************************************************************************
            'Add current user settings
            newnode = New TreeNode
            newnode.Text = "Current User Settings"
            newnode.Tag = Nothing
            newnode.ImageIndex = 2
            newnode.SelectedImageIndex = 2

            ' This becomes index 1 under the root, which the Current User additions below address
            ' directly.
            tvRegStartup.Nodes(0).Nodes.Add(newnode)

            ' current user (run)
            newnode = New TreeNode
            newnode.Text = "Run Everytime"
            newnode.Tag = Nothing
            newnode.ImageIndex = 2
            newnode.SelectedImageIndex = 2

            tvRegStartup.Nodes(0).Nodes(1).Nodes.Add(newnode)
            AddCurrentUserRun(newnode)

            ' current user (runonce)
            newnode = New TreeNode
            newnode.Text = "Run Once"
            newnode.Tag = Nothing
            newnode.ImageIndex = 2
            newnode.SelectedImageIndex = 2

            tvRegStartup.Nodes(0).Nodes(1).Nodes.Add(newnode)
            AddCurrentUserRunOnce(newnode)


            '***************************************************************
            'Add Current User Start Menu Startup Items
            newnode = New TreeNode
            newnode.Text = "Start Menu - Startup"
            newnode.Tag = Nothing
            newnode.ImageIndex = 2
            newnode.SelectedImageIndex = 2

            tvRegStartup.Nodes(0).Nodes(1).Nodes.Add(newnode)
            ' Unlike the All Users start-menu call, this call has no local Try, so an error
            ' reading the folder goes to the outer Catch and ExpandAll is not reached.
            AddCurrentUserStartMenu(newnode)

            ' Expands every branch so all entries are visible without clicking.
            tvRegStartup.ExpandAll()
        Catch ex As Exception
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Adds one leaf per named value under the machine-wide Run key. The key is opened read-only.
    ''' If it is missing, OpenSubKey returns Nothing, the loop throws, and the empty Catch leaves
    ''' this branch empty.
    ''' </summary>
    Private Sub AddAllUserentries(ByVal node As TreeNode)
        Try
            Dim localSubKey As Microsoft.Win32.RegistryKey
            Dim nodeTree As TreeNode
            Dim keyname As String
            Dim heading As String

            localSubKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", False)

            For Each keyname In localSubKey.GetValueNames
                heading = keyname

                ' GetValueNames reports the key's unnamed default value as an empty string; that
                ' value is skipped, so every leaf has a visible name.
                If Not keyname.ToLower = "" Then

                    nodeTree = New TreeNode
                    nodeTree.Text = heading
                    nodeTree.ImageIndex = 0
                    nodeTree.SelectedImageIndex = 0
                    ' The tag records the hive name (HKEY_LOCAL_MACHINE), the key path, the value
                    ' name and the value's data as a string. AfterSelect later shows these and
                    ' passes the data to CleanupFilename.
                    nodeTree.Tag = New RegInfoClass(RegInfoClass.InfoCallType.Reg, Registry.LocalMachine.Name, "SOFTWARE\Microsoft\Windows\CurrentVersion\Run", keyname, CType(localSubKey.GetValue(keyname), String), String.Empty)

                    node.Nodes.Add(nodeTree)
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same as the machine Run branch, but for the RunOnce key. A missing key ends in the empty
    ''' Catch and leaves the branch empty.
    ''' </summary>
    Private Sub AddAllUserRunOnce(ByVal node As TreeNode)
        Try
            Dim localSubKey As Microsoft.Win32.RegistryKey
            Dim nodeTree As TreeNode
            Dim keyname As String
            Dim heading As String

            localSubKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce", False)

            For Each keyname In localSubKey.GetValueNames
                heading = keyname

                If Not keyname.ToLower = "" Then
                    nodeTree = New TreeNode
                    nodeTree.Text = heading
                    nodeTree.ImageIndex = 0
                    nodeTree.SelectedImageIndex = 0

                    nodeTree.Tag = New RegInfoClass(RegInfoClass.InfoCallType.Reg, Registry.LocalMachine.Name, "SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce", keyname, CType(localSubKey.GetValue(keyname), String), String.Empty)

                    node.Nodes.Add(nodeTree)
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' RunOnceEx keeps its commands in values under subkeys, not directly under the key, so each
    ''' subkey is opened and its named values are listed. All values from all subkeys go flat under
    ''' one branch, so two subkeys with the same value name give two leaves with the same text.
    ''' </summary>
    Private Sub AddAllUserRunOnceEx(ByVal node As TreeNode)
        Try
            Dim localSubKey As Microsoft.Win32.RegistryKey
            Dim nodeTree As TreeNode
            Dim keyname As String
            Dim heading As String

            localSubKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnceEx", False)

            For Each subname As String In localSubKey.GetSubKeyNames
                Dim entryKey As Microsoft.Win32.RegistryKey = localSubKey.OpenSubKey(subname, False)
            For Each keyname In entryKey.GetValueNames
                heading = keyname

                If Not keyname.ToLower = "" Then
                    nodeTree = New TreeNode
                    nodeTree.Text = heading
                    nodeTree.ImageIndex = 0
                    nodeTree.SelectedImageIndex = 0
                    ' The subkey name is appended to the path, so the tag points at the key that
                    ' actually holds the value, e.g. ...\RunOnceEx\0001 for subkey "0001".
                    nodeTree.Tag = New RegInfoClass(RegInfoClass.InfoCallType.Reg, _
                                                    Registry.LocalMachine.Name, "SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnceEx\" & subname, _
                                                    keyname, CType(entryKey.GetValue(keyname), String), String.Empty)

                    node.Nodes.Add(nodeTree)
                End If
            Next
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lists each .lnk file in the all-users Startup folder as a leaf. Errors are caught per file,
    ''' so one bad shortcut is skipped and the rest still appear. An error while locating or listing
    ''' the folder propagates to the Try in BuildRegTree.
    ''' </summary>
    Private Sub AddAllUserStartMenu(ByVal node As TreeNode)
        Dim path As String
        Dim dirInfo As DirectoryInfo
        Dim fileInfo As FileInfo
        Dim nodeTree As TreeNode
        Dim linkname As String
        Dim linkString As ShellShortcut
        Dim linkfilespec As String

        ' The folder path comes from the registry, not from Environment.SpecialFolder.
        path = GetCommonStartUp()

        dirInfo = New DirectoryInfo(path)

        For Each fileInfo In dirInfo.GetFiles
            Try
                ' Only .lnk files become nodes; the comparison is lower-cased, so ".LNK" also
                ' matches, and any other file in the folder is ignored.
                If fileInfo.Extension.ToLower = ".lnk" Then
                    linkString = New ShellShortcut(fileInfo.FullName)
                    With linkString
                        nodeTree = New TreeNode

                        linkname = fileInfo.Name
                        ' The name is cut at the last dot, so "My.App.lnk" is shown as "My.App". A
                        ' .lnk file always has a dot, so LastIndexOf is never -1 here.
                        linkname = linkname.Substring(0, linkname.LastIndexOf("."))
                        nodeTree.Text = linkname
                        nodeTree.ImageIndex = 0
                        nodeTree.SelectedImageIndex = 0

                        ' The shortcut's hot key is turned into display text with the converter
                        ' for the Keys enum, and that text is what the hot-key box shows later.
                        linkfilespec = TypeDescriptor.GetConverter(GetType(Keys)).ConvertToString(.Hotkey)
                        ' The Start form of the tag holds the shortcut's folder and file name,
                        ' then its target path, working folder, arguments, description, icon path,
                        ' an empty string and the hot-key text.
                        nodeTree.Tag = New RegInfoClass(RegInfoClass.InfoCallType.Start, _
                                                        fileInfo.DirectoryName, fileInfo.Name, _
                                                        .Path, .WorkingDirectory, .Arguments, .Description, .IconPath, "", linkfilespec)

                        node.Nodes.Add(nodeTree)
                    End With
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Returns the "Common Startup" value from Explorer's Shell Folders key. It is Nothing if the
    ''' value is absent, which makes New DirectoryInfo throw in the caller. A missing key throws
    ''' here.
    ''' </summary>
    Private Function GetCommonStartUp() As String
        Dim localSubKey As Microsoft.Win32.RegistryKey

        localSubKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", False)

        Return CType(localSubKey.GetValue("Common Startup"), String)
    End Function

    ''' <summary>
    ''' Same as the machine Run branch, but reads the current user's hive, so the tag records
    ''' HKEY_CURRENT_USER as the root.
    ''' </summary>
    Private Sub AddCurrentUserRun(ByVal node As TreeNode)
        Try

            Dim localSubKey As Microsoft.Win32.RegistryKey
            Dim nodeTree As TreeNode
            Dim keyname As String
            Dim heading As String

            localSubKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", False)

            For Each keyname In localSubKey.GetValueNames
                heading = keyname

                If Not keyname.ToLower = "" Then
                    nodeTree = New TreeNode
                    nodeTree.Text = heading
                    nodeTree.ImageIndex = 0
                    nodeTree.SelectedImageIndex = 0

                    nodeTree.Tag = New RegInfoClass(RegInfoClass.InfoCallType.Reg, Registry.CurrentUser.Name, "SOFTWARE\Microsoft\Windows\CurrentVersion\Run", keyname, CType(localSubKey.GetValue(keyname), String), String.Empty)

                    node.Nodes.Add(nodeTree)
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lists the current user's RunOnce values the same way as the Run branch.
    ''' </summary>
    Private Sub AddCurrentUserRunOnce(ByVal node As TreeNode)
        Try
            Dim localSubKey As Microsoft.Win32.RegistryKey
            Dim nodeTree As TreeNode
            Dim keyname As String
            Dim heading As String

            localSubKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce", False)
            ' The key may not exist; returning here leaves the branch empty instead of throwing
            ' into the Catch.
            If localSubKey Is Nothing Then Return

            For Each keyname In localSubKey.GetValueNames
                heading = keyname

                If Not keyname.ToLower = "" Then
                    nodeTree = New TreeNode
                    nodeTree.Text = heading
                    nodeTree.ImageIndex = 0
                    nodeTree.SelectedImageIndex = 0
                    nodeTree.Tag = New RegInfoClass(RegInfoClass.InfoCallType.Reg, Registry.CurrentUser.Name, "SOFTWARE\Microsoft\Windows\CurrentVersion\RunOnce", keyname, CType(localSubKey.GetValue(keyname), String), String.Empty)

                    node.Nodes.Add(nodeTree)
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Per-user version of the start-menu branch. The folder path is obtained for
    ''' Environment.SpecialFolder.Startup, and the files are read the same way as in the all-users
    ''' version.
    ''' </summary>
    Private Sub AddCurrentUserStartMenu(ByVal node As TreeNode)
        Dim path As String
        Dim dirInfo As DirectoryInfo
        Dim fileInfo As FileInfo
        Dim nodeTree As TreeNode
        Dim linkname As String
        Dim linkString As ShellShortcut
        Dim linkfilespec As String

        path = Boss.BossFunctions.SpecialFolderPath(Environment.SpecialFolder.Startup)

        dirInfo = New DirectoryInfo(path)

        ' An empty folder adds nothing. Otherwise the folder is listed a second time for the loop,
        ' so the files seen there can differ from those counted here.
        If dirInfo.GetFiles().Length = 0 Then
            'do nothing here
        Else
            For Each fileInfo In dirInfo.GetFiles
                Try
                    If fileInfo.Extension.ToLower = ".lnk" Then
                        linkString = New ShellShortcut(fileInfo.FullName)
                        With linkString
                            nodeTree = New TreeNode

                            linkname = fileInfo.Name
                            linkname = linkname.Substring(0, linkname.LastIndexOf("."))
                            nodeTree.Text = linkname
                            nodeTree.ImageIndex = 0
                            nodeTree.SelectedImageIndex = 0

                            linkfilespec = TypeDescriptor.GetConverter(GetType(Keys)).ConvertToString(.Hotkey)
                            nodeTree.Tag = New RegInfoClass(RegInfoClass.InfoCallType.Start, _
                                                            fileInfo.DirectoryName, fileInfo.Name, _
                                                            .Path, .WorkingDirectory, .Arguments, .Description, .IconPath, "", linkfilespec)
                            node.Nodes.Add(nodeTree)
                        End With
                    End If
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills the help text first, then builds the tree, then selects the root.
    ''' </summary>
    Private Sub StartupCleanerForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadHelp()
        ' Repaints the form, so the help text is drawn before the registry and folder reads in
        ' BuildRegTree.
        Me.Refresh()
        BuildRegTree()

        ' Selecting the root raises AfterSelect with a Nothing tag, which starts the page with
        ' backup and delete disabled.
        tvRegStartup.SelectedNode = tvRegStartup.Nodes(0)

    End Sub

    ''' <summary>
    ''' Shows the details for the selected node. The tag's CallType decides which tab is filled and
    ''' which backup file name is suggested. Any exception, for example from reading file metadata,
    ''' ends in the empty Catch, and the boxes filled before it keep their values.
    ''' </summary>
    Private Sub tvRegStartup_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvRegStartup.AfterSelect
        Try
            ' Runs before anything is filled, so values from the previously selected item never
            ' remain.
            ClearInfo()
            If Not e.Node.Tag Is Nothing Then
                Dim tag As RegInfoClass
                tag = CType(e.Node.Tag, RegInfoClass)

                If tag.CallType = RegInfoClass.InfoCallType.Reg Then
                    chkBackup.Text = "Create backup reg file for this item."
                    chkBackup.Tag = "REGISTRY"
                    ' The suggested name comes from the node text, e.g. "Updater" gives
                    ' "Updater_backup_reg_file.reg". The Tag strings set here are what
                    ' chkBackup_CheckedChanged checks later.
                    teName.Text = tvRegStartup.SelectedNode.Text & "_backup_reg_file.reg"
                    chkBackup.Enabled = True
                    teName.Enabled = True

                    tbDelete.Tag = "REGISTRY"
                    tbDelete.Enabled = True

                    teRegName.Text = tag.KeyData
                    ToolTipController.SetToolTip(teRegName, tag.KeyData)

                    teRegRoot.Text = tag.ClassRoot
                    ToolTipController.SetToolTip(teRegRoot, tag.ClassRoot)

                    teRegPath.Text = tag.KeyPath
                    ToolTipController.SetToolTip(teRegPath, tag.KeyPath)

                    teRegFileName.Text = tag.KeyValue
                    ToolTipController.SetToolTip(teRegFileName, tag.KeyValue)

                    Dim cleanfilename As String
                    ' The stored command line is reduced to a file path. Forms that
                    ' CleanupFilename does not recognize give Nothing, and the file boxes stay
                    ' cleared.
                    cleanfilename = CleanupFilename(tag.KeyValue)
                    If Not cleanfilename Is Nothing Then
                        GetFileInfo(cleanfilename)
                    End If

                    ' The tab switch runs after GetFileInfo, so it is skipped if that call throws.
                    tbcInfo.SelectedTab = tpRegistry
                ElseIf tag.CallType = RegInfoClass.InfoCallType.Start Then
                    chkBackup.Text = "Create backup file for this Startup Item."
                    chkBackup.Tag = "STARTUP"
                    Me.teName.Text = tvRegStartup.SelectedNode.Text & "_backup_file.zip"
                    Me.chkBackup.Enabled = True
                    teName.Enabled = True

                    tbDelete.Tag = "STARTUP"
                    tbDelete.Enabled = True

                    teLinkTarget.Text = tag.LinkPath
                    ToolTipController.SetToolTip(teLinkTarget, tag.LinkPath)

                    teWorkingFolder.Text = tag.WorkingFolder
                    ToolTipController.SetToolTip(teWorkingFolder, tag.WorkingFolder)

                    teLinkArguments.Text = tag.LinkArguments
                    teDescription.Text = tag.LinkDescription
                    ToolTipController.SetToolTip(teDescription, tag.LinkDescription)

                    teIconPath.Text = tag.LinkIconPath
                    ToolTipController.SetToolTip(teIconPath, tag.LinkIconPath)

                    teHotKey.Text = tag.LinkHotkey

                    ' File metadata is read for the path shown in the link-target box and goes
                    ' into the link-file boxes.
                    GetLinkFileInfo(tag.LinkPath)
                    tbcInfo.SelectedTab = tpLink
                End If
            Else
                ' Grouping nodes have no tag, so backup and delete are turned off.
                chkBackup.Enabled = False
                teName.Enabled = False
                tbDelete.Enabled = False
            End If
        Catch ex As Exception
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Extracts an executable path from a startup command line by its form: a leading quote, a
    ''' drive letter in the second character, or a rundll32 call. Any other form returns Nothing. An
    ''' exception from a malformed string falls into the empty Catch, so the function returns
    ''' Nothing.
    ''' </summary>
    Private Function CleanupFilename(ByVal fileIn As String) As String
        Try
            Dim filestring As String

            filestring = fileIn

            ' A leading quoted path is taken up to its closing quote, so "C:\a b\x.exe" in
            ' quotes becomes C:\a b\x.exe, and any arguments after the closing quote are
            ' dropped.
            If filestring.StartsWith("""") Then
                ' The search for the closing quote starts at index 1. With no closing quote
                ' IndexOf gives -1, the length becomes -2, Substring throws, and the result is
                ' Nothing.
                filestring = filestring.Substring(1, filestring.IndexOf("""", 1) - 1)
                Return filestring
            End If

            ' A drive-letter path such as "C:\Tools\app.exe /min" is cut after ".exe", dropping
            ' the arguments. A string shorter than two characters throws here, and the empty Catch
            ' below makes the function return Nothing.
            If filestring.Chars(1) = ":" Then
                ' For "C:\Tools\app.exe /min", ".exe " is found at 12 and the cut is at 12+4=16,
                ' giving "C:\Tools\app.exe". A path with no ".exe " after it, such as "C:\x\y.bat
                ' /a", is returned whole, arguments included.
                If filestring.ToLower.IndexOf(".exe ") > 0 Then
                    filestring = filestring.Substring(0, filestring.ToLower.IndexOf(".exe ") + 4)
                End If
                Return filestring
            End If

            ' For "rundll32.exe C:\x\y.dll,Entry", the text is cut at the last comma, then the
            ' first 13 characters ("rundll32.exe" plus the space) are dropped, giving
            ' "C:\x\y.dll". With no comma, Substring(0, -1) throws and the result is Nothing.
            If filestring.ToLower.StartsWith("rundll32.exe") Then
                filestring = filestring.Substring(0, filestring.LastIndexOf(","))
                filestring = filestring.Substring(13)
                Return filestring
            End If


            ' Bare names such as "app.exe /x" or paths starting with an environment variable fall
            ' through to here.
            Return Nothing

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Fills the registry tab's file boxes for the given path. Both FileInfo and FileVersionInfo
    ''' are created before any box is set.
    ''' </summary>
    Private Sub GetFileInfo(ByVal inFile As String)
        Dim fInfo As New FileInfo(inFile)
        ' GetVersionInfo throws FileNotFoundException for a missing file, so none of the boxes
        ' below are filled and the exception goes to AfterSelect's Catch.
        Dim fvInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(inFile)

        teFileName.Text = fInfo.Name

        teFilePath.Text = fInfo.DirectoryName
        ToolTipController.SetToolTip(teFilePath, fInfo.DirectoryName)

        teFileSize.Text = Boss.BossFunctions.ReturnFormattedSize(fInfo.Length, False)

        teDateCreated.Text = fInfo.CreationTime.ToString
        ToolTipController.SetToolTip(teDateCreated, fInfo.CreationTime.ToString)

        teLastWrite.Text = fInfo.LastWriteTime.ToString
        ToolTipController.SetToolTip(teLastWrite, fInfo.LastWriteTime.ToString)

        teLastAccess.Text = fInfo.LastAccessTime.ToString
        ToolTipController.SetToolTip(teLastAccess, fInfo.LastAccessTime.ToString)

        ' Files without a version resource give Nothing or empty text here, and the box stays
        ' blank.
        teVersion.Text = fvInfo.ProductVersion

        teCompany.Text = fvInfo.CompanyName
        ToolTipController.SetToolTip(teCompany, fvInfo.CompanyName)
    End Sub
    ''' <summary>
    ''' Same reads as GetFileInfo, written to the link tab's boxes; a missing file throws before any
    ''' box is set.
    ''' </summary>
    Private Sub GetLinkFileInfo(ByVal infile As String)
        Dim fInfo As New FileInfo(infile)
        Dim fvInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(infile)

        teLinkFileName.Text = fInfo.Name

        teLinkFilePath.Text = fInfo.DirectoryName
        ToolTipController.SetToolTip(teLinkFilePath, fInfo.DirectoryName)

        teLinkFileSize.Text = Boss.BossFunctions.ReturnFormattedSize(fInfo.Length, False)

        teLinkDateCreated.Text = fInfo.CreationTime.ToString
        ToolTipController.SetToolTip(teLinkDateCreated, fInfo.CreationTime.ToString)

        teLinkLastWrite.Text = fInfo.LastWriteTime.ToString
        ToolTipController.SetToolTip(teLinkLastWrite, fInfo.LastWriteTime.ToString)

        teLinkLastAccess.Text = fInfo.LastAccessTime.ToString
        ToolTipController.SetToolTip(teLinkLastAccess, fInfo.LastAccessTime.ToString)

        teLinkFileVersion.Text = fvInfo.ProductVersion

        teLinkCompany.Text = fvInfo.CompanyName
        ToolTipController.SetToolTip(teLinkCompany, fvInfo.CompanyName)
    End Sub

    ''' <summary>
    ''' When the box is checked, the suggested name is rebuilt from the selected node and the stored
    ''' Tag, which replaces any name the user typed before. Unchecking only disables the name box.
    ''' With a Tag that is neither string, only the name box is enabled.
    ''' </summary>
    Private Sub chkBackup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBackup.CheckedChanged
        If chkBackup.Checked = True Then
            If chkBackup.Tag = "REGISTRY" Then
                chkBackup.Text = "Create backup reg file for this item."
                chkBackup.Tag = "REGISTRY"
                ' Same naming as in AfterSelect: "Updater" gives "Updater_backup_reg_file.reg";
                ' the STARTUP branch gives "Updater_backup_file.zip".
                teName.Text = tvRegStartup.SelectedNode.Text & "_backup_reg_file.reg"
            ElseIf chkBackup.Tag = "STARTUP" Then
                chkBackup.Text = "Create backup file for this Startup Item."
                chkBackup.Tag = "STARTUP"
                teName.Text = tvRegStartup.SelectedNode.Text & "_backup_file.zip"
            End If
            teName.Enabled = True
        Else
            teName.Enabled = False
        End If
    End Sub

#End Region

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
    End Sub
End Class
