' Presents six network server registry tweaks as a tree, shows each one's stored description and
' current registry value, and writes the user's choice back after backing up the registry key. On
' load the form connects to the tweak information database and builds the tree. Each tweak node
' and its child carry the same integer Tag, which both tvTweaks_AfterSelect and SaveTweaks switch
' on. AfterSelect fills the checkbox, combo or spin editor from the registry and leaves Save
' disabled; the change handlers re-enable it only once isLoaded is set. SaveTweaks then creates a
' dated backup folder, saves the key to a .reg file and sets the DWORD value.
Imports System.IO
Imports Boss.BossFunctions
Imports VistaDB
Imports BlackBytes.Registry

''' <summary>
''' The class overrides Heading, ID and Section, so its base type declares them as overridable
''' read-only properties.
''' </summary>
Public Class NetworkServerTweaksForm

   ''' <summary>
   ''' Set only after the database opens and the tree is built; until then the three change handlers
   ''' return early, so no edit can enable Save.
   ''' </summary>
   Private isLoaded As Boolean = False
   Private db As VistaDBDatabase
   ''' <summary>
   ''' Reopened, filtered and closed on every tree selection, and closed again before any registry
   ''' access in each case.
   ''' </summary>
   Private table As VistaDBTable

   ''' <summary>
   ''' Checkbox captions: Uncheck is shown when the tweak reads as active, Check when it reads as
   ''' inactive. Create holds the same text as Check and is the caption set before a selected
   ''' tweak's registry value is read.
   ''' </summary>
   Private Const Uncheck As String = "Uncheck to disable"
   Private Const Check As String = "Check to enable"
   Private Const Create As String = "Check to enable"
   ''' <summary>
   ''' TweakName is empty when the load handler builds the two messages below, so each message is
   ''' completed at the point of use by appending the tweak's title or the node text.
   ''' </summary>
   Private TweakName As String = ""
   Private OpenErrMsg As String = ""
   Private SaveErrMsg As String = ""

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call
   End Sub

#Region " Page Properties "

   ''' <summary>
   ''' Fixed caption for this page, returned through an override of the base type's read-only
   ''' property.
   ''' </summary>
   Public Overrides ReadOnly Property Heading() As String
      Get
         Return "Network - Server Tweaks"
      End Get
   End Property

   Public Overrides ReadOnly Property ID() As String
      Get
         Return "PRO$_BOSS_1"
      End Get
     End Property

     Public Overrides ReadOnly Property Section() As String
         Get
             Return "NetworkTweaks"
         End Get
     End Property

#End Region

#Region " Page Help "

     Private Sub LoadHelp()
     End Sub

#End Region

#Region " Build Tweaks Tree "

     ''' <summary>
     ''' Adds one root node with a Nothing Tag and six tweak nodes under it, each with a child
     ''' naming the supported Windows versions. A tweak node and its child share a Tag from 1 to 6,
     ''' so selecting either leads to the same case in tvTweaks_AfterSelect and SaveTweaks. The
     ''' progress bar maximum is 6 and is stepped once per tweak, so it ends full before being
     ''' hidden and reset to 100.
     ''' </summary>
     Private Sub BuildTree()
         statusInfo.ImageIndex = 4
         ' Image 4 and this caption mark the loading state; both are cleared at the end of the
         ' method.
         statusInfo.Caption = "Loading available information. Please Wait."
         pBar.Maximum = 6
         barProgress.EditValue = 0
         barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
         ' Application.DoEvents lets the status caption and progress bar repaint while the tree is
         ' built on the UI thread.
         Application.DoEvents()

         Dim Tnode As New TreeNode
         Tnode.Text = "Network Tweaks - Server"
         ' A Nothing Tag marks the root; tvTweaks_AfterSelect hides all editors and the Save
         ' button for it.
         Tnode.Tag = Nothing
         Tnode.ImageIndex = 0
         Tnode.SelectedImageIndex = 0

         Me.tvTweaks.Nodes.Add(Tnode)

         ' Optimize Windows Server Service
         Tnode = New TreeNode
         Tnode.Text = "Optimize Windows Server Service"
         ' The Tag matches the tweakId literal used in tvTweaks_AfterSelect: 115 for Tag 1, rising
         ' by one to 120 for Tag 6.
         Tnode.Tag = 1
         Tnode.ImageIndex = 2
         Tnode.SelectedImageIndex = 1
         ' Tweak nodes are added under Nodes(0), the root, so every tweak sits one level below it.
         Me.tvTweaks.Nodes(0).Nodes.Add(Tnode)

         Dim Inode As New TreeNode
         ' Info children are drawn in navy Arial 9 and use image 3, setting them apart from tweak
         ' nodes, which use image 2, or 1 when selected.
         Inode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
         Inode.ForeColor = Color.Navy
         Inode.Text = "Windows 2000/XP"
         ' The info child repeats its parent's Tag so that clicking the version line shows the
         ' same tweak.
         Inode.Tag = 1
         Inode.ImageIndex = 3
         Inode.SelectedImageIndex = 3
         Tnode.Nodes.Add(Inode)

         ' Automatic DNS Cache
         ' Description: This tweak allows you to enable or disable the auto-creation
         ' of the DNS cache.
         ' HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\DNS\Parameters
         ' "AutoCacheUpdate" = dword:00000000
         barProgress.EditValue += 1
         Application.DoEvents()

         Tnode = New TreeNode
         Tnode.Text = "Disable automatic DNS Server cache"
         Tnode.Tag = 2
         Tnode.ImageIndex = 2
         Tnode.SelectedImageIndex = 1
         Me.tvTweaks.Nodes(0).Nodes.Add(Tnode)

         Inode = New TreeNode
         Inode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
         Inode.ForeColor = Color.Navy
         Inode.Text = "Windows 2000/XP"
         Inode.Tag = 2
         Inode.ImageIndex = 3
         Inode.SelectedImageIndex = 3
         Tnode.Nodes.Add(Inode)


         ' LAN Auto-Disconnect
         ' HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\LanManServer\Parameters
         barProgress.EditValue += 1
         Application.DoEvents()
         Tnode = New TreeNode
         Tnode.Text = "Change LAN auto-disconnect timeout"
         Tnode.Tag = 3
         Tnode.ImageIndex = 2
         Tnode.SelectedImageIndex = 1
         Me.tvTweaks.Nodes(0).Nodes.Add(Tnode)

         Inode = New TreeNode
         Inode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
         Inode.ForeColor = Color.Navy
         Inode.Text = "Windows 2000/XP"
         Inode.Tag = 3
         Inode.ImageIndex = 3
         Inode.SelectedImageIndex = 3
         Tnode.Nodes.Add(Inode)

         ' Connection Timeout Idle
         ' Description: When you are browsing the Internet and using Windows, especially
         ' with dialup connections, you never really know when the service provider will
         ' time-out and disconnect you for being idle. Why idle if you are doing something
         ' on the Net and using the LAN that have people connecting to you, right?
         ' This advanced tweak will allow you add those idle settings to windows server
         ' connection timeout to remain that you are being active to the Internet, SP, or
         ' LAN server etc.
         ' HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters
         ' "Disc dword:0000000f 15 (This is bad)
         barProgress.EditValue += 1
         Application.DoEvents()

         Tnode = New TreeNode
         Tnode.Text = "Specify idle timeouts for server connection"
         Tnode.Tag = 4
         Tnode.ImageIndex = 2
         Tnode.SelectedImageIndex = 1

         Me.tvTweaks.Nodes(0).Nodes.Add(Tnode)

         Inode = New TreeNode
         Inode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
         Inode.ForeColor = Color.Navy
         Inode.Text = "Windows 2000/XP"
         Inode.Tag = 4
         Inode.ImageIndex = 3
         Inode.SelectedImageIndex = 3
         Tnode.Nodes.Add(Inode)

         ' Search for network folders & printers
         ' Description: This tweak allows you to change the search for network
         ' folders and printers. If your network doesn't have folders and printers,
         ' or you do not use windows to scan for network folders or printers, then
         ' enable the tweak. It will keep you from waiting for windows to find nothing.
         ' HKEY_CURRENT_USER\Software\Microsoft\Windows\Currentversion\Explorer\Advanced
         ' "NoNetCrawling" = dword:00000001
         barProgress.EditValue += 1
         Application.DoEvents()

         Tnode = New TreeNode
         Tnode.Text = "Search for network folders and printers"
         Tnode.Tag = 5
         Tnode.ImageIndex = 2
         Tnode.SelectedImageIndex = 1

         Me.tvTweaks.Nodes(0).Nodes.Add(Tnode)

         Inode = New TreeNode
         Inode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
         Inode.ForeColor = Color.Navy
         Inode.Text = "All Windows"
         Inode.Tag = 5
         Inode.ImageIndex = 3
         Inode.SelectedImageIndex = 3
         Tnode.Nodes.Add(Inode)

     ' Disable printer server browse thread.
     ' Description: provides a way to control whether the print spooler "broadcasts"
     ' the printers shared on this machine. In most cases, this should be set to 0,
     ' which simply means "broadcast if it is indeed a print server". This value will
     ' be set to 1 to eliminate any broadcast of Print Server Announcements.
     ' HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Control\Print
     ' "DisableServerThread"=dword:00000000
     barProgress.EditValue += 1
     Application.DoEvents()

         Tnode = New TreeNode
         Tnode.Text = "Disable printer server browse thread"
         Tnode.Tag = 6
         Tnode.ImageIndex = 2
         Tnode.SelectedImageIndex = 1
         Me.tvTweaks.Nodes(0).Nodes.Add(Tnode)

         Inode = New TreeNode
         Inode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
         Inode.ForeColor = Color.Navy
         Inode.Text = "Windows 2000/XP"
         Inode.Tag = 6
         Inode.ImageIndex = 3
         Inode.SelectedImageIndex = 3
         Tnode.Nodes.Add(Inode)
         barProgress.EditValue += 1
         Application.DoEvents()

         ' Selecting the root fires AfterSelect for a Nothing Tag, which hides the editors before
         ' the user picks a tweak.
         Me.tvTweaks.ExpandAll()
         Me.tvTweaks.SelectedNode = Me.tvTweaks.Nodes(0)
         statusInfo.ImageIndex = -1
         statusInfo.Caption = ""
         ' Restores the progress bar to its idle maximum and hides it.
         pBar.Maximum = 100
         barProgress.EditValue = 0
         barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
     End Sub

#End Region

#Region " Create Registry Backup Folders "

     ''' <summary>
     ''' Ensures each level of the backup tree exists under the application folder and returns the
     ''' innermost one:
     ''' archives\TweakRegistryBackups\NetworkTweaks\&lt;whichPage&gt;\&lt;whichTweak&gt;\&lt;FileDateStamp()&gt;.
     ''' Every caller passes "NetworkTweaks" as whichPage, so for example whichTweak "LANDisconnect"
     ''' yields ...\TweakRegistryBackups\NetworkTweaks\NetworkTweaks\LANDisconnect\ followed by the
     ''' stamp. Existing folders are left untouched.
     ''' </summary>
     Private Function CheckForFolder(ByVal whichTweak As String, ByVal whichPage As String) As String
         If Not Directory.Exists(Application.StartupPath & "\archives") Then
             Directory.CreateDirectory(Application.StartupPath & "\archives")
         End If

         If Not Directory.Exists(Application.StartupPath & "\archives\TweakRegistryBackups") Then
             Directory.CreateDirectory(Application.StartupPath & "\archives\TweakRegistryBackups")
         End If

         Dim TweakPath As String = Application.StartupPath & "\archives\TweakRegistryBackups\" & "NetworkTweaks"

         If Not Directory.Exists(TweakPath) Then
             Directory.CreateDirectory(TweakPath)
         End If

         Dim PageTweakPath As String = TweakPath & "\" & whichPage

         If Not Directory.Exists(PageTweakPath) Then
             Directory.CreateDirectory(PageTweakPath)
         End If

         Dim WhichTweakPath As String = PageTweakPath & "\" & whichTweak

         If Not Directory.Exists(WhichTweakPath) Then
             Directory.CreateDirectory(WhichTweakPath)
         End If

         ' One folder is made per stamp value; a later save that gets the same stamp reuses the
         ' folder.
         Dim folderDate As String = FileDateStamp()
         Dim rtnPath As String = WhichTweakPath & "\" & folderDate

         If Not Directory.Exists(rtnPath) Then
             Directory.CreateDirectory(rtnPath)
         End If

         Return rtnPath
     End Function

     ''' <summary>
     ''' Joins the folder with "regBackup_", the given word, another FileDateStamp() result and
     ''' ".reg". SaveTweaks always passes "NetworkTweaks" here, so the file is
     ''' regBackup_NetworkTweaks_&lt;stamp&gt;.reg and the tweak is told apart only by its folder.
     ''' </summary>
     Private Function ReturnFileName(ByVal tweakPath As String, ByVal whichTweak As String) As String
         Return tweakPath & "\" & "regBackup_" & whichTweak & "_" & FileDateStamp() & ".reg"
     End Function

#End Region


#Region " Select Tweaks "

     ''' <summary>
     ''' Builds the open and save error prefixes, connects to data\tweakInfo.vdb under the
     ''' application folder, binds the tweakInfo table and builds the tree. Any failure is shown in
     ''' meInfo instead of raised, and isLoaded then stays False.
     ''' </summary>
     Private Sub NetworkServerTweaksForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
         LoadHelp()
         Me.Refresh()
         OpenErrMsg = "There has been an error trying to access the registry setting for: " & TweakName
         SaveErrMsg = "There has been an error trying to save the new registry setting for: " & TweakName

         Try
             ' The database file path is fixed relative to the executable's folder.
             db = New VistaDB.VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
             db.Connect()
             table = New VistaDB.VistaDBTable(db, "tweakInfo")

             BuildTree()
             ' isLoaded is set last, so a connection or tree failure leaves the change handlers
             ' inert.
             isLoaded = True
             meInfo.Text = "This page of tweaks will let fine tune your registry network server settings where possible."
         Catch ex As Exception
             ' The exception message follows the fixed text on a new line.
             meInfo.Text = "There has been an error trying to load the tweak information." & ControlChars.CrLf & ex.Message
         Finally
         End Try
     End Sub

     ''' <summary>
     ''' Any checkbox change after load enables Save, including changes made in code by
     ''' tvTweaks_AfterSelect; that is why each of its cases disables Save again in Finally.
     ''' </summary>
     Private Sub chkTweak_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTweak.CheckedChanged
         If Not isLoaded Then
             Exit Sub
         Else
             If Not btnSave.Enabled Then
                 btnSave.Enabled = True
             End If
         End If
     End Sub

     ''' <summary>
     ''' Same gate for the spin editor used by the two timeout tweaks.
     ''' </summary>
     Private Sub seSpace_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles seSpace.EditValueChanged
         If Not isLoaded Then
             Exit Sub
         Else
             If Not btnSave.Enabled Then
                 btnSave.Enabled = True
             End If
         End If
     End Sub

     ''' <summary>
     ''' Same gate for the combo used by the server-service tweak.
     ''' </summary>
     Private Sub cbItem_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbItem.SelectedValueChanged
         If Not isLoaded Then
             Exit Sub
         Else
             If Not btnSave.Enabled Then
                 btnSave.Enabled = True
             End If
         End If
     End Sub

   ''' <summary>
   ''' Resets every editor, reads the tweak's description memo from the table by tweakId, then opens
   ''' the tweak's registry key and sets the editor to match the stored value. The combo serves Tag
   ''' 1, the spin editor Tags 3 and 4, and the checkbox Tags 2, 5 and 6. A missing key or value
   ''' falls back to the unchecked state, the first combo item, or a timeout of 0 or 15. Save is
   ''' left disabled because loading values fires the change handlers.
   ''' </summary>
   Private Sub tvTweaks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect
      Dim rkey As BlackBytes.Registry.RegistryKey
      Dim Start As Integer
      ' Root node, or any node without a Tag: hide all editors and Save and clear the text.
      If e.Node.Tag Is Nothing Then
         pnlText.Visible = False
         pnlCombo.Visible = False
         chkTweak.Visible = False
         Me.btnSave.Visible = False
         Me.meInfo.Text = ""
         Exit Sub
      Else
         ' Default state for a tweak: checkbox visible but disabled with the Create caption; the
         ' checkbox cases enable it again before reading their value.
         pnlText.Visible = False
         pnlCombo.Visible = False
         chkTweak.Visible = True
         chkTweak.Checked = False
         chkTweak.Enabled = False
         chkTweak.Text = Create
         btnSave.Visible = True
         btnSave.Enabled = False
         meInfo.Text = ""

         Try
            ' The table is opened and rewound on each selection and closed inside each case before
            ' the registry read; a failure in these table calls is handled by the outer Catch,
            ' which closes it.
            table.Open()
            table.First()

            ' CInt of the Tag picks the case; Tags outside 1 to 6 match no case.
            Select Case CInt(e.Node.Tag)
               Case 1 ' Optimize Windows Server Service
                  ' Filter to the matching row, then read its "tweak" memo into meInfo as the
                  ' description.
                  table.SetFilter("tweakId = 115")
                  Me.meInfo.Text = table.GetMemo("tweak")
                  table.Close()
                  Try
                     Me.chkTweak.Visible = False
                     lComboTitle.Text = "Functionality:"
                     Me.cbItem.Properties.Items.Clear()
                     Me.cbItem.Properties.Items.Add("1 - Minimize Memory")
                     Me.cbItem.Properties.Items.Add("2 - Balance")
                     Me.cbItem.Properties.Items.Add("3 - Max. Network Throughput")
                     pnlCombo.Visible = True
                     pnlCombo.Enabled = True

                     ' Tags 1, 3 and 4 all read the LanmanServer parameters key (Size,
                     ' Autodisconnect, Disc); the path's letter case differs between cases, but
                     ' registry key names are not case-sensitive.
                     rkey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\lanmanserver\parameters", False)
                     If Not rkey Is Nothing Then
                        If rkey.QueryOnValueExist("Size") Then
                           ' Combo items are listed in Size order, so the stored Size maps to
                           ' index Size minus 1: Size 3 selects "3 - Max. Network Throughput" at
                           ' index 2.
                           cbItem.SelectedIndex = rkey.QueryDwordValue("Size") - 1
                        Else
                           cbItem.SelectedIndex = 0
                        End If
                        rkey.Close()
                     Else
                        cbItem.SelectedIndex = 0
                     End If
                  Catch ex As Exception
                     ' On a read failure the combo is reset to its first item and its panel
                     ' disabled so no value can be chosen from it.
                     meInfo.Text = OpenErrMsg & " Optimize Windows Server Service"
                     btnSave.Enabled = False
                     cbItem.SelectedIndex = 0
                     pnlCombo.Enabled = False
                  Finally
                     ' Setting SelectedIndex above fires cbItem_SelectedValueChanged, which
                     ' enables Save; this resets it so an unchanged selection cannot be saved.
                     btnSave.Enabled = False
                  End Try
               Case 2 ' Disable Automatic DNS Server Cache.
                  table.SetFilter("tweakId = 116")
                  Me.meInfo.Text = table.GetMemo("tweak")
                  table.Close()
                  Try
                     chkTweak.Enabled = True
                     ' The key is opened with False here and reopened with True in SaveTweaks,
                     ' which is where values are written.
                     rKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\DNS\Parameters", False)
                     If Not rKey Is Nothing Then
                        If rKey.QueryOnValueExist("AutoCacheUpdate") Then
                           ' reverse because disable is default in vista.
                           Start = rkey.QueryDwordValue("AutoCacheUpdate")
                           ' AutoCacheUpdate 0 shows as checked and any other number as unchecked;
                           ' SaveTweaks writes 0 for checked and 1 for unchecked, matching this.
                           If Start = 0 Then
                              chkTweak.Checked = True
                              chkTweak.Text = Uncheck
                           Else
                              chkTweak.Checked = False
                              chkTweak.Text = Check
                           End If
                        Else
                           ' No AutoCacheUpdate value reads as unchecked, as does a missing key
                           ' below.
                           chkTweak.Checked = False
                           chkTweak.Text = Check
                        End If
                        rkey.Close()
                     Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                     End If
                  Catch ex As Exception
                     meInfo.Text = OpenErrMsg & " Control Automatic DNS Server Caching"
                     btnSave.Enabled = False
                     chkTweak.Enabled = False
                  Finally
                     btnSave.Enabled = False
                  End Try
               Case 3 'LAN auto-disconnect timeout
                  table.SetFilter("tweakId = 117")
                  Me.meInfo.Text = table.GetMemo("tweak")
                  table.Close()
                  Try
                     Me.chkTweak.Visible = False
                     lText.Text = "Time-out:"
                     seSpace.Properties.MinValue = 0
                     ' 4294967295 is the largest unsigned 32-bit number, the full range of a DWORD
                     ' value.
                     seSpace.Properties.MaxValue = 4294967295
                     Me.pnlText.Visible = True

                     rkey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters", False)
                     If Not rkey Is Nothing Then
                        If rkey.QueryOnValueExist("Autodisconnect") Then
                           Start = rkey.QueryDwordValue("Autodisconnect")
                           ' The stored Autodisconnect number is shown unchanged; a missing key or
                           ' value shows 0.
                           Me.seSpace.EditValue = Start
                        Else
                           Me.seSpace.EditValue = 0
                        End If
                        rkey.Close()
                     Else
                        Me.seSpace.EditValue = 0
                     End If
                  Catch ex As Exception
                     meInfo.Text = OpenErrMsg & " Change LAN Auto-Disconnect Timeout"
                     btnSave.Enabled = False
                     seSpace.EditValue = 0
                     pnlText.Enabled = False
                     pnlText.Enabled = True
                  Finally
                     btnSave.Enabled = False
                  End Try
               Case 4 ' Specify Idle Timeouts for Server Connections
                  table.SetFilter("tweakId = 118")
                  Me.meInfo.Text = table.GetMemo("tweak")
                  table.Close()
                  Try
                     Me.chkTweak.Visible = False
                     lText.Text = "Time-out:"
                     seSpace.Properties.MinValue = 0
                     seSpace.Properties.MaxValue = 4294967295
                     Me.pnlText.Visible = True
                     Me.pnlText.Enabled = True
                     rkey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters", False)
                     If Not rkey Is Nothing Then
                        If rkey.QueryOnValueExist("Disc") Then
                           Start = rkey.QueryDwordValue("Disc")
                           Me.seSpace.EditValue = Start
                        Else
                           ' A missing Disc value shows 15, and a read failure also resets the
                           ' editor to 15.
                           Me.seSpace.EditValue = 15
                        End If
                        rkey.Close()
                     Else
                        Me.seSpace.EditValue = 15
                     End If
                  Catch ex As Exception
                     meInfo.Text = OpenErrMsg & " Specify Idle Timeouts for Server Connections"
                     seSpace.EditValue = 15
                     btnSave.Enabled = False
                     pnlText.Enabled = False
                  Finally
                     btnSave.Enabled = False
                  End Try
               Case 5  ' Search for Network Folders & Printers
                  table.SetFilter("tweakId = 119")
                  Me.meInfo.Text = table.GetMemo("tweak")
                  table.Close()
                  Try
                     chkTweak.Enabled = True
                     rKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", False)
                     If Not rKey Is Nothing Then
                        If rKey.QueryOnValueExist("NoNetCrawling") Then
                           Start = rKey.QueryDwordValue("NoNetCrawling")
                           ' NoNetCrawling 0 reads as checked and any other value as unchecked;
                           ' SaveTweaks writes 0 for checked and 1 for unchecked.
                           If Start = 0 Then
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
                        rKey.Close()
                     Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                     End If
                  Catch ex As Exception
                     meInfo.Text = OpenErrMsg & " Search for Network Folders & Printers"
                     chkTweak.Enabled = False
                     btnSave.Enabled = False
                  Finally
                     btnSave.Enabled = False
                  End Try
               Case 6 ' Disable Printer Server Browse Thread
                  table.SetFilter("tweakId = 120")
                  Me.meInfo.Text = table.GetMemo("tweak")
                  table.Close()
                  Try
                     chkTweak.Enabled = True
                     rKey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Control\Print", False)
                     If Not rKey Is Nothing Then
                        If rKey.QueryOnValueExist("DisableServerThread") Then
                           Start = rKey.QueryDwordValue("DisableServerThread")
                           ' Unlike the DNS and network-search tweaks, this one is checked when
                           ' DisableServerThread is 1; 0 or any other value reads as unchecked.
                           If Start = 1 Then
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
                        rKey.Close()
                     Else
                        chkTweak.Checked = False
                        chkTweak.Text = Check
                     End If
                  Catch ex As Exception
                     meInfo.Text = OpenErrMsg & " Disable Printer Server Browse Thread"
                     chkTweak.Enabled = False
                     btnSave.Enabled = False
                  Finally
                     btnSave.Enabled = False
                  End Try
            End Select
         Catch ex As Exception
            ' Table failures land here: close the table, ignoring any close error, and show the
            ' node's text with the exception message.
            Try
               table.Close()
            Catch
            End Try
            meInfo.Text = "There has been an error trying to read the information for: " & e.Node.Text & ControlChars.CrLf & ex.Message
         Finally
         End Try
      End If
   End Sub

   ''' <summary>
   ''' Passes the selected node's Tag to SaveTweaks; Save is hidden for the root, whose Tag is
   ''' Nothing.
   ''' </summary>
   Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
      If tvTweaks.SelectedNode Is Nothing Then
         Exit Sub
      Else
         Dim tweakId As Integer = CInt(tvTweaks.SelectedNode.Tag)
         SaveTweaks(tweakId)
      End If
   End Sub

   ''' <summary>
   ''' For each Tag, opens the tweak's registry key with write access, saves a backup of the key to
   ''' a dated .reg file if that file does not exist yet, then writes the new DWORD value and
   ''' reports in meInfo. If the key cannot be opened, nothing is written and no message is shown,
   ''' but Save is still disabled. On any exception the key is closed, the error is appended and
   ''' Save keeps its current state.
   ''' </summary>
   Private Sub SaveTweaks(ByVal pID As Integer)
      Cursor = Cursors.WaitCursor
      Dim regBakFile As String
      Dim rkey As BlackBytes.Registry.RegistryKey = Nothing
      Dim CmbInt As Integer

      Try
         Select Case pID
            Case 1 ' OptimizeService
               ' The combo index is one less than the Size number: "2 - Balance" at index 1 writes
               ' Size 2.
               CmbInt = cbItem.SelectedIndex + 1
               ' Backup path, for example
               ' ...\NetworkTweaks\NetworkTweaks\OptimizeService\<stamp>\regBackup_NetworkTweaks_<stamp>.reg.
               regBakFile = ReturnFileName(CheckForFolder("OptimizeService", "NetworkTweaks"), "NetworkTweaks")

               rkey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\lanmanserver\parameters", True)
               If Not rkey Is Nothing Then
                  ' The backup is written only when no file of that name exists, so a second save
                  ' with the same stamp keeps the first backup, taken before the earlier change.
                  ' meInfo.Text is replaced here, so the description disappears and later lines
                  ' append to this message.
                  If Not System.IO.File.Exists(regBakFile) Then
                     rkey.ToBinary(regBakFile)
                     meInfo.Text = "Registry key backed up to: " & regBakFile & ControlChars.CrLf
                  End If

                  ' Both branches write the same value; only the message differs, telling an
                  ' update from a newly created value.
                  If rkey.QueryOnValueExist("Size") Then
                     rkey.SetValue("Size", CmbInt, RegistryValueType.Dword)
                     Me.meInfo.AppendText("Registry change completed." + ControlChars.CrLf)
                  Else
                     rkey.SetValue("Size", CmbInt, RegistryValueType.Dword)
                     Me.meInfo.AppendText("Registry value created and saved." + ControlChars.CrLf)
                  End If
                  rkey.Close()
               End If
            Case 2 ' DisableDNSCache
               regBakFile = ReturnFileName(CheckForFolder("DisableDNSCache", "NetworkTweaks"), "NetworkTweaks")

               rkey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\DNS\Parameters", True)
               If Not rkey Is Nothing Then
                  If Not System.IO.File.Exists(regBakFile) Then
                     rkey.ToBinary(regBakFile)
                     meInfo.Text = "Registry key backed up to: " & regBakFile & ControlChars.CrLf
                  End If

                  ' Checked writes 0 and unchecked writes 1, the same mapping tvTweaks_AfterSelect
                  ' reads.
                  If rkey.QueryOnValueExist("AutoCacheUpdate") Then
                     'Reverse because disable is default in vista.
                     If Me.chkTweak.Checked Then
                        rkey.SetValue("AutoCacheUpdate", 0, RegistryValueType.Dword)
                        Me.chkTweak.Text = Uncheck
                        Me.meInfo.AppendText("Registry change completed." + ControlChars.CrLf)
                     Else
                        rkey.SetValue("AutoCacheUpdate", 1, RegistryValueType.Dword)
                        Me.chkTweak.Text = Check
                        Me.meInfo.AppendText("Registry change completed." + ControlChars.CrLf)
                     End If
                  Else
                     ' With no existing AutoCacheUpdate value, only the checked state writes
                     ' anything; unchecked leaves the key without the value.
                     If Me.chkTweak.Checked Then
                        rkey.SetValue("AutoCacheUpdate", 0, RegistryValueType.Dword)
                        Me.chkTweak.Text = Uncheck
                        Me.meInfo.AppendText("Registry value created and saved." + ControlChars.CrLf)
                     End If
                  End If
                  rkey.Close()
               End If
            Case 3 ' Lan Auto-Disconnect
               regBakFile = ReturnFileName(CheckForFolder("LANDisconnect", "NetworkTweaks"), "NetworkTweaks")

               rkey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters", True)
               If Not rkey Is Nothing Then
                  If Not System.IO.File.Exists(regBakFile) Then
                     rkey.ToBinary(regBakFile)
                     meInfo.Text = "Registry key backed up to: " & regBakFile & ControlChars.CrLf
                  End If

                  If rkey.QueryOnValueExist("Autodisconnect") Then
                     ' The spin editor's value is written as a DWORD in both branches.
                     rkey.SetValue("Autodisconnect", Me.seSpace.EditValue, RegistryValueType.Dword)
                     Me.meInfo.AppendText("Registry change completed." + ControlChars.CrLf)
                  Else
                     rkey.SetValue("Autodisconnect", Me.seSpace.EditValue, RegistryValueType.Dword)
                     Me.meInfo.AppendText("Registry value created and saved." + ControlChars.CrLf)
                  End If
                  rkey.Close()
               End If
            Case 4 ' Specify Idle Timeout fro Server Connections
               regBakFile = ReturnFileName(CheckForFolder("ConnectionTimeout", "NetworkTweaks"), "NetworkTweaks")

               rkey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters", True)
               If Not rkey Is Nothing Then
                  If Not System.IO.File.Exists(regBakFile) Then
                     rkey.ToBinary(regBakFile)
                     meInfo.Text = "Registry key backed up to: " & regBakFile & ControlChars.CrLf
                  End If

                  ' Disc comes from the spin editor, with the same update-or-create messages as
                  ' Autodisconnect.
                  If rkey.QueryOnValueExist("Disc") Then
                     rkey.SetValue("Disc", Me.seSpace.EditValue, RegistryValueType.Dword)
                     Me.meInfo.AppendText("Registry change completed." + ControlChars.CrLf)
                  Else
                     rkey.SetValue("Disc", Me.seSpace.EditValue, RegistryValueType.Dword)
                     Me.meInfo.AppendText("Registry value created and saved." + ControlChars.CrLf)
                  End If
                  rkey.Close()
               End If
            Case 5 ' Search for Network Folders & Printers
               regBakFile = ReturnFileName(CheckForFolder("SeachNetworkFolderPrinter", "NetworkTweaks"), "NetworkTweaks")

               ' This tweak is the only one stored under the current user's hive; the other five
               ' keys are under the local machine hive.
               rkey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.CurrentUser).OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", True)
               If Not rkey Is Nothing Then
                  If Not System.IO.File.Exists(regBakFile) Then
                     rkey.ToBinary(regBakFile)
                     meInfo.Text = "Registry key backed up to: " & regBakFile & ControlChars.CrLf
                  End If

                  ' Same checked-to-0 and unchecked-to-1 mapping as tvTweaks_AfterSelect uses for
                  ' this tweak.
                  If rkey.QueryOnValueExist("NoNetCrawling") Then
                     If Me.chkTweak.Checked Then
                        rkey.SetValue("NoNetCrawling", 0, RegistryValueType.Dword)
                        Me.chkTweak.Text = Uncheck
                        Me.meInfo.AppendText("Registry change completed." + ControlChars.CrLf)
                     Else
                        rkey.SetValue("NoNetCrawling", 1, RegistryValueType.Dword)
                        Me.chkTweak.Text = "Check to enable"
                        Me.meInfo.AppendText("Registry change completed." + ControlChars.CrLf)
                     End If
                  Else
                     ' As for the DNS tweak, an unchecked box writes nothing when the value is
                     ' absent.
                     If Me.chkTweak.Checked Then
                        rkey.SetValue("NoNetCrawling", 0, RegistryValueType.Dword)
                        Me.chkTweak.Text = Uncheck
                        Me.meInfo.AppendText("Registry value crreated and saved." + ControlChars.CrLf)
                     End If
                  End If
                  rkey.Close()
               End If
            Case 6 ' disable printer thread
               regBakFile = ReturnFileName(CheckForFolder("DisablePrinterThread", "NetworkTweaks"), "NetworkTweaks")

               rkey = RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.LocalMachine).OpenSubKey("SYSTEM\CurrentControlSet\Control\Print", True)
               If Not rkey Is Nothing Then
                  If Not System.IO.File.Exists(regBakFile) Then
                     rkey.ToBinary(regBakFile)
                     meInfo.Text = "Registry key backed up to: " & regBakFile & ControlChars.CrLf
                  End If

                  ' Checked writes 1 and unchecked writes 0, the reverse of the other two checkbox
                  ' tweaks.
                  If rkey.QueryOnValueExist("DisableServerThread") Then
                     If Me.chkTweak.Checked Then
                        rkey.SetValue("DisableServerThread", 1, RegistryValueType.Dword)
                        Me.chkTweak.Text = Uncheck
                        Me.meInfo.AppendText("Registry change completed." + ControlChars.CrLf)
                     Else
                        rkey.SetValue("DisableServerThread", 0, RegistryValueType.Dword)
                        Me.chkTweak.Text = Check
                        Me.meInfo.AppendText("Registry change completed." + ControlChars.CrLf)
                     End If
                  Else
                     ' Absent value: only a checked box creates it, with 1.
                     If Me.chkTweak.Checked Then
                        rkey.SetValue("DisableServerThread", 1, RegistryValueType.Dword)
                        Me.chkTweak.Text = Uncheck
                        Me.meInfo.AppendText("Registry value crreated and saved." + ControlChars.CrLf)
                     End If
                  End If
                  rkey.Close()
               End If
         End Select
         ' Reached only when no exception occurred; the change handlers enable Save again on the
         ' next edit.
         btnSave.Enabled = False
     Catch ex As Exception
         ' rkey starts as Nothing, so it is closed only if a key had been opened; a failure of
         ' this close is ignored.
         If Not rkey Is Nothing Then
            Try
               rkey.Close()
            Catch
            End Try
         End If
         ' SaveErrMsg is completed with the selected node's text, followed by the exception
         ' message.
         Me.meInfo.AppendText(SaveErrMsg & tvTweaks.SelectedNode.Text & ControlChars.CrLf & ex.Message & ControlChars.CrLf)
         Exit Sub
     Finally
         ' The wait cursor set at the start is restored in every outcome, including the Exit Sub
         ' in Catch.
         Cursor = System.Windows.Forms.Cursors.Default
     End Try
   End Sub

#End Region

 End Class
