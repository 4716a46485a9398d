' Builds a plugin page that lists Internet Explorer security tweaks in a tree. For each tweak it
' shows a description from a local VistaDB table, reflects the current per-user registry value in
' a checkbox, and writes the chosen value back. The Load handler connects the database and calls
' BuildTree, and isLoaded is set only afterwards, so checkbox changes start enabling Save only
' once the page is ready. Selecting a node runs tvTweaks_AfterSelect, which maps the node's
' integer Tag to a description row and a registry value under HKEY_CURRENT_USER. Clicking Save
' passes the same Tag to SaveTweaks, which exports the key to a .reg backup in a dated folder from
' CheckForFolder and ReturnFileName before setting the value. The Tag number is the only link
' between tree node, database row, registry value and backup folder, so all four must be changed
' together.
Imports VB = Microsoft.VisualBasic

Public Class InternetExplorerSecurityForm
    Inherits BossMisc.PluginPageForm

#Region "Variables & Constants"
    Dim err As Boss.CustomErrorForm
    Dim dg As Boss.LoadingDialogFormcs
    ''' <summary>
    ''' Set only after BuildTree returns without throwing; until then chkTweak_CheckedChanged
    ''' ignores changes, so filling the tree cannot turn on the Save button.
    ''' </summary>
    Dim isLoaded As Boolean = False

    ''' <summary>
    ''' Connected once in the Load handler; table is bound to it and is opened and closed again on
    ''' every tree selection.
    ''' </summary>
    Dim db As VistaDB.VistaDBDatabase
    ''' <summary>
    ''' Created in the Load handler but opened only inside tvTweaks_AfterSelect, where a filter on
    ''' tweakId picks the description row.
    ''' </summary>
    Dim table As VistaDB.VistaDBTable
    ''' <summary>
    ''' Captions for chkTweak: Uncheck is shown while the tweak is currently applied, Check while it
    ''' is not; both AfterSelect and SaveTweaks pick the caption from the checkbox state they just
    ''' set.
    ''' </summary>
    Const Uncheck As String = "Uncheck to disable"
    Const Check As String = "Check to enable"
    Const Create As String = "Check to enable"
    ''' <summary>
    ''' Set inside each Catch to a readable label for the registry value that failed, then appended
    ''' to OpenErrMsg or SaveErrMsg and shown in meInfo.
    ''' </summary>
    Dim TweakName As String = ""
    ''' <summary>
    ''' Both messages are built once in the Load handler from whatever TweakName holds at that
    ''' moment; the specific label is appended again each time an error is shown.
    ''' </summary>
    Dim OpenErrMsg As String = ""
    Dim SaveErrMsg As String = ""
#End Region
#Region "Properties"
#Region "Interface"
    ''' <summary>
    ''' Heading, ID and Section override members of the PluginPageForm base and return fixed strings
    ''' on every call.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Internet Explorer - Security"
        End Get
    End Property
    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property
    Public Overrides ReadOnly Property Section() As String
        Get
            Return "InternetTweaks"
        End Get
    End Property
#End Region
#End Region
#Region "Private Functions"
    Private Sub LoadHelp()
    End Sub
    ''' <summary>
    ''' Builds a fixed two-level tree under a single root. There is one node per tweak, whose Tag (1
    ''' to 7) selects the tweak in AfterSelect and SaveTweaks. Each tweak has navy informational
    ''' children that carry the same Tag, so selecting either a tweak or one of its notes loads and
    ''' saves the same setting.
    ''' </summary>
    Private Sub BuildTree()

        ' Shows the busy icon and caption while the nodes are added.
        With statusInfo
            .ImageIndex = 4
            .Caption = "Loading available information. Please Wait."
        End With
        ' The progress bar is rescaled for the tweak nodes and reset to 100 once the tree is done.
        pBar.Maximum = 6
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        ' The tree is built on the UI thread, so DoEvents lets the status caption and progress bar
        ' repaint between node additions.
        Application.DoEvents()
        Dim Node As TreeNode
        ' The root is added first, so every tweak node is later reached as
        ' tvTweaks.Nodes(0).Nodes.
        Dim mainNode As New TreeNode
        ' Main requirements node...
        mainNode.Text = "Internet Explorer - Security"
        ' A Nothing Tag marks the root. AfterSelect uses it to hide the checkbox and Save button,
        ' and btnSave_Click would convert it to 0, which matches no case.
        mainNode.Tag = Nothing
        mainNode.ImageIndex = 0
        mainNode.SelectedImageIndex = 0
        tvTweaks.Nodes.Add(mainNode)
        ' Tweak Node....
        Node = New TreeNode
        Node.Text = "Disable local stylesheets"
        ' Tag 1 ties this node to tweakId 86 in AfterSelect and to the Use My Stylesheet value in
        ' SaveTweaks.
        Node.Tag = 1
        ' Tweak nodes show image 2 normally and image 1 when selected; note nodes use image 3 in
        ' both states.
        Node.ImageIndex = 2
        Node.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(Node)
        ' Windows option....
        Dim winNode As New TreeNode
        ' A new Font is created for every note node; the regular Arial face and navy colour set
        ' notes apart from tweak nodes.
        winNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        winNode.ForeColor = System.Drawing.Color.Navy
        winNode.Text = "All versions of Windows"
        ' The note repeats its parent's Tag rather than being a separate tweak, so clicking it
        ' behaves exactly like clicking the tweak above it.
        winNode.Tag = 1
        winNode.ImageIndex = 3
        winNode.SelectedImageIndex = 3
        Node.Nodes.Add(winNode)
        ' One progress step is added after each tweak and its notes are in place.
        barProgress.EditValue += 1
        Application.DoEvents()
        ' Tweak Node....
        Node = New TreeNode
        Node.Text = "Restrict import and export of settings"
        ' Tag 2 maps to tweakId 87 and the DisableImportExportFavorites policy value.
        Node.Tag = 2
        Node.ImageIndex = 2
        Node.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(Node)
        ' Windows option....
        winNode = New TreeNode
        winNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        winNode.ForeColor = System.Drawing.Color.Navy
        winNode.Text = "All versions of Windows"
        winNode.Tag = 2
        winNode.ImageIndex = 3
        winNode.SelectedImageIndex = 3
        Node.Nodes.Add(winNode)

        barProgress.EditValue += 1
        Application.DoEvents()
        ' Tweak Node....
        Node = New TreeNode
        Node.Text = "Disable password caching"
        ' Tag 3 maps to tweakId 88 and DisablePasswordCaching.
        Node.Tag = 3
        Node.ImageIndex = 2
        Node.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(Node)
        ' Windows option....
        winNode = New TreeNode
        winNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        winNode.ForeColor = System.Drawing.Color.Navy
        winNode.Text = "All versions of Windows"
        winNode.Tag = 3
        winNode.ImageIndex = 3
        winNode.SelectedImageIndex = 3
        Node.Nodes.Add(winNode)

        barProgress.EditValue += 1
        Application.DoEvents()
        ' Tweak Node....
        Node = New TreeNode
        Node.Text = "Empty temporary internet files on exit"
        ' Tag 4 maps to tweakId 89 and the Persistent value under the cache key.
        Node.Tag = 4
        Node.ImageIndex = 2
        Node.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(Node)
        ' Windows option....
        winNode = New TreeNode
        winNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        winNode.ForeColor = System.Drawing.Color.Navy
        winNode.Text = "All versions of Windows"
        winNode.Tag = 4
        winNode.ImageIndex = 3
        winNode.SelectedImageIndex = 3
        Node.Nodes.Add(winNode)

        barProgress.EditValue += 1
        Application.DoEvents()
        ' Tweak Node....
        Node = New TreeNode
        Node.Text = "Disable caching of secure web pages"
        ' Tag 5 maps to tweakId 90 and DisableCachingOfSSLPages.
        Node.Tag = 5
        Node.ImageIndex = 2
        Node.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(Node)
        ' Windows option....
        winNode = New TreeNode
        winNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        winNode.ForeColor = System.Drawing.Color.Navy
        winNode.Text = "All versions of Windows"
        winNode.Tag = 5
        winNode.ImageIndex = 3
        winNode.SelectedImageIndex = 3
        Node.Nodes.Add(winNode)

        barProgress.EditValue += 1
        Application.DoEvents()
        ' Tweak Node....
        Node = New TreeNode
        Node.Text = "Disable Save As Web Page"
        ' Tag 6 maps to tweakId 91 and NoBrowserSaveWebComplete.
        Node.Tag = 6
        Node.ImageIndex = 2
        Node.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(Node)
        ' Windows option....
        winNode = New TreeNode
        winNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        winNode.ForeColor = System.Drawing.Color.Navy
        winNode.Text = "All versions of Windows"
        winNode.Tag = 6
        winNode.ImageIndex = 3
        winNode.SelectedImageIndex = 3
        Node.Nodes.Add(winNode)
        winNode = New TreeNode
        winNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        winNode.ForeColor = System.Drawing.Color.Navy
        ' A second note under the same tweak, also tagged 6; it is display text only and is not
        ' checked against the installed browser.
        winNode.Text = "This option requires Internet Explorer 5.01 or greater"
        winNode.Tag = 6
        winNode.ImageIndex = 3
        winNode.SelectedImageIndex = 3
        Node.Nodes.Add(winNode)

        barProgress.EditValue += 1
        Application.DoEvents()
        ' Tweak Node....
        Node = New TreeNode
        Node.Text = "Disable toolbar customizing"
        ' Tag 7 maps to tweakId 92 and NoToolbarCustomize.
        Node.Tag = 7
        Node.ImageIndex = 2
        Node.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(Node)
        ' Windows option....
        winNode = New TreeNode
        winNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        winNode.ForeColor = System.Drawing.Color.Navy
        winNode.Text = "All versions of Windows"
        winNode.Tag = 7
        winNode.ImageIndex = 3
        winNode.SelectedImageIndex = 3
        Node.Nodes.Add(winNode)

        barProgress.EditValue += 1
        Application.DoEvents()

        ' Expand all the nodes on the treeview...
        tvTweaks.ExpandAll()
        ' Selecting the root raises AfterSelect with a Nothing Tag, which hides chkTweak and
        ' btnSave until the user picks a tweak; isLoaded is still False at this point.
        tvTweaks.SelectedNode = tvTweaks.Nodes(0)

        ' Clears the status icon and caption that were set at the start of the build.
        With statusInfo
            .ImageIndex = -1
            .Caption = ""
        End With
        pBar.Maximum = 100
        barProgress.EditValue = 0
        ' Hides the progress bar again and drops the wait cursor set by the Load handler.
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens the description database, builds the tree and marks the page loaded. The wait cursor
    ''' and status caption stay up until the Finally block clears them.
    ''' </summary>
    Private Sub InternetExplorerSecurityForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        statusInfo.ImageIndex = 0
        statusInfo.Caption = "Loading available information. Please Wait."
        Application.DoEvents()

        Call LoadHelp()
        ' Both error prefixes are fixed here, before any tweak has been chosen.
        OpenErrMsg = "There has been an error trying to access the registry setting for: " & TweakName
        SaveErrMsg = "There has been an error trying to save the new registry setting for: " & TweakName
        ' The database path is relative to the program's startup folder. Connect runs outside the
        ' Try, so a missing or locked file raises out of the Load handler instead of reaching the
        ' Catch below.
        db = New VistaDB.VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
        db.Connect()

        ' Only the table object is created here; AfterSelect opens and closes it once per
        ' selection.
        table = New VistaDB.VistaDBTable(db, "tweakInfo")

        Try
            BuildTree()
            ' Reached only if BuildTree does not throw. After a failed build isLoaded stays False,
            ' and checkbox clicks never enable Save.
            isLoaded = True
            meInfo.Text = "This page of tweaks will let you fine tune Internet Explorer security settings where possible."
        Catch ex As Exception

        Finally
            ' Runs whether or not BuildTree threw, clearing the status caption and wait cursor set
            ' at the top of the handler.
            statusInfo.ImageIndex = -1
            statusInfo.Caption = ""
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Enables Save whenever the checkbox changes after loading. SaveTweaks disables it again when
    ''' it finishes, so each save needs a fresh change.
    ''' </summary>
    Private Sub chkTweak_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTweak.CheckedChanged
        If isLoaded = False Then Exit Sub
        If btnSave.Enabled = False Then
            btnSave.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Loads the selected tweak's description and current registry state. The node's Tag picks a
    ''' tweakId row equal to Tag + 85, so Tag 3 gives 88. It also picks a per-user registry value,
    ''' which is read with the key opened read-only (False) and turned into the checkbox state and
    ''' caption.
    ''' </summary>
    Private Sub tvTweaks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect
        ' The root carries no Tag, so there is nothing to show or save for it.
        If e.Node.Tag Is Nothing Then
            chkTweak.Visible = False
            btnSave.Visible = False
            meInfo.Text = ""
            Exit Sub
        End If
        Dim retInt As Integer
        Dim regKey As BlackBytes.Registry.RegistryKey
        Dim retString As String
        ' Resets the checkbox to unchecked and disabled before reading. If a read throws, the
        ' Catch leaves it disabled rather than showing the previous tweak's state.
        chkTweak.Checked = False
        chkTweak.Enabled = False
        chkTweak.Visible = True
        chkTweak.Text = Check
        ' Save starts disabled and visible for every new selection; only a later checkbox change
        ' enables it.
        btnSave.Enabled = False
        btnSave.Visible = True
        meInfo.Text = ""
        ' The table is opened and rewound on each selection. Each case applies its own filter,
        ' reads the memo and closes the table before touching the registry.
        table.Open()
        table.First()
        ' Tag values 1 to 7 come from BuildTree; each case follows the same read pattern with its
        ' own key, value name and applied value.
        Select Case CType(e.Node.Tag, Integer)
            Case 1
                ' The tweak memo column holds the description shown in meInfo; the registry Catch
                ' below overwrites it with an error message.
                table.SetFilter("tweakId = 86")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                Try
                    regKey = _
                        BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                        (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                        ("Software\Microsoft\Internet Explorer\Styles", False)
                    ' A missing key is treated like a missing value: the tweak counts as not
                    ' applied, and the checkbox is enabled so it can be turned on.
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("Use My Stylesheet") Then
                            retInt = regKey.QueryDwordValue("Use My Stylesheet")
                            ' For this value the tweak is applied at 0. For example, Use My
                            ' Stylesheet = 0 shows checked with the Uncheck caption, while 1 or
                            ' any other number shows unchecked with Check.
                            If retInt = 0 Then
                                chkTweak.Checked = True
                                chkTweak.Text = Uncheck
                                chkTweak.Enabled = True
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                            End If
                        Else
                            ' The value is absent from an existing key, so the tweak is reported
                            ' as not applied.
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        ' Closed only on the path where OpenSubKey returned a key.
                        regKey.Close()
                    Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    End If
                Catch ex As Exception
                    ' The label is set here and not at load, so the message names the value that
                    ' failed to read.
                    TweakName = "Use My Stylesheet"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try
            Case 2
                ' tweakId 87. Unlike Case 1, this value counts as applied at 1.
                table.SetFilter("tweakId = 87")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                Try
                    regKey = _
                        BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                        (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                        ("Software\Policies\Microsoft\Internet Explorer", False)
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("DisableImportExportFavorites") Then
                            retInt = regKey.QueryDwordValue("DisableImportExportFavorites")
                            If retInt = 1 Then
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
                        regKey.Close()
                    Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    End If
                Catch ex As Exception
                    TweakName = "Disable Import/Export Favorites"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            Case 3
                ' tweakId 88, DisablePasswordCaching under Internet Settings; 1 means applied.
                table.SetFilter("tweakId = 88")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                Try
                    regKey = _
                        BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                         (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                         ("Software\Microsoft\Windows\CurrentVersion\Internet Settings", False)
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("DisablePasswordCaching") Then
                            retInt = regKey.QueryDwordValue("DisablePasswordCaching")
                            If retInt = 1 Then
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
                        regKey.Close()
                    Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    End If
                Catch ex As Exception
                    TweakName = "Disable Password Caching"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            Case 4
                ' tweakId 89. Persistent is read inverted like the stylesheet case: a stored 0
                ' shows checked, any other number shows unchecked.
                table.SetFilter("tweakId = 89")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                Try
                    regKey = _
                        BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                        (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                        ("Software\Microsoft\Windows\CurrentVersion\Internet Settings\Cache", False)
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("Persistent") Then
                            retInt = regKey.QueryDwordValue("Persistent")
                            If retInt = 0 Then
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
                        regKey.Close()
                    Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    End If
                Catch ex As Exception
                    TweakName = "Persistent"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            Case 5
                ' tweakId 90 reads the same Internet Settings key as Case 3 but a different value;
                ' 1 means applied.
                table.SetFilter("tweakId = 90")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                Try
                    regKey = _
                        BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                        (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                        ("Software\Microsoft\Windows\CurrentVersion\Internet Settings", False)
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("DisableCachingOfSSLPages") Then
                            retInt = regKey.QueryDwordValue("DisableCachingOfSSLPages")
                            If retInt = 1 Then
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
                        regKey.Close()
                    Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    End If
                Catch ex As Exception
                    TweakName = "Disable Caching of SSL Pages"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            Case 6
                ' tweakId 91 under the Infodelivery Restrictions policy key; 1 means applied.
                table.SetFilter("tweakId = 91")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                Try
                    regKey = _
                    BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                    (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                    ("Software\Policies\Microsoft\Internet Explorer\Infodelivery\Restrictions", False)
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("NoBrowserSaveWebComplete") Then
                            retInt = regKey.QueryDwordValue("NoBrowserSaveWebComplete")
                            If retInt = 1 Then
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
                        regKey.Close()
                    Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    End If
                Catch ex As Exception
                    TweakName = "No Browser Save Web Complete"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            Case 7
                ' tweakId 92 under the Explorer policies key; 1 means applied.
                table.SetFilter("tweakId = 92")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                Try
                    regKey = _
                    BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                    (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                    ("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("NoToolbarCustomize") Then
                            retInt = regKey.QueryDwordValue("NoToolbarCustomize")
                            If retInt = 1 Then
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
                        regKey.Close()
                    Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    End If
                Catch ex As Exception
                    TweakName = "No Toolbar Customize"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            Case 8
                ' tweakId 93 reads value 1803 under Zones\3. Only the exact number 3 shows
                ' checked; any other stored number shows unchecked.
                table.SetFilter("tweakId = 93")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()
                Try
                    regKey = _
                           BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                           (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                          ("Software\Microsoft\Windows\CurrentVersion\Internet Settings\Zones\3", False)
                    If Not regKey Is Nothing Then
                        If regKey.QueryOnValueExist("1803") Then
                            retInt = regKey.QueryDwordValue("1803")
                            If retInt = 3 Then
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
                        regKey.Close()
                    Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    End If
                Catch ex As Exception
                    TweakName = "Zone Setting - 1803"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try
        End Select

    End Sub
    ''' <summary>
    ''' Writes the checkbox state for tweak pID to the registry. Each case builds a dated backup
    ''' folder and file name and opens the key writable, creating it when OpenSubKey returns
    ''' Nothing. It exports the key to a .reg file only if that file does not exist yet, stores the
    ''' value that AfterSelect reads back as checked or unchecked, and sets the caption to match.
    ''' </summary>
    Private Sub SaveTweaks(ByVal pID As Integer)
        Cursor = Cursors.WaitCursor
        Dim regKey As BlackBytes.Registry.RegistryKey
        Dim retString As String
        ' The outer Try only receives what the per-case Try blocks let through; both paths end
        ' with the default cursor and Save disabled.
        Try
            Select Case pID
                Case 1
                    Try
                        ' Ensures
                        ' StartupPath\archives\TweakRegistryBackups\InternetTweaks\InternetExplorerSecurity\DisableStylesheet\<stamp>
                        ' exists and returns that folder.
                        Dim fDir1 As String = CheckForFolder("DisableStylesheet", "InternetExplorerSecurity")
                        Dim fname1 As String = ReturnFileName(fDir1, "DisableStylesheet")

                        ' Opened writable (True) because SetValue follows.
                        regKey = _
                      BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                      (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                      ("Software\Microsoft\Internet Explorer\Styles", True)
                        ' A key that does not exist yet is created, so the export and SetValue
                        ' below work on the same key object.
                        If regKey Is Nothing = True Then
                            regKey = _
                                BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                                (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).CreateSubKey _
                                ("Software\Microsoft\Internet Explorer\Styles")
                        End If
                        ' The export runs before SetValue, so the .reg file records the key as it
                        ' was before this save. An existing file with the same name is left alone,
                        ' keeping the earlier export.
                        If Not System.IO.File.Exists(fname1) Then
                            regKey.ToBinary(fname1)
                        End If
                        ' Mirrors the read in AfterSelect: checked writes 0 and unchecked writes
                        ' 1, since this value counts as applied at 0.
                        If chkTweak.Checked = True Then
                            regKey.SetValue("Use My Stylesheet", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Uncheck
                        Else
                            regKey.SetValue("Use My Stylesheet", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Check
                        End If
                        ' Close is inside the Try, so it is skipped when an earlier step throws.
                        regKey.Close()
                    Catch ex As Exception
                        TweakName = "Us My Stylesheet"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 2
                    Try
                        ' Backups for this tweak go under the RestrictImportExport folder.
                        Dim fDir2 As String = CheckForFolder("RestrictImportExport", "InternetExplorerSecurity")
                        Dim fname2 As String = ReturnFileName(fDir2, "RestrictImportExport")

                        regKey = _
                        BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                          (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                          ("Software\Policies\Microsoft\Internet Explorer", True)
                        If regKey Is Nothing Then
                            regKey = _
                               BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                               (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).CreateSubKey _
                               ("Software\Policies\Microsoft\Internet Explorer")
                        End If
                        If Not System.IO.File.Exists(fname2) Then
                            regKey.ToBinary(fname2)
                        End If
                        ' Checked writes 1 and unchecked writes 0, matching the read in
                        ' AfterSelect, where 1 means applied.
                        If chkTweak.Checked = True Then
                            regKey.SetValue("DisableImportExportFavorites", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Uncheck
                        Else
                            regKey.SetValue("DisableImportExportFavorites", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Check
                        End If
                        regKey.Close()
                    Catch ex As Exception
                        TweakName = "Disable Import/Export Favorites"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 3
                    Try
                        ' Backups for this tweak go under the DisablePasswordCache folder.
                        Dim fDir3 As String = CheckForFolder("DisablePasswordCache", "InternetExplorerSecurity")
                        Dim fname3 As String = ReturnFileName(fDir3, "DisablePasswordCache")

                        regKey = _
                            BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                            (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                            ("Software\Microsoft\Windows\CurrentVersion\Internet Setting", True)
                        If regKey Is Nothing Then
                            regKey = _
                               BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                               (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).CreateSubKey _
                               ("Software\Microsoft\Windows\CurrentVersion\Internet Settings")
                        End If
                        If Not System.IO.File.Exists(fname3) Then
                            regKey.ToBinary(fname3)
                        End If
                        If chkTweak.Checked = True Then
                            regKey.SetValue("DisablePasswordCaching", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Uncheck
                        Else
                            regKey.SetValue("DisablePasswordCaching", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Check
                        End If
                        regKey.Close()
                    Catch ex As Exception
                        TweakName = "Disable Password Caching"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 4
                    Try
                        ' Backups for this tweak go under the EmptyTempFiles folder.
                        Dim fDir4 As String = CheckForFolder("EmptyTempFiles", "InternetExplorerSecurity")
                        Dim fname4 As String = ReturnFileName(fDir4, "EmptyTempFiles")

                        regKey = _
                        BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                        (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                        ("Software\Microsoft\Windows\CurrentVersion\Internet Settings\Cache", True)
                        If regKey Is Nothing Then
                            regKey = _
                                BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                                (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).CreateSubKey _
                                ("Software\Microsoft\Windows\CurrentVersion\Internet Settings\Cache")
                        End If
                        If Not System.IO.File.Exists(fname4) Then
                            regKey.ToBinary(fname4)
                        End If
                        ' Inverted like Case 1: checked stores Persistent = 0 and unchecked stores
                        ' 1, which AfterSelect reads back the same way.
                        If chkTweak.Checked = True Then
                            regKey.SetValue("Persistent", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Uncheck
                        Else
                            regKey.SetValue("Persistent", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Check
                        End If
                        regKey.Close()
                    Catch ex As Exception
                        TweakName = "Persistent"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 5
                    Try
                        ' Backups for this tweak go under the DisableSecureCache folder.
                        Dim fDir5 As String = CheckForFolder("DisableSecureCache", "InternetExplorerSecurity")
                        Dim fname5 As String = ReturnFileName(fDir5, "DisableSecureCache")

                        regKey = _
                        BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                        (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                        ("Software\Microsoft\Windows\CurrentVersion\Internet Settings", True)
                        If regKey Is Nothing Then
                            regKey = _
                                BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                                (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).CreateSubKey _
                                ("Software\Microsoft\Windows\CurrentVersion\Internet Settings")
                        End If
                        If Not System.IO.File.Exists(fname5) Then
                            regKey.ToBinary(fname5)
                        End If
                        ' Same key as Case 3; only the DisableCachingOfSSLPages value is written,
                        ' 1 when checked and 0 when not.
                        If chkTweak.Checked = True Then
                            regKey.SetValue("DisableCachingOfSSLPages", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Uncheck
                        Else
                            regKey.SetValue("DisableCachingOfSSLPages", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Check
                        End If
                        regKey.Close()
                    Catch ex As Exception
                        TweakName = "Disable Caching SSL Pages"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 6
                    Try
                        ' The folder name passed here and the file name passed on the next line
                        ' are separate strings.
                        Dim fDir6 As String = CheckForFolder("DisableSaveWebPage", "InternetExplorerSecurity")
                        Dim fname6 As String = ReturnFileName(fDir6, "DisableSaeWebPage")

                        regKey = _
                        BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                        (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                        ("Software\Policies\Microsoft\Internet Explorer\Infodelivery\Restrictions", True)
                        If regKey Is Nothing Then
                            regKey = _
                                BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                                (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).CreateSubKey _
                                ("Software\Policies\Microsoft\Internet Explorer\Infodelivery\Restrictions")
                        End If
                        If Not System.IO.File.Exists(fname6) Then
                            regKey.ToBinary(fname6)
                        End If
                        ' Checked stores 1 and unchecked stores 0 under the Restrictions policy
                        ' key.
                        If chkTweak.Checked = True Then
                            regKey.SetValue("NoBrowserSaveWebComplete", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Uncheck
                        Else
                            regKey.SetValue("NoBrowserSaveWebComplete", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Check
                        End If
                        regKey.Close()
                    Catch ex As Exception
                        TweakName = "No Browser Save Web Complete"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 7
                    Try
                        ' Backups for this tweak go under the DisableBarCustomize folder.
                        Dim fDir7 As String = CheckForFolder("DisableBarCustomize", "InternetExplorerSecurity")
                        Dim fname7 As String = ReturnFileName(fDir7, "DisableBarCustomize")

                        regKey = _
                        BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                        (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                        ("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                        If regKey Is Nothing Then
                            regKey = _
                                BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                                (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).CreateSubKey _
                                ("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                        End If
                        If Not System.IO.File.Exists(fname7) Then
                            regKey.ToBinary(fname7)
                        End If
                        ' Checked stores 1 and unchecked stores 0, matching the read where 1 means
                        ' applied.
                        If chkTweak.Checked = True Then
                            regKey.SetValue("NoToolbarCustomize", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Uncheck
                        Else
                            regKey.SetValue("NoToolbarCustomize", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Check
                        End If
                        regKey.Close()
                    Catch ex As Exception
                        TweakName = "No Toolbar Customize"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 8
                    Try
                        Dim fDir8 As String = CheckForFolder("DisableIEDownload", "InternetExplorerSecurity")
                        Dim fname8 As String = ReturnFileName(fDir8, "DisableIEDownload")

                        regKey = _
                        BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                        (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                       ("Software\Microsoft\Windows\CurrentVersion\Internet Settings\Zone\3", True)
                        If regKey Is Nothing Then
                            regKey = _
                                BlackBytes.Registry.RegistryDatabase.OpenBaseKey _
                                (BlackBytes.Registry.RegistryRootKey.HKEY_CURRENT_USER).OpenSubKey _
                                ("Software\Microsoft\Windows\CurrentVersion\Internet Settings\Zone\3")
                        End If
                        If Not System.IO.File.Exists(fname8) Then
                            regKey.ToBinary(fname8)
                        End If
                        If chkTweak.Checked = True Then
                            ' Checked stores 3, which AfterSelect reads back as checked; unchecked
                            ' stores 0, which reads back as unchecked.
                            regKey.SetValue("1803", 3, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Uncheck
                        Else
                            regKey.SetValue("1803", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = Check
                        End If
                        regKey.Close()
                    Catch ex As Exception
                        TweakName = "Zone Setting - 1803"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
            End Select
        Catch ex As Exception
            ' Restores the cursor and disables Save when an exception escapes the Select Case; the
            ' same reset follows below.
            Cursor = Cursors.Default
            btnSave.Enabled = False
        End Try

        ' Runs after every save, successful or not, so the button stays off until chkTweak changes
        ' again.
        Cursor = Cursors.Default
        btnSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves the tweak of the selected node. Note nodes carry their parent's Tag, so saving with a
    ''' note selected writes the same tweak.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' SelectedNode is Nothing when the tree has no selection.
        If tvTweaks.SelectedNode Is Nothing Then Exit Sub
        ' CInt turns the root's Nothing Tag into 0, which matches no case in SaveTweaks, so
        ' nothing is written.
        Dim pID As Integer = CInt(tvTweaks.SelectedNode.Tag)
        SaveTweaks(pID)
    End Sub
    ''' <summary>
    ''' Ensures each level of the backup path exists and returns a folder named by the date stamp.
    ''' For example, whichPage InternetExplorerSecurity and whichTweak EmptyTempFiles give
    ''' StartupPath\archives\TweakRegistryBackups\InternetTweaks\InternetExplorerSecurity\EmptyTempFiles\&lt;stamp&gt;.
    ''' Levels that already exist are reused.
    ''' </summary>
    Private Function CheckForFolder(ByVal whichTweak As String, ByVal whichPage As String) As String

        ' Each level is checked and created in turn, from the archives root down.
        If Not System.IO.Directory.Exists(Application.StartupPath & "\archives") Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\archives")
        End If
        If Not System.IO.Directory.Exists(Application.StartupPath & "\archives\TweakRegistryBackups") Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\archives\TweakRegistryBackups")
        End If

        ' The InternetTweaks level is fixed here; the page and tweak levels come from the
        ' arguments.
        Dim fpath As String = Application.StartupPath & "\archives\TweakRegistryBackups\InternetTweaks"
        If Not System.IO.Directory.Exists(fpath) Then
            System.IO.Directory.CreateDirectory(fpath)
        End If
        Dim pagePath As String = fpath & "\" & whichPage
        If System.IO.Directory.Exists(pagePath) = False Then
            System.IO.Directory.CreateDirectory(pagePath)
        End If
        Dim tpath As String = pagePath & "\" & whichTweak
        If System.IO.Directory.Exists(tpath) = False Then
            System.IO.Directory.CreateDirectory(tpath)
        End If
        ' The stamp from BossFunctions is used verbatim as a folder name, so it must contain only
        ' characters valid in a path.
        Dim ft As String = Boss.BossFunctions.FileDateStamp()
        Dim newPath As String = tpath & "\" & ft
        If Not System.IO.Directory.Exists(newPath) Then
            System.IO.Directory.CreateDirectory(newPath)
        End If
        ' The returned folder is where ReturnFileName places the .reg backup.
        Return newPath
    End Function
    ''' <summary>
    ''' Builds regBackup_&lt;whichTweak&gt;_&lt;stamp&gt;.reg inside tweakPath. The stamp is
    ''' requested here separately from the one CheckForFolder used for the folder name.
    ''' </summary>
    Private Function ReturnFileName(ByVal tweakPath As String, ByVal whichTweak As String) As String
        Return tweakPath & "\regBackup_" & whichTweak & "_" & Boss.BossFunctions.FileDateStamp & ".reg"
    End Function
#End Region

End Class
