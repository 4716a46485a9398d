Imports Interfaces
' + Imports for Registry access +
Imports BlackBytes.Registry
Imports VistaDB
Imports Boss
Imports DevExpress.XtraBars
''' <summary>
''' A plugin page listing 16 Start Menu tweaks. Each tweak's help comes from the tweakInfo table and
''' its state from HKEY_CURRENT_USER, and saving backs the key up to a dated file before writing.
''' </summary>
Public Class StartMenuForm
    Inherits BossMisc.PluginPageForm

    ''' <summary>
    ''' Heading, ID and Section override members of BossMisc.PluginPageForm and return fixed
    ''' strings.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Start Menu Tweaks"
        End Get
    End Property
    ''' <summary>
    ''' The ID text is returned exactly as written, and nothing in this class parses, compares or
    ''' builds on it.
    ''' </summary>
    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property
    ''' <summary>
    ''' Section returns TweaksShell, the same text CheckForFolder puts under TweakRegistryBackups.
    ''' CheckForFolder hard-codes that folder name instead of reading this property, so changing one
    ''' leaves the other as it was.
    ''' </summary>
    Public Overrides ReadOnly Property Section() As String
        Get
            Return "TweaksShell"
        End Get
    End Property


    ''' <summary>
    ''' This stays False while the designer and the Load handler set control values. Until then the
    ''' change handlers return early, so loading does not enable Save.
    ''' </summary>
    Private isLoaded As Boolean = False
    ''' <summary>
    ''' The database is connected once in StartMenuForm_Load, and the table is opened and closed on
    ''' each tree selection.
    ''' </summary>
    Private db As VistaDBDatabase
    ''' <summary>
    ''' Between selections this table object exists but is closed. AfterSelect opens it, filters it
    ''' to one tweakId, reads the memo and closes it again inside the matching Case. SaveTweaks
    ''' never uses it, so saving does not depend on the help database being reachable.
    ''' </summary>
    Private table As VistaDBTable
    ''' <summary>
    ''' This is read once in StartMenuForm_Load. It decides which registry value each tweak reads
    ''' and writes. A change made outside this page is not picked up until the form loads again.
    ''' </summary>
    Private IsClassic As Boolean
    ''' <summary>
    ''' The checkbox caption texts. In the registry reads, Uncheck is always paired with a checked
    ''' box and Check with an unchecked one.
    ''' </summary>
    Private Const Uncheck As String = "Uncheck to disable"
    ''' <summary>
    ''' Check is the caption for an unchecked box in every read and save branch. The registry value
    ''' it goes with differs by tweak: 0 or a missing value for the policy DWORDs, NO for the
    ''' classic Cascade strings, but 1 for Start_ShowMyComputer and
    ''' Start_ShowSetProgramAccessAndDefaults, whose sense is inverted.
    ''' </summary>
    Private Const Check As String = "Check to enable"
    ''' <summary>
    ''' Create holds the same text as Check, so using one in place of the other would not change any
    ''' caption the user sees.
    ''' </summary>
    Private Const Create As String = "Check to enable"
    ''' <summary>
    ''' This is set by the catch blocks to the tweak whose registry access failed.
    ''' </summary>
    Private TweakName As String = ""
    ''' <summary>
    ''' The text is filled once in StartMenuForm_Load. Each AfterSelect catch shows it followed by
    ''' TweakName, so a failed read of tweak 15 shows the prefix ending in "for: " followed by "Show
    ''' Printers".
    ''' </summary>
    Private OpenErrMsg As String = ""
    ''' <summary>
    ''' This prefix is used only by the catches in SaveTweaks. Each catch appends its own TweakName,
    ''' just as the read prefix is used in AfterSelect.
    ''' </summary>
    Private SaveErrMsg As String = ""

    Private Sub LoadHelp()
    End Sub


    ''' <summary>
    ''' Builds a fixed two-level tree with the root first, then the 16 tweak nodes in Tag order 1 to
    ''' 16. Each tweak node has one or two version notes that carry the same Tag. It touches
    ''' controls and pumps messages, so it runs on the UI thread. Callers clear tvTweaks.Nodes
    ''' first, because every node here is added, never replaced.
    ''' </summary>
    Private Sub BuildTree()
        ' The status image and progress bar are shared with the base page's bar manager, whose
        ' Images list is imlTree.
        statusInfo.ImageIndex = 4
        statusInfo.Caption = "Loading available information. Please Wait."
        ' There are 16 tweak groups and each adds one progress step, so the bar fills exactly. The
        ' maximum is set back to 100 when the build finishes.
        pBar.Maximum = 16
        barProgress.EditValue = 0
        ' The progress item is shown only while the tree is being built. The end of this method
        ' hides it again and sets its value back to 0.
        barProgress.Visibility = BarItemVisibility.Always
        ' Pumping messages after each group lets the status text and progress bar repaint while
        ' the tree is built on the UI thread.
        Application.DoEvents()

        Dim tvParentNode As System.Windows.Forms.TreeNode   'declare "top most" nodes here
        ' tvNode is reassigned for every version note. Each note is added under whichever tweak
        ' node tvParentNode refers to at that moment, so the order of the assignments decides the
        ' parent.
        Dim tvNode As System.Windows.Forms.TreeNode         'declare workhorse node here

        tvParentNode = New System.Windows.Forms.TreeNode
        ' tvParentNode is reused for every tweak group once the root has been added. After that,
        ' the root is reached only through tvTweaks.Nodes(0).
        tvParentNode.Text = "Stat Menu Tweaks" 'replace with your "top most" node's text
        ' The root node has no Tag. tvTweaks_AfterSelect uses a Nothing Tag to hide all editing
        ' controls, so selecting the root never touches the table or the registry.
        tvParentNode.Tag = Nothing
        ' The image indexes refer to the tree's image list. The root uses 0 in both states, tweak
        ' nodes show 2 and switch to 1 when selected, and version notes keep 3 in both states.
        tvParentNode.ImageIndex = 0
        tvParentNode.SelectedImageIndex = 0
        ' The root goes into the collection that StartMenuForm_Load has just cleared, so it lands
        ' at index 0. Every later Nodes(0) call in this method reaches it.
        tvTweaks.Nodes.Add(tvParentNode)

        tvParentNode = New System.Windows.Forms.TreeNode
        ' Tweak 1 uses help row 18 and the MenuShowDelay string under Control Panel\Desktop. It is
        ' edited as text in teSpeedMenu, not with the checkbox.
        tvParentNode.Text = "Speed up the Start Menu"
        ' Parent and child nodes share the same Tag, so clicking the tweak or any of its version
        ' notes shows the same tweak. Tag numbers must match the Case numbers in
        ' tvTweaks_AfterSelect and SaveTweaks.
        tvParentNode.Tag = 1
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        ' Each tweak node becomes a child of the root, which makes it a second-level node. Its
        ' version notes go one level deeper, under the tweak node just created.
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        ' Version notes get a regular 9-point Arial font and navy text, which sets them apart from
        ' tweak nodes that keep the tree's default font. A new Font object is created for every
        ' note.
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "All versions of Windows"
        tvNode.Tag = 1
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        ' The step is added after the group's last note, so the bar counts finished groups. Tweaks
        ' 2, 7, 9 and 10 have two notes but still add only 1.
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Remove pinned items from the Start Menu"
        ' Tweak 2 uses help row 19 and the NoStartMenuPinnedList DWORD under Policies\Explorer. It
        ' is read and written the same way whether or not the classic menu is on.
        tvParentNode.Tag = 2
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Windows XP"
        tvNode.Tag = 2
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        ' This note is display text only. The AfterSelect and SaveTweaks cases for tweaks 2, 7, 9
        ' and 10 do not look at IsClassic, so the same policy value is read and written with
        ' either menu.
        tvNode.Text = "Applies to Windows XP Start Menu - Not Classic Menu"
        tvNode.Tag = 2
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Remove recent documents from the Start Menu"
        ' Tweak 3 uses help row 20. With the classic menu it uses the NoRecentDocsMenu policy
        ' DWORD; otherwise it uses Start_ShowRecentDocs under Explorer\Advanced, whose values are
        ' read and written with a different meaning.
        tvParentNode.Tag = 3
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "All versions of Windows"
        tvNode.Tag = 3
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Remove My Computer from Desktop and Start Menu"
        ' Tweak 4 uses help row 21. With the classic menu it uses a GUID-named DWORD under
        ' Policies\NonEnum; otherwise it uses Start_ShowMyComputer under Explorer\Advanced, where
        ' the checkbox sense is inverted.
        tvParentNode.Tag = 4
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Windows 2000/XP"
        tvNode.Tag = 4
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Enable Start Menu scrolling"
        ' Tweak 5 uses help row 22. With the classic menu it uses the StartMenuScrollPrograms
        ' YES/NO string; otherwise it uses the Start_ScrollPrograms DWORD. Both are under
        ' Explorer\Advanced.
        tvParentNode.Tag = 5
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Windows 2000/XP"
        tvNode.Tag = 5
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Remove Set Program Access and Defaiults from Start Menu"
        ' Tweak 6 uses help row 23. With the classic menu it uses the NoSMConfigurePrograms
        ' policy; otherwise it uses Start_ShowSetProgramAccessAndDefaults under Explorer\Advanced,
        ' where 1 means unchecked.
        tvParentNode.Tag = 6
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Windows 2000/XP"
        tvNode.Tag = 6
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Prevent program display in Start Menu"
        ' Tweak 7 uses help row 24 and the NoStartMenuMFUprogramsList policy DWORD. It is handled
        ' the same way with either menu.
        tvParentNode.Tag = 7
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Windows XP"
        tvNode.Tag = 7
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Applies to Windows XP Start Menu - Not Classic Menu"
        tvNode.Tag = 7
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Show your Favorites on the Start Menu"
        ' Tweak 8 uses help row 25 and the StartMenuFavorites DWORD under Explorer\Advanced. No
        ' IsClassic branch is involved.
        tvParentNode.Tag = 8
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Windows 2000/XP"
        tvNode.Tag = 8
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Remove your username from the Start Menu"
        ' Tweak 9 uses help row 26 and the NoUserNameInStartMenu policy DWORD. Like tweak 2, its
        ' note about the classic menu gates nothing in code.
        tvParentNode.Tag = 9
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Windows XP"
        tvNode.Tag = 9
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Applies to Windows XP Start Menu - Not Classic Menu"
        tvNode.Tag = 9
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Remove All Programs button from Start Menu"
        ' Tweak 10 uses help row 27 and the NoStartMenuMorePrograms policy DWORD, with 1 shown as
        ' checked.
        tvParentNode.Tag = 10
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Windows XP"
        tvNode.Tag = 10
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Applies to Windows XP Start Menu - Not Classic Menu"
        tvNode.Tag = 10
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Set number of recent documents to display"
        ' Tweak 11 uses help row 28 and the MaxRecentDocs policy DWORD. It is edited as a count in
        ' seRecentDocCount, and the checkbox is hidden while it is selected.
        tvParentNode.Tag = 11
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Windows 2000/XP"
        tvNode.Tag = 11
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Show Control Panel as cascading menu items"
        ' Tweak 12 uses help row 29. It is the first of five cascade tweaks, 12 to 16, that share
        ' one pattern: a Cascade string for the classic menu and a Start_Show DWORD otherwise,
        ' both under Explorer\Advanced.
        tvParentNode.Tag = 12
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Windows 2000/XP"
        tvNode.Tag = 12
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Show Network Connections as cascading menu items"
        ' Tweak 13 uses help row 30, with CascadeNetworkConnections for the classic menu and
        ' Start_ShowNetCon otherwise.
        tvParentNode.Tag = 13
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Windows 2000/XP"
        tvNode.Tag = 13
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Show My Documents as cascading menu items"
        ' Tweak 14 uses help row 31, with CascadeMyDocuments for the classic menu and
        ' Start_ShowMyDocs otherwise.
        tvParentNode.Tag = 14
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Windows 2000/XP"
        tvNode.Tag = 14
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Show Printers as cascading menu items"
        ' Tweak 15 uses help row 32, with CascadePrinters for the classic menu and
        ' Start_ShowPrinters otherwise.
        tvParentNode.Tag = 15
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Windows 2000/XP"
        tvNode.Tag = 15
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        tvParentNode = New System.Windows.Forms.TreeNode
        tvParentNode.Text = "Show My Pictures as cascading menu items"
        ' Tweak 16 uses help row 33, the highest tweakId the page reads, with CascadeMyPictures
        ' for the classic menu and Start_ShowMyPics otherwise.
        tvParentNode.Tag = 16
        tvParentNode.ImageIndex = 2
        tvParentNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tvParentNode)

        tvNode = New System.Windows.Forms.TreeNode
        tvNode.NodeFont = New Font("Arial", 9, FontStyle.Regular)
        tvNode.ForeColor = Color.Navy
        tvNode.Text = "Windows 2000/XP"
        tvNode.Tag = 16
        tvNode.ImageIndex = 3
        tvNode.SelectedImageIndex = 3
        tvParentNode.Nodes.Add(tvNode)
        barProgress.EditValue += 1
        Application.DoEvents()

        ' The designer hides plus/minus glyphs and root lines, so the tree is shown fully
        ' expanded.
        tvTweaks.ExpandAll()
        ' Selecting the root raises AfterSelect with a Nothing Tag, which hides the editing
        ' controls until a tweak is picked.
        tvTweaks.SelectedNode = tvTweaks.Nodes(0)
        ' An image index of -1 clears the status icon along with the caption.
        statusInfo.ImageIndex = -1
        statusInfo.Caption = ""
        ' Maximum goes back to 100 and the value to 0. The bar is left as it was before the build,
        ' so the next progress run does not inherit the 16-step scale.
        pBar.Maximum = 100
        barProgress.EditValue = 0
        barProgress.Visibility = BarItemVisibility.Never

    End Sub

    ''' <summary>
    ''' Runs when the form loads. It sets the error prefixes, connects the help database, rebuilds
    ''' the tree and reads whether the classic menu is on. BuildTree selects the root, which raises
    ''' AfterSelect with a Nothing Tag, so neither the table nor the registry is touched before
    ''' IsClassic is known. The first real read happens only when the user picks a tweak.
    ''' </summary>
    Private Sub StartMenuForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is painted before the database connection and tree build run.
        Me.Refresh()

        ' The message prefixes are built once here. Each catch appends the failing tweak's name
        ' when it shows the message.
        OpenErrMsg = "There has been an error trying to access the registry setting for: " & TweakName
        ' TweakName is still empty here, so both prefixes end in "for: ". The tweak label is added
        ' later, at the moment each catch shows the message.
        SaveErrMsg = "There has been an error trying to save the new registry setting for: " & TweakName

        LoadHelp()

        Try
            ' The help database is expected at data\tweakInfo.vdb under the program's startup
            ' folder.
            db = New VistaDB.VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
            ' The table name must match a table inside tweakInfo.vdb. Later each row is chosen by
            ' its tweakId column, and its help text is read from the memo column named tweak.
            table = New VistaDB.VistaDBTable(db, "tweakInfo")
            ' The table object is created before Connect. It is only opened on each tree
            ' selection, not here.
            db.Connect()

            ' The tree is cleared before it is rebuilt, so a second load does not duplicate the
            ' nodes.
            tvTweaks.Nodes.Clear()

            ' If the database constructor, the table setup or Connect throws, control jumps to the
            ' Catch. BuildTree is then skipped, no tweak nodes are added and IsClassic is never
            ' read. The Finally still sets isLoaded.
            BuildTree()

            'set initial values on window
            meInfo.Text = "This page of tweaks will let you fine tune the Windows Start Menu where possible. "

            ' see if we have a classic menu turned on
            Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
            ' If the Policies\Explorer key is missing, IsClassic keeps its default of False and
            ' the page treats the menu as the newer Start Menu.
            If Not tweakKey Is Nothing Then
                ' Only a NoSimpleStartMenu DWORD equal to 1 counts as the classic menu. A missing
                ' value, or any other number, counts as not classic.
                If tweakKey.QueryOnValueExist("NoSimpleStartMenu") Then
                    ' QueryDwordValue runs only after QueryOnValueExist has confirmed the value
                    ' exists. If reading it as a DWORD throws, the Catch below reports it and
                    ' IsClassic keeps its default of False.
                    Dim tweakValue As Integer = tweakKey.QueryDwordValue("NoSimpleStartMenu")
                    If tweakValue = 1 Then
                        IsClassic = True
                    Else
                        IsClassic = False
                    End If
                Else
                    IsClassic = False
                End If

                ' The key was opened read-only and is closed as soon as the flag is known. No
                ' other member reads this key for IsClassic, so the flag stays fixed while the
                ' form is open.
                tweakKey.Close()
            End If
        Catch ex As Exception
            ' The exception text replaces whatever meInfo held, including the introduction set
            ' above if it got that far. A failed load therefore shows the reason in the same box
            ' that normally holds the help text.
            meInfo.Text = "The tweak information could not be loaded: " & ex.Message
        Finally
            ' This is set in Finally, so the change handlers become active even when opening the
            ' database or the registry failed. Exceptions in the Try above are shown in meInfo.
            isLoaded = True
        End Try
    End Sub

    ''' <summary>
    ''' Ensures the backup tree
    ''' archives\TweakRegistryBackups\TweaksShell\&lt;page&gt;\&lt;tweak&gt;\&lt;date stamp&gt;
    ''' exists under the program folder, creating each missing level, and returns the dated folder.
    ''' Folder creation errors are not caught here; they surface in the caller's Try.
    ''' </summary>
    Private Function CheckForFolder(ByVal whichTweak As String, ByVal whichPage As String) As String
        ' Each level is checked and created in turn, from archives down to the dated folder.
        ' Directory.CreateDirectory also creates missing parents and does nothing when the folder
        ' already exists, so each Exists check only saves a call.
        If Not System.IO.Directory.Exists(Application.StartupPath & "\archives") Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\archives")
        End If
        If Not System.IO.Directory.Exists(Application.StartupPath & "\archives\TweakRegistryBackups") Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\archives\TweakRegistryBackups")
        End If

        Dim backupFolder As String = Application.StartupPath & "\archives\TweakRegistryBackups\TweaksShell"
        If Not System.IO.Directory.Exists(backupFolder) Then
            System.IO.Directory.CreateDirectory(backupFolder)
        End If
        '----check to see if the folder for the page of tweaks exists
        Dim tweakBackupFolder As String = backupFolder & "\" & whichPage
        If Not System.IO.Directory.Exists(tweakBackupFolder) Then
            System.IO.Directory.CreateDirectory(tweakBackupFolder)
        End If
        Dim tweakFolder As String = tweakBackupFolder & "\" & whichTweak
        If Not System.IO.Directory.Exists(tweakFolder) Then
            System.IO.Directory.CreateDirectory(tweakFolder)
        End If
        ' The date stamp names the innermost folder, so each stamp period gets its own backup
        ' folder for each tweak.
        Dim DateStamp As String = BossFunctions.FileDateStamp()
        '----check to see if the folder for the tweak exists by date
        Dim tweakDateName As String = tweakFolder & "\" & DateStamp
        If Not System.IO.Directory.Exists(tweakDateName) Then
            System.IO.Directory.CreateDirectory(tweakDateName)
        End If
        ' The returned path has no trailing backslash. ReturnFileName adds one before the file
        ' name.
        Return tweakDateName
    End Function
    ''' <summary>
    ''' Builds the backup file path inside the dated folder as
    ''' regBackup_&lt;tweak&gt;_&lt;stamp&gt;.reg. FileDateStamp is called again here, separately
    ''' from the call in CheckForFolder.
    ''' </summary>
    Private Function ReturnFileName(ByVal tweakPath As String, ByVal whichTweak As String) As String
        ' For example, tweakPath ending in \CascadePrinters\<stamp> with whichTweak
        ' CascadePrinters gives ...\<stamp>\regBackup_CascadePrinters_<stamp>.reg. The two stamps
        ' come from separate calls, so they match only when FileDateStamp returns the same text
        ' both times.
        Return tweakPath & "\" & "regBackup_" & whichTweak & "_" & BossFunctions.FileDateStamp() & ".reg"
    End Function
    ''' <summary>
    ''' Handles every change to the recent-document spin, including those AfterSelect makes when it
    ''' resets the spin to 0 and then loads MaxRecentDocs.
    ''' </summary>
    Private Sub seRecentDocCount_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles seRecentDocCount.EditValueChanged
        ' The designer assigns EditValue = 0 during InitializeComponent. This guard keeps that
        ' assignment from enabling Save.
        If Not isLoaded Then
            Exit Sub
        End If
        ' Negative counts are clamped to 0. The assignment raises this handler again, and on that
        ' second pass Save is enabled. This is the only check applied before the value is written
        ' as MaxRecentDocs.
        If seRecentDocCount.EditValue < 0 Then
            seRecentDocCount.EditValue = 0
        End If
        ' Save is only ever switched on here, never off. AfterSelect turns it off after loading a
        ' tweak, and SaveTweaks turns it off after a save.
        If btnSave.Enabled = False Then
            btnSave.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Handles every text change in the delay box, including the clear and the registry value that
    ''' AfterSelect sets while tweak 1 is loaded.
    ''' </summary>
    Private Sub teSpeedMenu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles teSpeedMenu.TextChanged
        If Not isLoaded Then
            Exit Sub
        End If
        ' Any non-numeric text, including an empty box, is replaced with 400. That assignment
        ' re-enters the handler, where 400 passes IsNumeric and enables Save. For example, typing
        ' "4a" leaves "400" in the box with Save enabled.
        If Not IsNumeric(teSpeedMenu.EditValue) Then
            teSpeedMenu.Text = "400"
        Else
            ' As with the spin, Save is only enabled here. The valid text is left as typed, so a
            ' value like 0 or 99999 passes because IsNumeric is the only check.
            If btnSave.Enabled = False Then
                btnSave.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the selected tweak's help text from the tweakInfo table and reflects its current
    ''' registry state in the editors. Every branch starts from the reset state set above the
    ''' Select. A registry read error shows OpenErrMsg with the tweak name instead of throwing.
    ''' </summary>
    Private Sub tvTweaks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect
        ' A Nothing Tag, which only the root has, hides the editors and stops there. meInfo, the
        ' table and the registry are left alone, so the previous tweak's help text stays visible
        ' when the root is selected.
        If e.Node.Tag Is Nothing Then
            pnlDocCount.Visible = False
            pnlMenuSpeed.Visible = False
            chkTweak.Visible = False
            btnSave.Visible = False
        Else
            ' isLoaded is already True here, so resetting Checked raises chkTweak_CheckedChanged,
            ' which can enable Save. The Save button is disabled again after the Select so that a
            ' fresh selection starts with nothing to save.
            chkTweak.Checked = False
            ' The checkbox stays disabled unless a Case enables it. A read that throws before the
            ' Case sets Enabled leaves it disabled with the Check caption, so the user cannot
            ' change a tweak whose current state could not be read.
            chkTweak.Enabled = False
            chkTweak.Text = Check

            ' Visible is set here for every tweak, and cases 1 and 11 hide it again. The later
            ' cases therefore start from a shown checkbox even where they do not set Visible
            ' themselves.
            chkTweak.Visible = True
            ' Clearing the text raises teSpeedMenu_TextChanged. That handler replaces the empty,
            ' non-numeric text with 400 and enables Save. Case 1 then overwrites it with the
            ' registry value when one exists.
            teSpeedMenu.Text = ""
            ' Setting the spin value raises seRecentDocCount_EditValueChanged, which enables Save
            ' when the value changes. The disable after the Select undoes that.
            seRecentDocCount.EditValue = 0
            pnlDocCount.Visible = False
            pnlMenuSpeed.Visible = False
            'disable save button
            btnSave.Enabled = False
            btnSave.Visible = True
            ' meInfo is cleared and then refilled by the Case from the memo. No help or error text
            ' from the previous selection carries over into a tweak whose memo is read.
            meInfo.Text = ""
            ' The table is opened and rewound for every selection, and each Case closes it once
            ' its memo has been read.
            table.Open()
            table.First()
            ' The node Tag picks the tweak, and the help row is looked up as tweakId = Tag + 17.
            ' For example, Tag 1 reads row 18 and Tag 16 reads row 33. Adding a tweak means adding
            ' both the tree node and the matching database row.
            Select Case CInt(e.Node.Tag)
                Case 1
                    ' SetFilter narrows the opened table to the row with this tweakId, and GetMemo
                    ' reads the tweak memo column of that row. Every Case follows the same filter,
                    ' read and close sequence with its own row number.
                    table.SetFilter("tweakId = 18")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    ' Tweak 1 is edited as a number in teSpeedMenu rather than by the checkbox, so
                    ' the checkbox is hidden.
                    If pnlMenuSpeed.Visible = False Then
                        pnlMenuSpeed.Visible = True
                    End If
                    chkTweak.Checked = False
                    chkTweak.Text = Check
                    chkTweak.Visible = False
                    Try
                        'see if reg key exists
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Control Panel\Desktop", False)
                        If Not tweakKey Is Nothing Then
                            If tweakKey.QueryOnValueExist("MenuShowDelay") Then
                                ' The delay is read as a string and shown as is. If the value is
                                ' absent, the box keeps the text set during the reset above.
                                teSpeedMenu.Text = tweakKey.QueryStringValue("MenuShowDelay")
                            End If

                            tweakKey.Close()
                        Else
                            ' If Control Panel\Desktop cannot be opened, the checkbox is reset and
                            ' enabled but stays hidden. The delay box keeps the text left by the
                            ' reset, so no stored value is shown.
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If

                    Catch ex As Exception
                        ' TweakName is a shared field, so it keeps this label after the handler
                        ' returns until another catch overwrites it.
                        TweakName = "Menu Show Delay"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try

                Case 2
                    table.SetFilter("tweakId = 19")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    If chkTweak.Visible = False Then
                        chkTweak.Visible = True
                    End If
                    Try
                        Dim tweakValue As Integer = 0
                        'see if reg key exists
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                        If Not tweakKey Is Nothing Then
                            ' Only a stored 1 shows checked with the Uncheck caption. 0, any other
                            ' number, a missing value or a missing Policies\Explorer key all show
                            ' unchecked with the Check caption.
                            If tweakKey.QueryOnValueExist("NoStartMenuPinnedList") Then
                                tweakValue = tweakKey.QueryDwordValue("NoStartMenuPinnedList")
                                If tweakValue = 1 Then
                                    chkTweak.Text = Uncheck
                                    chkTweak.Enabled = True
                                    chkTweak.Checked = True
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

                            tweakKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If

                    Catch ex As Exception
                        TweakName = "No Start Menu Pinned List"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 3
                    table.SetFilter("tweakId = 20")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    If chkTweak.Visible = False Then
                        chkTweak.Visible = True
                    End If
                    Try
                        Dim tweakValue As Integer = 0
                        ' The classic menu reads the NoRecentDocsMenu policy. Otherwise
                        ' Start_ShowRecentDocs under Explorer\Advanced is read.
                        If IsClassic Then
                            Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                            If Not tweakKey Is Nothing Then
                                ' In the classic branch NoRecentDocsMenu follows the usual policy
                                ' rule: 1 shows checked, and any other state, including a missing
                                ' key or value, shows unchecked.
                                If tweakKey.QueryOnValueExist("NoRecentDocsMenu") Then
                                    tweakValue = tweakKey.QueryDwordValue("NoRecentDocsMenu")
                                    If tweakValue = 1 Then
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
                                tweakKey.Close()
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                            End If
                        Else
                            Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                            If Not tweakKey Is Nothing Then
                                If tweakKey.QueryOnValueExist("Start_ShowRecentDocs") Then
                                    tweakValue = tweakKey.QueryDwordValue("Start_ShowRecentDocs")
                                    '--1 is disabled, 2 is hidden
                                    If tweakValue = 2 Or tweakValue = 1 Then
                                        chkTweak.Checked = False
                                        chkTweak.Text = Check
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
                                tweakKey.Close()
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                            End If
                        End If

                    Catch ex As Exception
                        TweakName = "Show Recent Documents"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 4
                    table.SetFilter("tweakId = 21")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    If chkTweak.Visible = False Then
                        chkTweak.Visible = True
                    End If
                    Try
                        Dim tweakValue As Integer = 0
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\NonEnum", False)
                        ' The test uses OrElse with Not IsClassic, so the newer-menu branch is
                        ' entered even when NonEnum is missing. In that case tweakKey is Nothing
                        ' and the Close before reopening is skipped. The final Else is reached
                        ' only for the classic menu with no NonEnum key.
                        If Not tweakKey Is Nothing OrElse Not IsClassic Then
                            ' For the classic menu the value named by the GUID string under
                            ' NonEnum is read, where DWORD 1 shows checked. Otherwise
                            ' Start_ShowMyComputer under Explorer\Advanced is read.
                            If IsClassic Then
                                ' The value name is the GUID string, and it is read as a DWORD
                                ' where 1 shows checked.
                                If tweakKey.QueryOnValueExist("{20D04FE0-3AEA-1069-A2D8-08002B30309D}") Then
                                    tweakValue = tweakKey.QueryDwordValue("{20D04FE0-3AEA-1069-A2D8-08002B30309D}")
                                    If tweakValue = 1 Then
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
                            Else
                                ' The NonEnum handle, if the key exists, is closed before the
                                ' variable is reused for the Advanced key, so only one handle is
                                ' open at a time.
                                If Not tweakKey Is Nothing Then tweakKey.Close()
                                tweakKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                                ' tweakKey now refers to Explorer\Advanced. If that key cannot be
                                ' opened it is Nothing, the method call on it throws, and the
                                ' catch below shows the read error.
                                If tweakKey.QueryOnValueExist("Start_ShowMyComputer") Then
                                    tweakValue = tweakKey.QueryDwordValue("Start_ShowMyComputer")
                                    'ShowMyComputer is enabled
                                    If tweakValue = 1 Then
                                        ' The sense is inverted here: 1 means My Computer is
                                        ' shown, so it reads as unchecked, and 0 or any other
                                        ' number reads as checked. SaveTweaks writes 1 for
                                        ' unchecked and 0 for checked to match.
                                        chkTweak.Text = Check
                                        chkTweak.Enabled = True
                                        chkTweak.Checked = False
                                    Else
                                        chkTweak.Text = Uncheck
                                        chkTweak.Enabled = True
                                        chkTweak.Checked = True
                                    End If
                                Else
                                    chkTweak.Checked = False
                                    chkTweak.Text = Check
                                    chkTweak.Enabled = True
                                End If
                            End If

                            ' In the classic path this closes the NonEnum handle; in the
                            ' newer-menu path it closes the Advanced handle opened in its place.
                            tweakKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If


                    Catch ex As Exception
                        TweakName = "Show My Computer"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 5
                    table.SetFilter("tweakId = 22")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    ' Unlike cases 2 to 4, case 5 and the cases after it do not set
                    ' chkTweak.Visible themselves. They rely on the reset above having shown it,
                    ' and case 11 is the only one that hides it.
                    Try
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If Not tweakKey Is Nothing Then
                            ' The classic menu stores scrolling as the string
                            ' StartMenuScrollPrograms. Only the exact text YES shows checked, and
                            ' any other string, NO included, shows unchecked.
                            If IsClassic Then
                                If tweakKey.QueryOnValueExist("StartMenuScrollPrograms") Then
                                    Dim tweakValue As String = tweakKey.QueryStringValue("StartMenuScrollPrograms")
                                    If tweakValue = "YES" Then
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
                                    chkTweak.Text = Check
                                    chkTweak.Enabled = True
                                End If
                            Else
                                If tweakKey.QueryOnValueExist("Start_ScrollPrograms") Then
                                    ' The newer menu uses the Start_ScrollPrograms DWORD, where 1
                                    ' shows checked and any other number unchecked. SaveTweaks
                                    ' writes 1 or 0.
                                    Dim tweakValue As Integer = tweakKey.QueryDwordValue("Start_ScrollPrograms")
                                    If tweakValue = 1 Then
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
                                    chkTweak.Text = Check
                                    chkTweak.Enabled = True
                                End If
                            End If

                            tweakKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        TweakName = "Scroll Programs"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 6
                    table.SetFilter("tweakId = 23")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        Dim tweakValue As Integer = 0
                        ' The classic menu reads the NoSMConfigurePrograms policy, where 1 shows
                        ' checked. The newer menu reads Start_ShowSetProgramAccessAndDefaults,
                        ' whose sense is inverted below.
                        If IsClassic Then
                            Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                            If Not tweakKey Is Nothing Then
                                If tweakKey.QueryOnValueExist("NoSMConfigurePrograms") Then
                                    tweakValue = tweakKey.QueryDwordValue("NoSMConfigurePrograms")
                                    If tweakValue = 1 Then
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
                                tweakKey.Close()
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                            End If
                        Else
                            Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                            If Not tweakKey Is Nothing Then
                                If tweakKey.QueryOnValueExist("Start_ShowSetProgramAccessAndDefaults") Then
                                    tweakValue = tweakKey.QueryDwordValue("Start_ShowSetProgramAccessAndDefaults")
                                    ' The sense is inverted here: a stored 1 shows unchecked, and
                                    ' any other value shows checked.
                                    If tweakValue = 1 Then
                                        'enabled
                                        chkTweak.Checked = False
                                        chkTweak.Text = Check
                                        chkTweak.Enabled = True
                                    Else
                                        'disabled
                                        chkTweak.Text = Uncheck
                                        chkTweak.Enabled = True
                                        chkTweak.Checked = True
                                    End If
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
                            tweakKey.Close()
                        End If

                    Catch ex As Exception
                        TweakName = "Show Set Programs Access And Defaults"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 7
                    table.SetFilter("tweakId = 24")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        Dim tweakValue As Integer = 0
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                        If Not tweakKey Is Nothing Then
                            ' This value is read with lower-case "programs" in its name.
                            ' SaveTweaks writes it with a capital P, which names the same registry
                            ' value.
                            If tweakKey.QueryOnValueExist("NoStartMenuMFUprogramsList") Then
                                tweakValue = tweakKey.QueryDwordValue("NoStartMenuMFUprogramsList")
                                ' Same rule as tweak 2: only 1 shows checked, and 0, other numbers
                                ' or a missing value show unchecked.
                                If tweakValue = 1 Then
                                    chkTweak.Enabled = True
                                    chkTweak.Text = Uncheck
                                    chkTweak.Checked = True
                                Else
                                    chkTweak.Enabled = True
                                    chkTweak.Text = Check
                                    chkTweak.Checked = False
                                End If
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                            End If
                            tweakKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If


                    Catch ex As Exception
                        TweakName = "No Start Menu MFU Program List"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 8
                    table.SetFilter("tweakId = 25")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        Dim tweakValue As Integer = 0
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If Not tweakKey Is Nothing Then
                            ' StartMenuFavorites is under Explorer\Advanced rather than the policy
                            ' key, and no IsClassic branch applies, so it is read the same way for
                            ' both menus.
                            If tweakKey.QueryOnValueExist("StartMenuFavorites") Then
                                tweakValue = tweakKey.QueryDwordValue("StartMenuFavorites")
                                If tweakValue = 1 Then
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
                            tweakKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        TweakName = "Start Menu Favorites"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 9
                    table.SetFilter("tweakId = 26")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        Dim tweakValue As Integer = 0
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                        If Not tweakKey Is Nothing Then
                            ' The username tweak follows the policy rule of tweak 2: a stored 1
                            ' shows checked with the Uncheck caption.
                            If tweakKey.QueryOnValueExist("NoUserNameInStartMenu") Then
                                tweakValue = tweakKey.QueryDwordValue("NoUserNameInStartMenu")
                                If tweakValue = 1 Then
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
                            tweakKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        TweakName = "No User Name In Start Menu"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 10
                    table.SetFilter("tweakId = 27")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        Dim tweakValue As Integer = 0
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                        If Not tweakKey Is Nothing Then
                            ' NoStartMenuMorePrograms follows the same policy rule: only a stored
                            ' 1 shows checked.
                            If tweakKey.QueryOnValueExist("NoStartMenuMorePrograms") Then
                                tweakValue = tweakKey.QueryDwordValue("NoStartMenuMorePrograms")
                                If tweakValue = 1 Then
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
                            tweakKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If

                    Catch ex As Exception
                        TweakName = "No Start Menu More Programs"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 11
                    table.SetFilter("tweakId = 28")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()

                    ' Tweak 11 is edited through the spin box, so the checkbox stays hidden. The
                    ' checkbox settings made below in this case only affect the hidden control.
                    chkTweak.Visible = False
                    If pnlDocCount.Visible = False Then
                        pnlDocCount.Visible = True
                    End If
                    Try
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", False)
                        If Not tweakKey Is Nothing Then
                            ' Only the spin is filled from the registry here. The checkbox
                            ' assignments in the other branches affect a control that stays hidden
                            ' for this tweak.
                            If tweakKey.QueryOnValueExist("MaxRecentDocs") Then
                                ' The stored DWORD becomes the spin value. If the value is absent,
                                ' the spin keeps the 0 set during the reset.
                                seRecentDocCount.EditValue = tweakKey.QueryDwordValue("MaxRecentDocs")
                            Else
                                chkTweak.Checked = False
                                chkTweak.Text = Check
                                chkTweak.Enabled = True
                            End If
                            tweakKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If

                    Catch ex As Exception
                        TweakName = "Max Recent Documents"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 12
                    table.SetFilter("tweakId = 29")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If Not tweakKey Is Nothing Then
                            ' From this case to case 16, the cascade tweaks share one rule. In the
                            ' classic menu a Cascade string shows checked only when it is YES;
                            ' otherwise a Start_Show DWORD shows checked only when it is 2.
                            If IsClassic Then
                                If tweakKey.QueryOnValueExist("CascadeControlPanel") Then
                                    Dim tweakValue As String = tweakKey.QueryStringValue("CascadeControlPanel")
                                    ' In the classic menu the cascade flag is a string, and only
                                    ' YES counts as on.
                                    If tweakValue = "YES" Then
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
                            Else
                                If tweakKey.QueryOnValueExist("Start_ShowControlPanel") Then
                                    Dim tweakValue As Integer = tweakKey.QueryDwordValue("Start_ShowControlPanel")
                                    ' Only a stored 2 shows checked. For example, 0 or 1 both show
                                    ' unchecked.
                                    If tweakValue = 2 Then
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
                            End If

                            tweakKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If

                    Catch ex As Exception
                        TweakName = "Show Control Panel"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 13
                    table.SetFilter("tweakId = 30")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If Not tweakKey Is Nothing Then
                            If IsClassic Then
                                ' Same pattern as tweak 12, using CascadeNetworkConnections for
                                ' the classic menu.
                                If tweakKey.QueryOnValueExist("CascadeNetworkConnections") Then
                                    Dim tweakValue As String = tweakKey.QueryStringValue("CascadeNetworkConnections")
                                    If tweakValue = "YES" Then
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
                            Else
                                ' Start_ShowNetCon shows checked only at 2, matching the 2 that
                                ' SaveTweaks writes for a checked box.
                                If tweakKey.QueryOnValueExist("Start_ShowNetCon") Then
                                    Dim tweakValue As Integer = tweakKey.QueryDwordValue("Start_ShowNetCon")
                                    If tweakValue = 2 Then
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
                            End If
                            tweakKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        TweakName = "Show Network Connections"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 14
                    table.SetFilter("tweakId = 31")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If Not tweakKey Is Nothing Then
                            If IsClassic Then
                                ' Same pattern as tweak 12, using CascadeMyDocuments for the
                                ' classic menu.
                                If tweakKey.QueryOnValueExist("CascadeMyDocuments") Then
                                    Dim tweakValue As String = tweakKey.QueryStringValue("CascadeMyDocuments")
                                    If tweakValue = "YES" Then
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
                            Else
                                ' Start_ShowMyDocs shows checked only at 2. For example, a stored
                                ' 1 reads as unchecked, and saving that unchecked box then writes
                                ' 0.
                                If tweakKey.QueryOnValueExist("Start_ShowMyDocs") Then
                                    Dim tweakValue As Integer = tweakKey.QueryDwordValue("Start_ShowMyDocs")
                                    If tweakValue = 2 Then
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
                            End If
                            tweakKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        TweakName = "Show My Documents"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 15
                    table.SetFilter("tweakId = 32")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If Not tweakKey Is Nothing Then
                            If IsClassic Then
                                ' Same pattern as tweak 12, using CascadePrinters for the classic
                                ' menu.
                                If tweakKey.QueryOnValueExist("CascadePrinters") Then
                                    Dim tweakValue As String = tweakKey.QueryStringValue("CascadePrinters")
                                    If tweakValue = "YES" Then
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
                            Else
                                ' Start_ShowPrinters shows checked only at 2, which is the value
                                ' SaveTweaks writes for checked.
                                If tweakKey.QueryOnValueExist("Start_ShowPrinters") Then
                                    Dim tweakValue As Integer = tweakKey.QueryDwordValue("Start_ShowPrinters")
                                    If tweakValue = 2 Then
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
                            End If
                            tweakKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        TweakName = "Show Printers"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
                Case 16
                    table.SetFilter("tweakId = 33")
                    meInfo.Text = table.GetMemo("tweak")
                    table.Close()
                    Try
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                        If Not tweakKey Is Nothing Then
                            If IsClassic Then
                                ' Same pattern as tweak 12, using CascadeMyPictures for the
                                ' classic menu.
                                If tweakKey.QueryOnValueExist("CascadeMyPictures") Then
                                    Dim tweakValue As String = tweakKey.QueryStringValue("CascadeMyPictures")
                                    If tweakValue = "YES" Then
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
                            Else
                                ' Start_ShowMyPics follows the same rule: only 2 shows checked,
                                ' and 0, 1 or a missing value show unchecked.
                                If tweakKey.QueryOnValueExist("Start_ShowMyPics") Then
                                    Dim tweakValue As Integer = tweakKey.QueryDwordValue("Start_ShowMyPics")
                                    If tweakValue = 2 Then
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
                            End If
                            tweakKey.Close()
                        Else
                            chkTweak.Checked = False
                            chkTweak.Text = Check
                            chkTweak.Enabled = True
                        End If
                    Catch ex As Exception
                        TweakName = "Show My Pictures"
                        meInfo.Text = OpenErrMsg & TweakName
                    End Try
            End Select

            'disable save button
            btnSave.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Checkbox changes enable Save for the on/off tweaks. Tweaks 1 and 11 are edited through their
    ''' own text or spin box, which enable Save themselves. For those two tweaks this handler only
    ''' makes sure the editor is enabled.
    ''' </summary>
    Private Sub chkTweak_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTweak.CheckedChanged
        ' The guard only covers designer initialisation and the load itself. After that, the
        ' Checked changes that AfterSelect makes while resetting and reading the registry also run
        ' this handler.
        If Not isLoaded Then
            Exit Sub
        End If

        ' Tag is converted implicitly to Integer. The root's Nothing Tag becomes 0 and falls into
        ' Case Else.
        Dim whichTweak As Integer = tvTweaks.SelectedNode.Tag
        ' For example, ticking tweak 8's box enables Save. A checkbox change while tweak 1 or 11
        ' is selected, such as AfterSelect's reset, only enables that tweak's own editor.
        Select Case whichTweak
            Case 1
                If teSpeedMenu.Enabled = False Then
                    teSpeedMenu.Enabled = True
                End If
            Case 11
                If Not seRecentDocCount.Enabled Then
                    seRecentDocCount.Enabled = True
                End If
            Case Else
                If btnSave.Enabled = False Then
                    btnSave.Enabled = True
                End If
        End Select

    End Sub


    ''' <summary>
    ''' Writes the selected tweak's value under HKEY_CURRENT_USER. pID is the node Tag, 1 to 16.
    ''' Each case backs up its key first and has its own Try. A failure shows SaveErrMsg with the
    ''' tweak name in meInfo instead of propagating.
    ''' </summary>
    Private Sub SaveTweaks(ByVal pID As Integer)
        ' The wait cursor stays on for the whole save, and the outer catch and the final lines put
        ' the default cursor back.
        Me.Cursor = Cursors.WaitCursor
        ' Every case has its own Try, so a failing registry or file call is normally reported
        ' there. Execution then continues to the lines after this outer Try.
        Try
            Select Case pID
                Case 1
                    Try
                        ' Non-numeric text is reset to 400, and nothing is backed up or written on
                        ' this click.
                        If Not IsNumeric(teSpeedMenu.Text) Then
                            ' Setting the text runs teSpeedMenu_TextChanged again, which sees the
                            ' numeric 400 and enables Save, so a second click saves the replaced
                            ' value.
                            teSpeedMenu.Text = "400"
                            Exit Sub
                        End If
                        Me.Cursor = Cursors.WaitCursor
                        ' This produces a path like
                        ' StartupPath\archives\TweakRegistryBackups\TweaksShell\StartMenuTweaks\MenuShowDelay\<stamp>\regBackup_MenuShowDelay_<stamp>.reg.
                        Dim kFName As String = ReturnFileName(CheckForFolder("MenuShowDelay", "StartMenuTweaks"), "MenuShowDelay")
                        '------------------------------------------------------------------------------------------------
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Control Panel\Desktop", True)
                        '----create a backup of the registry information for this key
                        If Not System.IO.File.Exists(kFName) Then
                            ' ToBinary writes the key's current contents to the backup file before
                            ' SetValue. The file therefore captures the state before this save,
                            ' not after it.
                            tweakKey.ToBinary(kFName)
                        End If
                        ' MenuShowDelay is stored as a string value, matching QueryStringValue on
                        ' the read side.
                        tweakKey.SetValue("MenuShowDelay", teSpeedMenu.Text, RegistryValueType.String)
                        tweakKey.Close()

                    Catch ex As Exception
                        TweakName = "Menu Show Delay"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 2
                    Try
                        '--No Start Menu Pinned List
                        '----check to see if the folder for the page of tweaks exists by date
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("NoStartMenuPinnedList", "StartMenuTweaks"), "NoStartMenuPinnedList")
                        '----backup the registry key
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                        ' The Policies\Explorer key may not exist yet, so it is created before the
                        ' backup and the write. The Explorer\Advanced key used by other cases is
                        ' opened without this fallback.
                        If tweakKey Is Nothing Then
                            tweakKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                        End If
                        ' A backup is only written when no file with this name exists yet. If two
                        ' saves produce the same date stamp, the first file is kept, so the backup
                        ' holds the key as it stood before the earlier save.
                        If Not System.IO.File.Exists(whichTweak) Then
                            tweakKey.ToBinary(whichTweak)
                        End If
                        If chkTweak.Checked = True Then
                            ' The caption is set to match the value just written, using the same
                            ' pairing AfterSelect applies when reading: checked goes with Uncheck
                            ' and unchecked with Check.
                            chkTweak.Text = Uncheck
                            ' Unchecking writes 0 rather than deleting the value. On reading, 0
                            ' and a missing value both show unchecked.
                            tweakKey.SetValue("NoStartMenuPinnedList", 1, RegistryValueType.Dword)
                        Else
                            chkTweak.Text = Check
                            tweakKey.SetValue("NoStartMenuPinnedList", 0, RegistryValueType.Dword)
                        End If
                        tweakKey.Close()
                    Catch ex As Exception
                        TweakName = "No Start Menu Pinned List"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 3
                    Try
                        ' The backup folder and file label is chosen independently of the registry
                        ' value name. Here it is NoRecentDocMenu, while the value is
                        ' NoRecentDocsMenu. Renaming a label starts a new backup folder, and
                        ' earlier backups stay under the old name.
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("NoRecentDocMenu", "StartMenuTweaks"), "NoRecentDocMenu")
                        'change from windows 2000
                        Dim tweakKey As RegistryKey
                        ' The classic menu uses the NoRecentDocsMenu policy value. The newer menu
                        ' uses Start_ShowRecentDocs under Explorer\Advanced instead.
                        If IsClassic Then
                            tweakKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                            If tweakKey Is Nothing Then
                                tweakKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                            End If
                            If Not System.IO.File.Exists(whichTweak) Then
                                tweakKey.ToBinary(whichTweak)
                            End If
                            If chkTweak.Checked = True Then
                                chkTweak.Text = Uncheck
                                tweakKey.SetValue("NoRecentDocsMenu", 1, RegistryValueType.Dword)
                            Else
                                chkTweak.Text = Check
                                tweakKey.SetValue("NoRecentDocsMenu", 0, RegistryValueType.Dword)
                            End If
                        Else
                            tweakKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                            If Not System.IO.File.Exists(whichTweak) Then
                                tweakKey.ToBinary(whichTweak)
                            End If
                            If chkTweak.Checked = True Then
                                chkTweak.Text = Uncheck
                                tweakKey.SetValue("Start_ShowRecentDocs", 0, RegistryValueType.Dword) 'disable
                            Else
                                chkTweak.Text = Check
                                ' Unchecked writes 2 rather than 1. AfterSelect treats both as
                                ' unchecked, so the box reads back unchecked after this save.
                                tweakKey.SetValue("Start_ShowRecentDocs", 2, RegistryValueType.Dword) 'hide
                            End If
                        End If
                        ' Both branches leave their key in tweakKey, so this single Close covers
                        ' whichever key was opened.
                        tweakKey.Close()
                    Catch ex As Exception
                        TweakName = "Show Recent Documents"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 4
                    Try
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("RemoveMyComputer", "StartMenuTweaks"), "RemoveMyComputer")
                        If IsClassic Then
                            ' The classic branch uses its own classicKey variable and creates
                            ' Policies\NonEnum if it is missing. The backup file name is shared
                            ' with the newer-menu branch, which backs up Explorer\Advanced
                            ' instead.
                            Dim classicKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\NonEnum", True)
                            If classicKey Is Nothing Then
                                classicKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\NonEnum")
                            End If
                            If Not System.IO.File.Exists(whichTweak) Then
                                classicKey.ToBinary(whichTweak)
                            End If
                            If chkTweak.Checked = True Then
                                chkTweak.Text = Uncheck
                                classicKey.SetValue("{20D04FE0-3AEA-1069-A2D8-08002B30309D}", 1, RegistryValueType.Dword) 'disable
                            Else
                                chkTweak.Text = Check
                                ' Unchecking deletes the GUID-named value instead of writing 0.
                                ' AfterSelect treats a missing value as unchecked, so the box
                                ' reads back the same.
                                classicKey.DeleteValue("{20D04FE0-3AEA-1069-A2D8-08002B30309D}") 'enable
                            End If
                            classicKey.Close()
                        Else
                            Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                            If Not System.IO.File.Exists(whichTweak) Then
                                tweakKey.ToBinary(whichTweak)
                            End If
                            If chkTweak.Checked = True Then
                                chkTweak.Text = Uncheck
                                tweakKey.SetValue("Start_ShowMyComputer", 0, RegistryValueType.Dword) 'disable
                            Else
                                chkTweak.Text = Check
                                ' Unchecked writes 1, the value AfterSelect reads as unchecked for
                                ' this inverted setting.
                                tweakKey.SetValue("Start_ShowMyComputer", 1, RegistryValueType.Dword) 'enable
                            End If
                            tweakKey.Close()
                        End If

                    Catch ex As Exception
                        TweakName = "Show My Computer"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 5
                    Try
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("StartMenuScrollPrograms", "StartMenuTweaks"), "StartMenuScrollPrograms")
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        ' Both branches back up the same Explorer\Advanced key under the same file
                        ' name. Only the value written differs.
                        If IsClassic Then
                            If Not System.IO.File.Exists(whichTweak) Then
                                tweakKey.ToBinary(whichTweak)
                            End If
                            If chkTweak.Checked = True Then
                                chkTweak.Text = Uncheck
                                ' The classic-menu scroll setting is a YES or NO string, while the
                                ' newer menu uses a 1 or 0 DWORD.
                                tweakKey.SetValue("StartMenuScrollPrograms", "YES", RegistryValueType.String)
                            Else
                                chkTweak.Text = Check
                                tweakKey.SetValue("StartMenuScrollPrograms", "NO", RegistryValueType.String)
                            End If
                        Else
                            If Not System.IO.File.Exists(whichTweak) Then
                                tweakKey.ToBinary(whichTweak)
                            End If
                            If chkTweak.Checked = True Then
                                chkTweak.Text = Uncheck
                                ' Written as 1 or 0, matching AfterSelect, where only 1 shows
                                ' checked.
                                tweakKey.SetValue("Start_ScrollPrograms", 1, RegistryValueType.Dword)
                            Else
                                chkTweak.Text = Check
                                tweakKey.SetValue("Start_ScrollPrograms", 0, RegistryValueType.Dword)
                            End If
                        End If

                    Catch ex As Exception
                        TweakName = "Scroll Programs"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 6
                    Try

                        'start menu - show set programs and access
                        '----check to see if the folder for the page of tweaks exists by date
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("NoSMConfigurePrograms", "StartMenuTweaks"), "NoSMConfigurePrograms")
                        '----backup the registry key
                        If IsClassic Then
                            ' The classic branch writes NoSMConfigurePrograms as 1 for checked and
                            ' 0 for unchecked, the same sense AfterSelect reads.
                            Dim classicKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                            If classicKey Is Nothing Then
                                classicKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                            End If
                            If Not System.IO.File.Exists(whichTweak) Then
                                classicKey.ToBinary(whichTweak)
                            End If
                            If chkTweak.Checked = True Then
                                chkTweak.Text = Uncheck
                                classicKey.SetValue("NoSMConfigurePrograms", 1, RegistryValueType.Dword)
                            Else
                                chkTweak.Text = Check
                                classicKey.SetValue("NoSMConfigurePrograms", 0, RegistryValueType.Dword)
                            End If
                            classicKey.Close()
                        Else
                            Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                            If Not System.IO.File.Exists(whichTweak) Then
                                tweakKey.ToBinary(whichTweak)
                            End If
                            If chkTweak.Checked = True Then
                                chkTweak.Text = Uncheck
                                ' The newer-menu value is inverted: checked writes 0 and unchecked
                                ' writes 1. This matches AfterSelect, where only a stored 1 shows
                                ' unchecked.
                                tweakKey.SetValue("Start_ShowSetProgramAccessAndDefaults", 0, RegistryValueType.Dword)
                            Else
                                chkTweak.Text = Check
                                tweakKey.SetValue("Start_ShowSetProgramAccessAndDefaults", 1, RegistryValueType.Dword)
                            End If
                            tweakKey.Close()
                        End If

                    Catch ex As Exception
                        TweakName = "Show Set Program Access And Defaults"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 7
                    Try
                        '--No Start Menu MFU Program List
                        '----check to see if the folder for the page of tweaks exists by date
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("NoStartMenuMFU", "StartMenuTweaks"), "NoStartMenuMFU")
                        '----backup the registry key
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                        If tweakKey Is Nothing Then
                            tweakKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                        End If
                        If Not System.IO.File.Exists(whichTweak) Then
                            tweakKey.ToBinary(whichTweak)
                        End If
                        If chkTweak.Checked = True Then
                            chkTweak.Text = Uncheck
                            ' Registry value names are case-insensitive, so this writes the same
                            ' value that AfterSelect reads as NoStartMenuMFUprogramsList.
                            tweakKey.SetValue("NoStartMenuMFUProgramsList", 1, RegistryValueType.Dword)
                        Else
                            chkTweak.Text = Check
                            tweakKey.SetValue("NoStartMenuMFUProgramsList", 0, RegistryValueType.Dword)
                        End If
                        tweakKey.Close()

                    Catch ex As Exception
                        TweakName = "No Start Menu MFU Programs List"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 8
                    Try
                        '--Show Menu Favorites
                        '----check to see if the folder for the page of tweaks exists by date
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("ShowMenuFavorites", "StartMenuTweaks"), "ShowMenuFavorites")
                        '----backup the registry key
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        If Not System.IO.File.Exists(whichTweak) Then
                            tweakKey.ToBinary(whichTweak)
                        End If
                        If chkTweak.Checked = True Then
                            chkTweak.Text = Uncheck
                            ' StartMenuFavorites is written under Explorer\Advanced for both
                            ' menus: 1 for checked, 0 for unchecked.
                            tweakKey.SetValue("StartMenuFavorites", 1, RegistryValueType.Dword)
                        Else
                            chkTweak.Text = Check
                            tweakKey.SetValue("StartMenuFavorites", 0, RegistryValueType.Dword)
                        End If

                        tweakKey.Close()
                    Catch ex As Exception
                        TweakName = "Show Menu Favorites"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 9
                    Try
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("NoUsernameInStartMenu", "StartMenuTweaks"), "NoUsernameInStartMenu")
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                        If tweakKey Is Nothing Then
                            tweakKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                        End If
                        If Not System.IO.File.Exists(whichTweak) Then
                            tweakKey.ToBinary(whichTweak)
                        End If
                        If chkTweak.Checked = True Then
                            chkTweak.Text = Uncheck
                            ' Same 1 or 0 policy pattern as tweaks 2, 7 and 10, written under the
                            ' Policies\Explorer key created above if it was missing.
                            tweakKey.SetValue("NoUserNameInStartMenu", 1, RegistryValueType.Dword)
                        Else
                            chkTweak.Text = Check
                            tweakKey.SetValue("NoUserNameInStartMenu", 0, RegistryValueType.Dword)
                        End If
                        tweakKey.Close()
                    Catch ex As Exception
                        TweakName = "No Username In Start Menu"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 10
                    Try
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("NoStartMenuMorePrograms", "StartMenuTweaks"), "NoStartMenuMorePrograms")
                        '----backup the registry key
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                        If tweakKey Is Nothing Then
                            tweakKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                        End If
                        If Not System.IO.File.Exists(whichTweak) Then
                            tweakKey.ToBinary(whichTweak)
                        End If
                        If chkTweak.Checked = True Then
                            chkTweak.Text = Uncheck
                            ' Checked writes 1, which AfterSelect reads back as checked. Unchecked
                            ' writes 0 rather than removing the value.
                            tweakKey.SetValue("NoStartMenuMorePrograms", 1, RegistryValueType.Dword)
                        Else
                            chkTweak.Text = Check
                            tweakKey.SetValue("NoStartMenuMorePrograms", 0, RegistryValueType.Dword)
                        End If

                        tweakKey.Close()

                    Catch ex As Exception
                        TweakName = "No Start Menu More Programs"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 11
                    Try
                        '--Max Recent Documents
                        '----check to see if the folder for the page of tweaks exists by date
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("MaxRecentDocs", "StartMenuTweaks"), "MaxRecentDocs")
                        '----backup the registry key
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True)
                        If tweakKey Is Nothing Then
                            tweakKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer")
                        End If
                        If Not System.IO.File.Exists(whichTweak) Then
                            tweakKey.ToBinary(whichTweak)
                        End If
                        ' The spin value goes straight in as a DWORD.
                        ' seRecentDocCount_EditValueChanged keeps it from being negative.
                        tweakKey.SetValue("MaxRecentDocs", seRecentDocCount.EditValue, RegistryValueType.Dword)
                        ' No caption changes here, because the checkbox is hidden for this tweak
                        ' and its state is not part of the save.
                        tweakKey.Close()

                    Catch ex As Exception
                        TweakName = "Max Recent Documents"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 12
                    Try
                        'Show Control Panel - Not sure about this
                        '----check to see if the folder for the page of tweaks exists by date
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("CascadeControlPanel", "StartMenuTweaks"), "CascadeControlPanel")
                        '----backup the registry key
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        ' In the classic branch the cascade setting is a YES or NO string. In the
                        ' other branch, checked writes 2 and unchecked writes 0. AfterSelect
                        ' treats only 2 as checked.
                        If IsClassic Then
                            If Not System.IO.File.Exists(whichTweak) Then
                                tweakKey.ToBinary(whichTweak)
                            End If
                            If chkTweak.Checked = True Then
                                chkTweak.Text = Uncheck
                                tweakKey.SetValue("CascadeControlPanel", "YES", RegistryValueType.String)
                            Else
                                chkTweak.Text = Check
                                tweakKey.SetValue("CascadeControlPanel", "NO", RegistryValueType.String)
                            End If
                        Else
                            If Not System.IO.File.Exists(whichTweak) Then
                                tweakKey.ToBinary(whichTweak)
                            End If
                            If chkTweak.Checked = True Then
                                chkTweak.Text = Uncheck
                                ' Checked is written as 2, matching the value AfterSelect shows as
                                ' checked. A stored 1, for example, would have read as unchecked
                                ' and becomes 0 when saved unchecked.
                                tweakKey.SetValue("Start_ShowControlPanel", 2, RegistryValueType.Dword)
                            Else
                                chkTweak.Text = Check
                                ' Unchecked writes 0. AfterSelect would show 0 and 1 alike as
                                ' unchecked.
                                tweakKey.SetValue("Start_ShowControlPanel", 0, RegistryValueType.Dword)
                            End If
                        End If
                        tweakKey.Close()
                    Catch ex As Exception
                        TweakName = "Show Control Panel"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try

                Case 13
                    Try
                        'Show Network Connections
                        '----check to see if the folder for the page of tweaks exists by date
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("CascadeNetworkConnections", "StartMenuTweaks"), "CascadeNetworkConnections")
                        '----backup the registry key
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        If Not System.IO.File.Exists(whichTweak) Then
                            tweakKey.ToBinary(whichTweak)
                        End If
                        ' Tweaks 13 to 16 write only when the Advanced key was opened. They use
                        ' the same YES/NO string for the classic menu and the same 2 or 0 DWORD
                        ' for the newer one as tweak 12.
                        If Not tweakKey Is Nothing Then
                            If IsClassic Then
                                If chkTweak.Checked = True Then
                                    chkTweak.Text = Uncheck
                                    tweakKey.SetValue("CascadeNetworkConnections", "YES", RegistryValueType.String)
                                Else
                                    chkTweak.Text = Check
                                    tweakKey.SetValue("CascadeNetworkConnections", "NO", RegistryValueType.String)
                                End If
                            Else
                                If chkTweak.Checked = True Then
                                    chkTweak.Text = Uncheck
                                    tweakKey.SetValue("Start_ShowNetCon", 2, RegistryValueType.Dword)
                                Else
                                    chkTweak.Text = Check
                                    tweakKey.SetValue("Start_ShowNetCon", 0, RegistryValueType.Dword)
                                End If
                            End If
                            tweakKey.Close()
                        End If

                    Catch ex As Exception
                        TweakName = "Show Network Connections"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 14
                    Try
                        '--Show My Documents
                        '----check to see if the folder for the page of tweaks exists by date
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("CascadeMyDocuments", "StartMenuTweaks"), "CascadeMyDocuments")
                        '----backup the registry key
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        If Not System.IO.File.Exists(whichTweak) Then
                            tweakKey.ToBinary(whichTweak)
                        End If
                        If Not tweakKey Is Nothing Then
                            If IsClassic Then
                                If chkTweak.Checked = True Then
                                    chkTweak.Text = Uncheck
                                    tweakKey.SetValue("CascadeMyDocuments", "YES", RegistryValueType.String)
                                Else
                                    chkTweak.Text = Check
                                    tweakKey.SetValue("CascadeMyDocuments", "NO", RegistryValueType.String)
                                End If
                            Else
                                If chkTweak.Checked = True Then
                                    chkTweak.Text = Uncheck
                                    ' Checked writes 2 and unchecked 0, so the next selection of
                                    ' this tweak reads back the state just saved.
                                    tweakKey.SetValue("Start_ShowMyDocs", 2, RegistryValueType.Dword)
                                Else
                                    chkTweak.Text = Check
                                    tweakKey.SetValue("Start_ShowMyDocs", 0, RegistryValueType.Dword)
                                End If
                            End If
                            tweakKey.Close()
                        End If

                    Catch ex As Exception
                        TweakName = "Show My Documents"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 15
                    Try
                        '--Show Printers
                        '----check to see if the folder for the page of tweaks exists by date
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("CascadePrinters", "StartMenuTweaks"), "CascadePrinters")
                        '----backup the registry key
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        If Not System.IO.File.Exists(whichTweak) Then
                            tweakKey.ToBinary(whichTweak)
                        End If
                        If Not tweakKey Is Nothing Then
                            If IsClassic Then
                                If chkTweak.Checked = True Then
                                    chkTweak.Text = Uncheck
                                    tweakKey.SetValue("CascadePrinters", "YES", RegistryValueType.String)
                                Else
                                    chkTweak.Text = Check
                                    tweakKey.SetValue("CascadePrinters", "NO", RegistryValueType.String)
                                End If
                            Else
                                If chkTweak.Checked = True Then
                                    chkTweak.Text = Uncheck
                                    ' Start_ShowPrinters is written as 2 for checked, the only
                                    ' value AfterSelect shows as checked.
                                    tweakKey.SetValue("Start_ShowPrinters", 2, RegistryValueType.Dword)
                                Else
                                    chkTweak.Text = Check
                                    tweakKey.SetValue("Start_ShowPrinters", 0, RegistryValueType.Dword)
                                End If
                            End If
                            tweakKey.Close()
                        End If

                    Catch ex As Exception
                        TweakName = "Show Printers"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
                Case 16
                    Try
                        '--Show My Pictures
                        '----check to see if the folder for the page of tweaks exists by date
                        Dim whichTweak As String = ReturnFileName(CheckForFolder("CascadeMyPictures", "StartMenuTweaks"), "CascadeMyPictures")
                        '----backup the registry key 
                        Dim tweakKey As RegistryKey = RegistryDatabase.OpenBaseKey(RegistryRootKey.CURRENT_USER).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
                        If Not System.IO.File.Exists(whichTweak) Then
                            tweakKey.ToBinary(whichTweak)
                        End If
                        If Not tweakKey Is Nothing Then
                            If IsClassic Then
                                If chkTweak.Checked = True Then
                                    chkTweak.Text = Uncheck
                                    tweakKey.SetValue("CascadeMyPictures", "YES", RegistryValueType.String)
                                Else
                                    chkTweak.Text = Check
                                    tweakKey.SetValue("CascadeMyPictures", "NO", RegistryValueType.String)
                                End If
                            Else
                                If chkTweak.Checked = True Then
                                    chkTweak.Text = Uncheck
                                    ' As with tweaks 12 to 15, 2 means checked and 0 unchecked for
                                    ' Start_ShowMyPics.
                                    tweakKey.SetValue("Start_ShowMyPics", 2, RegistryValueType.Dword)
                                Else
                                    chkTweak.Text = Check
                                    tweakKey.SetValue("Start_ShowMyPics", 0, RegistryValueType.Dword)
                                End If
                            End If
                            tweakKey.Close()
                        End If

                    Catch ex As Exception
                        TweakName = "Show My Pictures"
                        meInfo.Text = SaveErrMsg & TweakName
                    End Try
            End Select
        Catch ex As Exception
            ' If something escapes the per-case catches, the cursor is restored and Save is
            ' disabled here as well.
            Me.Cursor = Cursors.Default
            btnSave.Enabled = False
        End Try
        ' After any save, successful or not, Save is disabled. Another save needs another change
        ' in the editors.
        Me.Cursor = Cursors.Default
        btnSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves the tweak for the selected node. When no node is selected, nothing happens.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If tvTweaks.SelectedNode Is Nothing Then
            Exit Sub
        End If
        ' The root node's Nothing Tag converts to 0. SaveTweaks(0) matches no Case and only resets
        ' the cursor and the Save button.
        Dim whichTweak As Integer = tvTweaks.SelectedNode.Tag
        ' SaveTweaks reads the editors directly, so the state of chkTweak, teSpeedMenu or
        ' seRecentDocCount at the moment of the click is what gets written.
        SaveTweaks(whichTweak)

    End Sub
End Class
