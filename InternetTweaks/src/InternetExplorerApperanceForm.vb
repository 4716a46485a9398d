' Presents a page of Internet Explorer appearance tweaks as a tree, shows the chosen tweak's
' description and current registry state, and writes a new state back when Save is pressed. Load
' connects to the tweakInfo VistaDB file and builds the tree. Each tweak node's Tag holds a number
' that both tvTweaks_AfterSelect and SaveTweaks switch on, so their Select Case blocks and the
' tree must agree on those numbers. A selection fills chkTweak or beText from the registry and
' then turns Save off, and only a later edit turns it back on through the change handlers. Before
' writing, each saving branch asks CheckForFolder and ReturnFileName for a backup path and passes
' it to the key's ToBinary when that file is not there yet.
Imports System.io
Imports VistaDB
Imports DevExpress.XtraEditors
Public Class InternetExplorerApperanceForm
    Inherits BossMisc.PluginPageForm

    Dim err As Boss.CustomErrorForm
    ''' <summary>
    ''' Becomes True only after BuildTree has finished in Load. Until then chkTweak_CheckedChanged
    ''' returns at once, so setting up the form cannot switch Save on. After loading, the Checked
    ''' assignments made by the selection handler do reach that handler, which is why
    ''' tvTweaks_AfterSelect turns Save off again as its last step.
    ''' </summary>
    Dim isLoaded As Boolean = False
    ''' <summary>
    ''' Connected once in Load and kept for the life of the form. table is built on it once, and
    ''' each tree selection opens it, filters it to one row, reads the description and closes it
    ''' again.
    ''' </summary>
    Dim db As VistaDBDatabase
    Dim table As VistaDBTable

    ''' <summary>
    ''' Captions the selection handler gives chkTweak from the registry value it reads: Uncheck when
    ''' the setting reads as on, Check when it reads as off or is absent. After a save, SaveTweaks
    ''' replaces them with its own "Enable/Disable this tweak" texts until the next selection.
    ''' </summary>
    Const Uncheck As String = "Uncheck to disable"
    Const Check As String = "Check to enable"
    Const Create As String = "Check to enable"


    ''' <summary>
    ''' Load builds OpenErrMsg and SaveErrMsg while TweakName is still empty, so both end with "for:
    ''' " and carry no name. Each Catch sets TweakName and then appends it, giving, for example,
    ''' "...trying to access the registry setting for: Show Full URL" when reading Show_FullURL
    ''' fails.
    ''' </summary>
    Dim TweakName As String = ""
    Dim OpenErrMsg As String = ""
    Dim SaveErrMsg As String = ""


    ''' <summary>
    ''' Fixed answers to the base page's overridable properties: the title, the ID string and the
    ''' section name under which this page is listed.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Internet Explorer - Appearance"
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

    ''' <summary>
    ''' Load calls this before it opens the database. The body holds no statements, so the call
    ''' changes nothing.
    ''' </summary>
    Private Sub LoadHelp()

    End Sub

    ''' <summary>
    ''' Fills tvTweaks with one root node and twelve tweak nodes, each with one or two note
    ''' children. It drives the status bar meanwhile: pBar's Maximum is set to 12 and barProgress
    ''' gains one step per tweak, so the twelve steps end at that Maximum. At the end the method
    ''' expands the tree, selects the root and puts the status bar back to its idle state.
    ''' </summary>
    Private Sub BuildTree()
        Dim tn As TreeNode
        Dim tn1 As TreeNode

        'add root node
        statusInfo.ImageIndex = 4
        statusInfo.Caption = "Loading available tweaks."
        pBar.Maximum = 12
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        ' Lets the status bar repaint during the build. The same call also processes any other
        ' queued messages at this point.
        Application.DoEvents()

        tn = New TreeNode
        tn.Text = "Internet Explorer - Appearances"
        ' The root is the only node with no Tag. tvTweaks_AfterSelect treats a Nothing Tag as "no
        ' tweak" and hides the checkbox, text panel and Save button.
        tn.Tag = Nothing    'set tage to nothing so we know not to mess with it
        tn.ImageIndex = 0
        tn.SelectedImageIndex = 0
        tvTweaks.Nodes.Add(tn)

        'add change windows update text to root node
        tn = New TreeNode
        ' Every tweak below is added in the same shape: a child of the root with image 2 (image 1
        ' while selected) and its number in Tag, plus navy note nodes with image 3 that carry the
        ' same Tag. Because a note has its parent's Tag, selecting the note loads and saves the
        ' same tweak as the parent.
        tn.Text = "Change Windows Update Text"
        tn.Tag = 1
        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)
        tn1 = New TreeNode
        ' Each note node gets its own regular 9-point Arial font and navy color, which sets it
        ' apart from the tweak names above it.
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All versions of Windows"
        tn1.Tag = 1
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        ' One step per tweak. After the twelfth tweak the value reaches the Maximum of 12 set at
        ' the top of this method.
        barProgress.EditValue += 1
        Application.DoEvents()


        'add show shortcut ICO on IE shortcuts to root node
        tn = New TreeNode
        tn.Text = "Show Shortcut To on IE links"
        tn.Tag = 2
        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)
        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All versions of Windows"
        tn1.Tag = 2
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()


        'add lock IE toolbars to root node
        tn = New TreeNode
        tn.Text = "Lock IE toolbars"
        tn.Tag = 3
        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)
        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All versions of Windows"
        tn1.Tag = 3
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()


        'add disable IE splash screen
        tn = New TreeNode
        tn.Text = "Disable IE splash screen"
        ' The numbering goes from 3 to 6 here. No node built in this method carries Tag 4 or Tag
        ' 5, although both numbers appear as Cases in the handlers below.
        tn.Tag = 6
        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)
        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All versions of Windows"
        tn1.Tag = 6
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()


        'add user personalized Favorites menu
        tn = New TreeNode
        tn.Text = "Use personalized Favorites menu"
        tn.Tag = 7
        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)
        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All versions of Windows"
        tn1.Tag = 7
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()


        'add disable go button
        tn = New TreeNode
        tn.Text = "Disable Go button"
        tn.Tag = 8
        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)
        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All versions of Windows"
        tn1.Tag = 8
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()


        'add change ie window text
        tn = New TreeNode
        tn.Text = "Change IE window title"
        tn.Tag = 9
        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)
        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All versions of Windows"
        tn1.Tag = 9
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()

        'add show friendly http message
        tn = New TreeNode
        tn.Text = "Show friendly HTTP error message"
        tn.Tag = 10
        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)
        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All versions of Windows"
        tn1.Tag = 10
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()

        'add disable expanding ie menus
        tn = New TreeNode
        tn.Text = "Disable expanding IE new menu"
        tn.Tag = 11
        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)
        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All versions of Windows"
        tn1.Tag = 11
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()

        'add auto resize images
        tn = New TreeNode
        tn.Text = "Auto resize images in IE"
        tn.Tag = 12
        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)
        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All versions of Windows"
        tn1.Tag = 12
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()


        'add smooth scroll to IE
        tn = New TreeNode
        tn.Text = "Use smooth scrolling in IE"
        tn.Tag = 13
        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)
        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All versions of Windows"
        tn1.Tag = 13
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        ' This tweak gets a second note stating its version requirement. The note shares Tag 13,
        ' so selecting it behaves like selecting the tweak itself.
        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "Requires Internet Explorer 5.0 or greater"
        tn1.Tag = 13
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()

        'add expand add to favorites dialog
        tn = New TreeNode
        tn.Text = "Show expanded Add To Favorites dialog"
        tn.Tag = 14
        tn.ImageIndex = 2
        tn.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tn)
        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "All versions of Windows"
        tn1.Tag = 14
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        tn1 = New TreeNode
        tn1.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tn1.ForeColor = Color.Navy
        tn1.Text = "Requires Internet Explorer 5.0 or greater"
        tn1.Tag = 14
        tn1.ImageIndex = 3
        tn1.SelectedImageIndex = 3
        tn.Nodes.Add(tn1)
        barProgress.EditValue += 1
        Application.DoEvents()

        ' Expanding shows every note. Selecting the root raises AfterSelect with a Nothing Tag
        ' while isLoaded is still False, so the editors start hidden and nothing is enabled.
        tvTweaks.ExpandAll()
        tvTweaks.SelectedNode = tvTweaks.Nodes(0) 'set the selected node

        ' Puts the status bar back to idle: no icon, no caption, pBar's Maximum back to 100, and
        ' barProgress reset and hidden.
        statusInfo.ImageIndex = -1
        statusInfo.Caption = ""
        pBar.Maximum = 100
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    End Sub

    ''' <summary>
    ''' Prepares the page in order: wait cursor and status, then the database, then the error texts,
    ''' then the tree. isLoaded is set only after the tree is built. The database steps come before
    ''' the Try, so an exception there leaves Load before the Finally that clears the status and
    ''' resets the cursor.
    ''' </summary>
    Private Sub InternetExplorerApperanceForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Cursor = Cursors.WaitCursor  'set the cursor
        statusInfo.ImageIndex = 0
        statusInfo.Caption = "Loading available tweak information.."
        Application.DoEvents()

        'load the help
        LoadHelp()


        'open the connection to the database
        db = New VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
        db.Connect()
        ' This single table object is shared by every selection. tvTweaks_AfterSelect calls Open,
        ' First and SetFilter on it each time, then Close once it has read the memo.
        table = New VistaDBTable(db, "tweakInfo")


        ' TweakName is empty at this point, so these texts end with "for: ". The Catch blocks add
        ' the tweak name each time they show one.
        OpenErrMsg = "There has been an error trying to access the registry setting for: " & TweakName
        SaveErrMsg = "There has been an error trying to save the new registry setting for: " & TweakName
        ' An exception from BuildTree reaches the empty Catch and skips the next two statements.
        ' isLoaded then stays False, so check changes never enable Save on this page.
        Try

            BuildTree()

            ' Set after BuildTree so that the root selection made inside BuildTree runs while the
            ' flag is still False.
            isLoaded = True

            meInfo.Text = "This page of tweaks will let fine tune the appearance of Internet Explorer where possible."
        Catch ex As Exception


        Finally
            ' Runs whether the tree was built or not, and clears the status icon and caption that
            ' this handler set at its start.
            statusInfo.ImageIndex = -1
            statusInfo.Caption = ""
            Cursor = Cursors.Default  'set the cursor to normal
        End Try
    End Sub

    ''' <summary>
    ''' Shows the selected tweak. A node without a Tag hides the editors. For any other node it
    ''' first puts chkTweak and Save into a disabled starting state, then opens the table, and the
    ''' Case for the Tag filters to one tweakId row, shows its "tweak" memo and closes the table.
    ''' The Case then reads the registry value and sets either chkTweak (on/off tweaks) or pText
    ''' with beText (text tweaks). The tweakId in each Case is the Tag plus 71; for example, Tag 9
    ''' filters on tweakId = 80.
    ''' </summary>
    Private Sub tvTweaks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect

        'call into check registry values
        'Set up a registry object
        Dim rKey As BlackBytes.Registry.RegistryKey
        ' Holds the DWORD read by the numeric on/off tweaks. Zero means off, and any other value
        ' means on.
        Dim i As Integer

        ' Only the root node has no Tag, so only a root selection reaches this branch.
        If e.Node.Tag Is Nothing Then
            'do nothing
            pnlText.Visible = False
            chkTweak.Visible = False
            btnSave.Visible = False
            meInfo.Text = ""

            Exit Sub
        End If

        ' The starting state before any registry read: unchecked, disabled, Check caption, text
        ' panel hidden. A read that fails before reaching an "Enabled = True" line leaves the box
        ' disabled, so a value that could not be read cannot be toggled and saved.
        chkTweak.Checked = False
        chkTweak.Enabled = False
        chkTweak.Text = Check
        chkTweak.Visible = True
        pnlText.Visible = False
        btnSave.Enabled = False
        btnSave.Visible = True
        meInfo.Text = ""

        ' Open and First run before the Case applies its filter. Every listed Case closes the
        ' table right after reading its memo, before the registry is touched.
        table.Open()
        table.First()


        'display tweak information
        Select Case CInt(e.Node.Tag)
            Case 1  'change windows update text
                table.SetFilter("tweakId = 72")
                ' Reads the "tweak" memo field of the row that the filter just above leaves
                ' current.
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                ' pnlText.Visible was set to False at the top of this handler, so this test is
                ' False and the Else branch always lays out the panel for typing.
                If pnlText.Visible Then
                    'do nothing
                Else
                    ' The editor's first button is hidden for typed text. Only the bitmap tweak
                    ' (Tag 4) shows it, and pressing it runs beText_ButtonClick's file dialog.
                    beText.Properties.Buttons(0).Visible = False
                    chkTweak.Visible = False
                    lText.Text = "Enter Text:"
                    pnlText.Visible = True
                End If


                Try
                    ' A policy value under the current user's key. If the key is missing, the text
                    ' box is cleared and Save later creates the key.
                    rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Policies\Microsoft\Internet Explorer", False)
                    If rKey Is Nothing Then 'registry key is not created
                        beText.Text = ""
                    Else
                        'check to see if the regkey is already created
                        If rKey.QueryOnValueExist("Windows Update Menu Text") Then
                            Dim Data As String = rKey.QueryStringValue("Windows Update Menu Text")
                            ' The tooltip is set only when the value already exists.
                            beText.ToolTip = "Enter the title text you want to use."
                            If Data = "" Then
                                'do nothing, since this is an actually string, not a value = ""
                            Else
                                beText.Text = Data
                            End If
                        Else
                            beText.Text = ""
                        End If
                        rKey.Close()
                    End If

                Catch ex As Exception
                    TweakName = "Windows Update Menu Text"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            ' Every numeric on/off tweak (Tags 2, 3, 6, 11, 13, 14) follows this pattern. A
            ' missing key, a missing value or a DWORD of 0 leaves the box unchecked with the Check
            ' caption. Any other DWORD checks it with the Uncheck caption. In every one of these
            ' outcomes the box ends enabled. For example, Show_FullURL = 1 shows a checked box
            ' captioned "Uncheck to disable".
            Case 2  'show full url
                table.SetFilter("tweakId = 73")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                'ok, time to check for the value..
                Try

                    rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer", False)
                    If rKey Is Nothing Then 'registry key is not created
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    Else
                        'check to see if the regkey is already created
                        If rKey.QueryOnValueExist("Show_FullURL") Then
                            i = rKey.QueryDwordValue("Show_FullURL")
                            If i = 0 Then
                                chkTweak.Enabled = True
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                            Else
                                chkTweak.Enabled = True
                                chkTweak.Checked = True
                                chkTweak.Text = Uncheck
                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        rKey.Close()
                    End If
                Catch ex As Exception
                    TweakName = "Show Full URL"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            ' Same pattern as Tag 2, but for the Locked DWORD in the Toolbar key.
            Case 3      'toolbars locked
                table.SetFilter("tweakId = 74")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Try
                    rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Toolbar", False)
                    If rKey Is Nothing Then 'registry key is not created
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    Else
                        'check to see if the regkey is already created
                        If rKey.QueryOnValueExist("Locked") Then
                            i = rKey.QueryDwordValue("Locked")
                            If i = 0 Then
                                chkTweak.Text = Check
                                chkTweak.Checked = False
                                chkTweak.Enabled = True

                            Else
                                chkTweak.Text = Uncheck
                                chkTweak.Checked = True
                                chkTweak.Enabled = True

                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        rKey.Close()
                    End If

                Catch ex As Exception
                    TweakName = "Lock Toolbar"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try
            ' Shows a bitmap path for the toolbar background. The panel is set up with the file
            ' button visible and chkTweak hidden, and the stored path is then read into beText.
            Case 4      'ie toolbar bitmap
                table.SetFilter("tweakId = 75")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                If pnlText.Visible Then
                    'do nothing
                Else
                    lText.Text = "Select File:"
                    chkTweak.Visible = False
                    beText.Properties.Buttons(0).Visible = True
                    pnlText.Visible = True
                End If
                Try
                    rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Toolbar", False)
                    If rKey Is Nothing Then 'registry key is not created
                        beText.Text = ""
                    Else
                        'check to see if the regkey is already created
                        If rKey.QueryOnValueExist("BackBitmap") Or rKey.QueryOnValueExist("BackBitmapIE5") Then
                            'for IE<5
                            If rKey.QueryOnValueExist("BackBitmapIE5") Then
                                Dim Data As String = rKey.QueryStringValue("BackBitmapIE5")
                                beText.Text = Data
                                beText.Enabled = False
                            ElseIf rKey.QueryOnValueExist("BackBitmap") Then
                                Dim Data As String = rKey.QueryStringValue("BackBitmap")
                                beText.Text = Data
                                beText.Enabled = False
                            End If
                        Else
                            beText.Text = ""
                        End If
                        rKey.Close()
                    End If

                Catch ex As Exception
                    TweakName = "Toolbar Bitmap"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            ' This tweak reads a policy under LocalMachine rather than CurrentUser. SaveTweaks
            ' writes to the same LocalMachine key for Tag 6.
            Case 6      'no splash
                table.SetFilter("tweakId = 77")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Try
                    ''HKLM\SOFTWARE\Policies\Microsoft\Internet Explorer\Infodelivery\Restrictions
                    rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Policies\Microsoft\Internet Explorer\Infodelivery\Restrictions", False)
                    If rKey Is Nothing Then 'registry key is not created    
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    Else
                        'check to see if the regkey is already created
                        If rKey.QueryOnValueExist("NoSplash") Then
                            i = rKey.QueryDwordValue("NoSplash")
                            If i = 0 Then
                                chkTweak.Text = Check
                                chkTweak.Checked = False
                                chkTweak.Enabled = True
                            Else
                                chkTweak.Text = Uncheck
                                chkTweak.Checked = True
                                chkTweak.Enabled = True
                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        rKey.Close()
                    End If
                Catch ex As Exception
                    TweakName = "No Splash Screen"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            ' A string flag. After ToLower, only "yes" counts as on, so "YES" or "Yes" checks the
            ' box, while "no", an empty string or any other text leaves it unchecked. SaveTweaks
            ' writes "YES" or "NO" for this value.
            Case 7  'favorites intellimenus
                table.SetFilter("tweakId = 78")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Try
                    rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Main", False)
                    If rKey Is Nothing Then 'registry key is not created
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    Else
                        'check to see if the regkey is already created
                        If rKey.QueryOnValueExist("FavIntelliMenus") Then
                            Dim Data As String = rKey.QueryStringValue("FavIntelliMenus")
                            If Data.ToLower = "yes" Then
                                chkTweak.Text = Uncheck
                                chkTweak.Checked = True
                                chkTweak.Enabled = True
                            Else
                                chkTweak.Text = Check
                                chkTweak.Checked = False
                                chkTweak.Enabled = True
                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        rKey.Close()
                    End If
                Catch ex As Exception
                    TweakName = "Favorites IntelliMenus"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            ' This flag is inverted: the box is checked when ShowGoButton is "no" in any letter
            ' case, which matches SaveTweaks writing "no" for a checked box. Any other text,
            ' including "yes", shows it unchecked.
            Case 8  'show go button
                table.SetFilter("tweakId = 79")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Try
                    rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Main", False)
                    If rKey Is Nothing Then 'registry key is not created
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    Else
                        'check to see if the regkey is already created
                        If rKey.QueryOnValueExist("ShowGoButton") Then
                            Dim Data As String = rKey.QueryStringValue("ShowGoButton")
                            If Data.ToLower = "no" Then
                                chkTweak.Text = Uncheck
                                chkTweak.Checked = True
                                chkTweak.Enabled = True
                            Else    'if data = 'yes'
                                chkTweak.Text = Check
                                chkTweak.Checked = False
                                chkTweak.Enabled = True
                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        rKey.Close()
                    End If
                Catch ex As Exception
                    TweakName = "Show Go Button"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            ' Free-text title. A missing key or value clears beText. SaveTweaks deletes the value
            ' when the text is empty, so an empty box and a missing value stand for the same
            ' state.
            Case 9   'change ie window text
                table.SetFilter("tweakId = 80")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                If beText.Visible Then
                    'do nothing
                Else
                    beText.Properties.Buttons(0).Visible = False
                    lText.Text = "Enter Title:"
                    pnlText.Visible = True
                    chkTweak.Visible = False
                End If

                Try
                    rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Main", False)
                    If rKey Is Nothing Then 'registry key is not created
                        beText.Text = ""
                    Else
                        'check to see if the regkey is already created
                        If rKey.QueryOnValueExist("WindowTitle") Then
                            Dim Data As String = rKey.QueryStringValue("WindowTitle")
                            beText.Text = Data
                        Else
                            beText.Text = ""
                        End If
                        rKey.Close()
                    End If
                Catch ex As Exception
                    TweakName = "Windows Title"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            ' String flag with the same yes/other rule as Tag 7. The value name contains spaces
            ' and must match exactly in both the read and the write.
            Case 10  'friendly http error messages
                table.SetFilter("tweakId = 81")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Try
                    rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Main", False)
                    If rKey Is Nothing Then 'registry key is not created
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    Else
                        'check to see if the regkey is already created
                        If rKey.QueryOnValueExist("Friendly http errors") Then
                            Dim Data As String = rKey.QueryStringValue("Friendly http errors")
                            If Data.ToLower = "yes" Then
                                chkTweak.Text = Uncheck
                                chkTweak.Checked = True
                                chkTweak.Enabled = True
                            Else
                                chkTweak.Text = Check
                                chkTweak.Checked = False
                                chkTweak.Enabled = True
                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        rKey.Close()
                    End If
                Catch ex As Exception
                    TweakName = "Friendly HTTP Errors"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            ' DWORD flag that lives under the Explorer policies key rather than the Internet
            ' Explorer key. Save creates that key if it is missing.
            Case 11 'disable expandind ie menus
                table.SetFilter("tweakId = 82")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Try
                    rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                    If rKey Is Nothing Then 'registry key is not created
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    Else
                        'check to see if the regkey is already created
                        If rKey.QueryOnValueExist("NoExpandedNewMenu") Then
                            i = rKey.QueryDwordValue("NoExpandedNewMenu")
                            If i = 0 Then
                                chkTweak.Text = Check
                                chkTweak.Checked = False
                                chkTweak.Enabled = True

                            Else
                                chkTweak.Text = Uncheck
                                chkTweak.Checked = True
                                chkTweak.Enabled = True

                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If

                        rKey.Close()
                    End If

                Catch ex As Exception
                    TweakName = "No Expanded New Menu"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            ' String flag. SaveTweaks writes "Yes" or "No", and ToLower turns the stored "Yes"
            ' into "yes" so it reads back as checked.
            Case 12 'auto resize images
                table.SetFilter("tweakId = 83")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Try
                    rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Main", False)
                    If rKey Is Nothing Then 'registry key is not created
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True
                    Else
                        'check to see if the regkey is already created
                        If rKey.QueryOnValueExist("Enable AutoImageResize") Then
                            Dim Data As String = rKey.QueryStringValue("Enable AutoImageResize")
                            If Data.ToLower = "yes" Then
                                chkTweak.Text = Uncheck
                                chkTweak.Checked = True
                                chkTweak.Enabled = True
                            Else    'if data = 'no'
                                chkTweak.Text = Check
                                chkTweak.Checked = False
                                chkTweak.Enabled = True
                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        rKey.Close()
                    End If
                Catch ex As Exception
                    TweakName = "Enable Auto Image Resize"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            ' DWORD flag under the Main key. A missing value is treated the same as 0.
            Case 13  'smooth scroll
                table.SetFilter("tweakId = 84")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Try
                    rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Main", False)
                    If rKey Is Nothing Then 'registry key is not created
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True

                    Else
                        'check to see if the regkey is already created
                        If rKey.QueryOnValueExist("SmoothScroll") Then
                            i = rKey.QueryDwordValue("SmoothScroll")
                            If i = 0 Then
                                chkTweak.Text = Check
                                chkTweak.Checked = False
                                chkTweak.Enabled = True

                            Else

                                chkTweak.Text = Uncheck
                                chkTweak.Checked = True
                                chkTweak.Enabled = True

                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        rKey.Close()
                    End If
                Catch ex As Exception
                    TweakName = "Smooth Scroll"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try

            ' DWORD flag under the Main key, read with the same zero/nonzero rule as Tag 13.
            Case 14  'expand add to favorites dialog
                table.SetFilter("tweakId = 85")
                meInfo.Text = table.GetMemo("tweak")
                table.Close()

                Try
                    rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Main", False)
                    If rKey Is Nothing Then 'registry key is not created
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                        chkTweak.Enabled = True

                    Else
                        'check to see if the regkey is already created
                        If rKey.QueryOnValueExist("AddToFavoritesExpanded") Then
                            i = rKey.QueryDwordValue("AddToFavoritesExpanded")
                            If i = 0 Then
                                chkTweak.Text = Check
                                chkTweak.Checked = False
                                chkTweak.Enabled = True

                            Else

                                chkTweak.Text = Uncheck
                                chkTweak.Checked = True
                                chkTweak.Enabled = True

                            End If
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                        rKey.Close()
                    End If
                Catch ex As Exception
                    TweakName = "Expanded Add To Favorites"
                    meInfo.Text = OpenErrMsg & TweakName
                End Try
        End Select

        ' The Checked and Text assignments above fire chkTweak_CheckedChanged and
        ' beText_TextChanged, and those can enable Save. Turning it off last makes every selection
        ' start with Save disabled until the user changes something.
        btnSave.Enabled = False

    End Sub

    ''' <summary>
    ''' Turns on editing after a user change. Nothing happens while isLoaded is False. For Tag 1 a
    ''' change re-enables beText rather than Save. Every other Tag enables Save, and SaveTweaks then
    ''' reads Checked to choose the value it writes.
    ''' </summary>
    Private Sub chkTweak_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTweak.CheckedChanged
        If Not isLoaded Then Exit Sub
        Dim selTag As Integer = CInt(tvTweaks.SelectedNode.Tag)
        'enable the save button
        Select Case selTag
            Case 1
                If beText.Enabled = False Then
                    beText.Enabled = True
                End If
            Case Else
                If btnSave.Enabled = False Then btnSave.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Any change to beText enables Save. That includes a change made by code, such as the path set
    ''' by the file dialog or text loaded in AfterSelect; in the AfterSelect case, that handler
    ''' turns Save off again at its end.
    ''' </summary>
    Private Sub beText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles beText.TextChanged
        If btnSave.Enabled = False Then btnSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Takes the Tag of the current node and saves that tweak. For the root, CInt(Nothing) gives 0,
    ''' which matches no Case in SaveTweaks, so nothing is written.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As system.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'save the tweak
        If tvTweaks.SelectedNode Is Nothing Then
            Exit Sub
        End If

        Dim selTag As Integer = CInt(tvTweaks.SelectedNode.Tag)

        ' Set the cursor to an hourglass.
        SaveTweaks(selTag)

    End Sub

    ''' <summary>
    ''' Writes one tweak, chosen by pID, which must be a tree Tag. Each saving branch runs the same
    ''' steps: get a backup file path (creating folders on the way), open the key for writing, hand
    ''' the key to ToBinary when that backup file does not exist yet, write the value taken from
    ''' chkTweak or beText, then close the key. A failure inside a branch shows SaveErrMsg plus the
    ''' tweak name in meInfo. Both the normal and the exception path end with the default cursor and
    ''' Save disabled.
    ''' </summary>
    Private Sub SaveTweaks(ByVal pID As Integer)
        Cursor = Cursors.WaitCursor  'set the cursor


        Dim rKey As BlackBytes.Registry.RegistryKey
        Dim fileName As String

        Try
            Select Case pID
                Case 1  'change windows update text
                    Try
                        ' CheckForFolder runs first, so a folder that cannot be created raises
                        ' before any key is opened and the Catch below reports the save error.
                        ' Example path:
                        ' <startup>\archives\TweakRegistryBackups\InternetTweaks\InternetExplorerAppearance\ChangeUpdateText\<stamp>\regBackup_ChangeUpdateText_<stamp>.reg.
                        fileName = ReturnFileName(CheckForFolder("ChangeUpdateText", "InternetExplorerAppearance"), "ChangeUpdateText")

                        ' Opened writable, and created first when it does not exist yet, as the
                        ' read side shows an empty text then.
                        rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Policies\Microsoft\Internet Explorer", True)
                        If rKey Is Nothing Then
                            rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).CreateSubKey("Software\Policies\Microsoft\Internet Explorer")
                        End If
                        ' The backup is made only when no file exists at this path. Later saves
                        ' that get the same stamp keep the first file, which holds the key as it
                        ' was before the first change.
                        If Not File.Exists(fileName) Then
                            rKey.ToBinary(fileName)
                        End If

                        ' For Tag 1, AfterSelect hides chkTweak and sets it unchecked, so this
                        ' test is normally False and the else branch writes the text typed in
                        ' beText.
                        If chkTweak.Checked Then
                            rKey.SetValue("Windows Update Menu Text", "")
                        Else
                            rKey.SetValue("Windows Update Menu Text", beText.Text)

                        End If
                        rKey.Close()


                    Catch ex As Exception
                        TweakName = "Windows Update Menu Text"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                ' This branch has no CreateSubKey fallback, unlike Tags 1, 6 and 11. A missing key
                ' leaves rKey as Nothing, the next call on it throws, and the Catch below shows
                ' the save error.
                Case 2  'show full url
                    'Show_FullURL - 0=false, 1=true

                    Try
                        fileName = ReturnFileName(CheckForFolder("Show_FullURL", "InternetExplorerAppearance"), "Show_FullURL")

                        rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer", True)
                        If Not File.Exists(fileName) Then
                            rKey.ToBinary(fileName)
                        End If

                        If chkTweak.Checked Then
                            rKey.SetValue("Show_FullURL", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            ' After a save the caption changes to these texts. The next tree
                            ' selection puts back the Check or Uncheck caption.
                            chkTweak.Text = "Disable this tweak"
                        Else
                            rKey.SetValue("Show_FullURL", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = "Enable this tweak"

                        End If
                        rKey.Close()
                    Catch ex As Exception
                        TweakName = "Show Full URL"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 3  'lock toolbars
                    Try
                        fileName = ReturnFileName(CheckForFolder("Locked", "InternetExplorerAppearance"), "Locked")

                        rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Toolbar", True)
                        If Not File.Exists(fileName) Then
                            rKey.ToBinary(fileName)
                        End If

                        If chkTweak.Checked Then
                            rKey.SetValue("Locked", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = "Disable this tweak"
                        Else
                            rKey.SetValue("Locked", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = "Enable this tweak"

                        End If
                        rKey.Close()
                    Catch ex As Exception
                        TweakName = "Locked Toolbars"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 4      'ie toolbar bitmap

                Case 5      'explorer small icons

                ' Writes under LocalMachine, as the read side does, and creates the policy key
                ' when it is missing. The Catch below reports any failure to open, create or write
                ' this key.
                Case 6  'no splash screen
                    'HKLM\SOFTWARE\Policies\Microsoft\Internet Explorer\Infodelivery\Restrictions
                    Try
                        fileName = ReturnFileName(CheckForFolder("NoSplash", "InternetExplorerAppearance"), "NoSplash")

                        rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SOFTWARE\Policies\Microsoft\Internet Explorer\Infodelivery\Restrictions", True)
                        If rKey Is Nothing Then
                            rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).CreateSubKey("SOFTWARE\Policies\Microsoft\Internet Explorer\Infodelivery\Restrictions")
                        End If
                        If Not File.Exists(fileName) Then
                            rKey.ToBinary(fileName)
                        End If

                        If chkTweak.Checked Then
                            rKey.SetValue("NoSplash", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = "Disable this tweak"
                        Else
                            rKey.SetValue("NoSplash", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = "Enable this tweak"

                        End If
                        rKey.Close()

                    Catch ex As Exception
                        TweakName = "No Splash Screen"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                ' Writes uppercase "YES" or "NO". The read side lowercases the value before it
                ' compares, so "YES" shows as checked.
                Case 7  'favorites intellimenus
                    Try
                        fileName = ReturnFileName(CheckForFolder("FavIntelliMenus", "InternetExplorerAppearance"), "FavIntelliMenus")

                        rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Main", True)
                        If Not File.Exists(fileName) Then
                            rKey.ToBinary(fileName)
                        End If

                        If chkTweak.Checked Then
                            rKey.SetValue("FavIntelliMenus", "YES", BlackBytes.Registry.RegistryValueType.REG_SZ)
                            chkTweak.Text = "Disable this tweak"
                        Else
                            rKey.SetValue("FavIntelliMenus", "NO", BlackBytes.Registry.RegistryValueType.REG_SZ)
                            chkTweak.Text = "Enable this tweak"

                        End If
                        rKey.Close()
                    Catch ex As Exception
                        TweakName = "Favorites IntelliMenu"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                ' Inverted on purpose to match the read side: a checked box stores "no" and an
                ' unchecked box stores "yes".
                Case 8  'show go button
                    Try
                        fileName = ReturnFileName(CheckForFolder("ShowGoButton", "InternetExplorerAppeance"), "ShowGoButton")

                        rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Main", True)
                        If Not File.Exists(fileName) Then
                            rKey.ToBinary(fileName)
                        End If

                        If chkTweak.Checked Then
                            rKey.SetValue("ShowGoButton", "no", BlackBytes.Registry.RegistryValueType.REG_SZ)
                            chkTweak.Text = "Disable this tweak"
                        Else
                            rKey.SetValue("ShowGoButton", "yes", BlackBytes.Registry.RegistryValueType.REG_SZ)
                            chkTweak.Text = "Enable this tweak"

                        End If
                        rKey.Close()
                    Catch ex As Exception
                        TweakName = "Show Go Button"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                ' Uses only beText. chkTweak is hidden for this tweak and plays no part here.
                Case 9  'change ie window text
                    Try
                        fileName = ReturnFileName(CheckForFolder("IEWindowText", "InternetExplorerAppearance"), "IEWindowText")

                        rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Main", True)
                        If Not File.Exists(fileName) Then
                            rKey.ToBinary(fileName)
                        End If

                        ' The typed title is written. An empty title removes the WindowTitle
                        ' value instead of storing an empty string.
                        If beText.Text <> "" Then
                            rKey.SetValue("WindowTitle", beText.Text, BlackBytes.Registry.RegistryValueType.REG_SZ)
                        Else
                            rKey.DeleteValue("WindowTitle")
                        End If
                        rKey.Close()
                    Catch ex As Exception
                        TweakName = "IE Window Text"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try


                ' Same YES/NO string scheme as Tag 7, written to the value name with spaces that
                ' the read side queries.
                Case 10  'friendly http error messages
                    Try
                        fileName = ReturnFileName(CheckForFolder("FriendlyHttpErrors", "InternetExplorerAppearance"), "FriendlyHttpErrors")

                        rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Main", True)
                        If Not File.Exists(fileName) Then
                            rKey.ToBinary(fileName)
                        End If

                        If chkTweak.Checked Then
                            rKey.SetValue("Friendly http errors", "YES", BlackBytes.Registry.RegistryValueType.REG_SZ)
                            chkTweak.Text = "Disable this tweak"
                        Else
                            rKey.SetValue("Friendly http errors", "NO", BlackBytes.Registry.RegistryValueType.REG_SZ)
                            chkTweak.Text = "Enable this tweak"
                        End If
                        rKey.Close()
                    Catch ex As Exception
                        TweakName = "Friendly HTTP Errors"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                ' The Explorer policies key is created here if it is missing, so turning this
                ' tweak on works on a machine that has no such key yet.
                Case 11 'disable expanding ie menus
                    Try
                        fileName = ReturnFileName(CheckForFolder("NoExpandedMenus", "InternetExplorerAppearance"), "NoExpandedMenus")

                        rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                        If rKey Is Nothing Then
                            rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                        End If
                        If Not File.Exists(fileName) Then
                            rKey.ToBinary(fileName)
                        End If

                        If chkTweak.Checked Then
                            rKey.SetValue("NoExpandedNewMenu", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = "Disable this tweak"
                        Else
                            rKey.SetValue("NoExpandedNewMenu", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = "Enable this tweak"
                        End If
                        rKey.Close()

                    Catch ex As Exception
                        TweakName = "No Expanded New Menu"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                ' Stores "Yes" or "No" in mixed case. The read side lowercases before comparing,
                ' so both spellings read back correctly.
                Case 12 'auto resize images
                    Try
                        fileName = ReturnFileName(CheckForFolder("AutoResizeImage", "InternetExplorerAppearance"), "AutoResizeImage")

                        rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Main", True)
                        If Not File.Exists(fileName) Then
                            rKey.ToBinary(fileName)
                        End If

                        If chkTweak.Checked Then
                            rKey.SetValue("Enable AutoImageResize", "Yes", BlackBytes.Registry.RegistryValueType.REG_SZ)
                            chkTweak.Text = "Disable this tweak"
                        Else
                            rKey.SetValue("Enable AutoImageResize", "No", BlackBytes.Registry.RegistryValueType.REG_SZ)
                            chkTweak.Text = "Enable this tweak"
                        End If
                        rKey.Close()

                    Catch ex As Exception
                        TweakName = "Enable Auto Image Resize"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                ' DWORD 1 for a checked box and 0 for an unchecked one. These are the two values
                ' the read side tells apart by zero versus nonzero.
                Case 13 'smooth scroll
                    Try
                        fileName = ReturnFileName(CheckForFolder("SmoothScroll", "InternetExplorerAppearance"), "SmoothScroll")

                        rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Main", True)
                        If Not File.Exists(fileName) Then
                            rKey.ToBinary(fileName)
                        End If

                        If chkTweak.Checked Then
                            rKey.SetValue("SmoothScroll", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = "Disable this tweak"
                        Else
                            rKey.SetValue("SmoothScroll", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = "Enable this tweak"
                        End If
                        rKey.Close()

                    Catch ex As Exception
                        TweakName = "Smooth Scroll"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                ' Same DWORD scheme as Tag 13, written to the AddToFavoritesExpanded value under
                ' the Main key.
                Case 14 'expand add to favorites dialog
                    Try
                        fileName = ReturnFileName(CheckForFolder("AddToFavoritesExpanded", "InternetExplorerAppearance"), "AddToFavoritesExpanded")

                        rKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Internet Explorer\Main", True)
                        If Not File.Exists(fileName) Then
                            rKey.ToBinary(fileName)
                        End If

                        If chkTweak.Checked Then
                            rKey.SetValue("AddToFavoritesExpanded", 1, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = "Disable this tweak"
                        Else
                            rKey.SetValue("AddToFavoritesExpanded", 0, BlackBytes.Registry.RegistryValueType.REG_DWORD)
                            chkTweak.Text = "Enable this tweak"
                        End If
                        rKey.Close()

                    Catch ex As Exception
                        TweakName = "Expanded Add To Favorites"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

            End Select

        Catch ex As Exception

            ' Reached only for an exception raised outside the inner Try blocks. It makes the same
            ' reset as the normal path that follows.
            Cursor = Cursors.Default  'set the cursor to normal
            btnSave.Enabled = False
        End Try

        ' Save stays disabled after every save attempt, whether it worked or not, so saving again
        ' needs a new edit first.
        Cursor = Cursors.Default  'set the cursor to normal
        btnSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Builds and returns the folder for one backup:
    ''' &lt;startup&gt;\archives\TweakRegistryBackups\InternetTweaks\&lt;whichPage&gt;\&lt;whichTweak&gt;\&lt;stamp&gt;.
    ''' Each level is created only when it is missing, so repeated calls reuse existing folders. An
    ''' exception from CreateDirectory is not caught here and reaches the caller's Catch.
    ''' </summary>
    Private Function CheckForFolder(ByVal whichTweak As String, ByVal whichPage As String) As String
        ' Makes certain the folder where registry backups are stored
        ' exists.  Saves the data provided in whichTweak
        ' in a directory by that name the first time it is run.
        Dim regKeyBackupDir As String
        Dim tweakBackupDir As String
        Dim getPageRoot As String
        Dim getTweakRoot As String
        Dim fileDate As String


        If Not Directory.Exists(Application.StartupPath & "\archives") Then
            ' Try to create the directory.
            Directory.CreateDirectory(Application.StartupPath & "\archives")
        End If
        If Not Directory.Exists(Application.StartupPath & "\archives\TweakRegistryBackups") Then
            ' Try to create the directory.
            Directory.CreateDirectory(Application.StartupPath & "\archives\TweakRegistryBackups")
        End If
        regKeyBackupDir = Application.StartupPath & "\archives\TweakRegistryBackups\InternetTweaks"
        If Not Directory.Exists(regKeyBackupDir) Then
            ' Try to create the directory.
            Directory.CreateDirectory(regKeyBackupDir)
        End If
        'Check for directory for page folder
        getPageRoot = regKeyBackupDir & "\" & whichPage
        If Not Directory.Exists(getPageRoot) Then
            ' Try to create the directory.
            Directory.CreateDirectory(getPageRoot)
        End If

        'Check for directory for tweak folder for page
        getTweakRoot = getPageRoot & "\" & whichTweak
        If Not Directory.Exists(getTweakRoot) Then
            ' Try to create the directory.
            Directory.CreateDirectory(getTweakRoot)
        End If
        'create the date folder for the tweak
        fileDate = Boss.BossFunctions.FileDateStamp()
        tweakBackupDir = getTweakRoot & "\" & fileDate
        If Not Directory.Exists(tweakBackupDir) Then
            ' Try to create the directory.
            Directory.CreateDirectory(tweakBackupDir)
        End If
        Return tweakBackupDir

    End Function

    ''' <summary>
    ''' Appends the file name to the folder from CheckForFolder. For whichTweak "Locked" it gives
    ''' &lt;folder&gt;\regBackup_Locked_&lt;stamp&gt;.reg, calling FileDateStamp again to get that
    ''' stamp.
    ''' </summary>
    Private Function ReturnFileName(ByVal tweakPath As String, ByVal whichTweak As String) As String
        ReturnFileName = tweakPath + "\regBackup_" & whichTweak & "_" & Boss.BossFunctions.FileDateStamp() & ".reg"
    End Function

    ''' <summary>
    ''' Runs when a button in beText is pressed; only the Tag 4 layout shows one. Choosing a file
    ''' and pressing OK puts its full path into beText, which fires beText_TextChanged and enables
    ''' Save. Cancelling leaves the text as it was.
    ''' </summary>
    Private Sub beText_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles beText.ButtonClick
        'create the open file dialog
        Dim fileDialog As New Windows.Forms.OpenFileDialog

        fileDialog.DefaultExt = "*.bmp"
        ' The dialog offers a single filter entry for bitmaps, and DefaultExt is set to match it.
        fileDialog.Filter = "Windows Bitmap (*.bmp)|*bmp"
        If fileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            beText.Text = fileDialog.FileName
        End If
    End Sub
End Class
