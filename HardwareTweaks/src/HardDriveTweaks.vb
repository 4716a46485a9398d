Imports System.IO
Imports BossMisc
Imports Boss.BossFunctions
Imports DevExpress.XtraEditors
Imports BlackBytes.Registry

Public Class HardDriveTweaks
    Inherits BossMisc.PluginPageForm

#Region " Global Variables "
    Private isLoaded As Boolean = False
    Private db As VistaDB.VistaDBDatabase
    Private table As VistaDB.VistaDBTable

    ' Strings for checking disk drive tweaks
    Private Const Uncheck As String = "Uncheck to disable"
	''' <summary>
	''' Create and Check hold the same caption text.
	''' </summary>
	Private Const Check As String = "Check to enable"
	Private Const Create As String = "Check to enable"

	' Temp variables

	Private TweakName As String = ""
	''' <summary>
	''' OpenErrMsg is used for failed registry reads in tvTweaks_AfterSelect. SaveErrMsg is used for
	''' failed writes in SaveTweaks.
	''' </summary>
	Private OpenErrMsg As String = ""
	Private SaveErrMsg As String = ""

#End Region

#Region "Properties"
	Public Overrides ReadOnly Property Heading() As String
		Get
			Return "Disk Drive Tweaks"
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

#Region " Private procedures "

	Private Sub LoadHelp()
	End Sub

	Private Sub BuildTree()

		' Show the progress bar on the main form
		statusInfo.ImageIndex = 4
		statusInfo.Caption = "Loading available tweaks."
		' This maximum equals the six increments below, one per tweak. It must change whenever a
		' tweak is added or removed.
		pBar.Maximum = 6
		barProgress.EditValue = 0
		barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

		' Refresh the screen display
		Application.DoEvents()

		' Create temp variables
		Dim tempNode As TreeNode
        Dim tempChildNode As TreeNode

		' The root's Nothing tag is how tvTweaks_AfterSelect recognises it as a heading and hides
		' the tweak controls.
		tempNode = New TreeNode
		tempNode.Text = "Disk Drive Tweaks"
		tempNode.Tag = Nothing
        tempNode.ImageIndex = 0
        tempNode.SelectedImageIndex = 0
        tvTweaks.Nodes.Add(tempNode)

        tempNode = New TreeNode
        tempNode.Text = "Disable CD burning"
        tempNode.Tag = 1
        tempNode.ImageIndex = 2
        tempNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tempNode)

        tempChildNode = New TreeNode
        tempChildNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        tempChildNode.ForeColor = Color.Navy
        tempChildNode.Text = "Windows XP"
        ' The child node has the same tag as its parent so that it opens the same tweak.
        tempChildNode.Tag = 1
        tempChildNode.ImageIndex = 3
        tempChildNode.SelectedImageIndex = 3
        tempNode.Nodes.Add(tempChildNode)
        barProgress.EditValue += 1

        tempNode = New TreeNode
        tempNode.Text = "Hard Disk space warning"
        tempNode.Tag = 2
        tempNode.ImageIndex = 2
        tempNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tempNode)

        tempChildNode = New TreeNode
        tempChildNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        tempChildNode.ForeColor = Color.Navy
        tempChildNode.Text = "Windows 2000/XP"
        tempChildNode.Tag = 2
        tempChildNode.ImageIndex = 3
        tempChildNode.SelectedImageIndex = 3
        tempNode.Nodes.Add(tempChildNode)
        barProgress.EditValue += 1

        tempNode = New TreeNode
        tempNode.Text = "CD-ROM auto run"
        tempNode.Tag = 3
        tempNode.ImageIndex = 2
        tempNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tempNode)

        tempChildNode = New TreeNode
        tempChildNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        tempChildNode.ForeColor = Color.Navy
        tempChildNode.Text = "Windows 2000/XP"
        tempChildNode.Tag = 3
        tempChildNode.ImageIndex = 3
        tempChildNode.SelectedImageIndex = 3
        tempNode.Nodes.Add(tempChildNode)
        barProgress.EditValue += 1

        tempNode = New TreeNode
        tempNode.Text = "Convert firewire drive to dynamic drive"
        tempNode.Tag = 4
        tempNode.ImageIndex = 2
        tempNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tempNode)

        tempChildNode = New TreeNode
        tempChildNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        tempChildNode.ForeColor = Color.Navy
        tempChildNode.Text = "Windows 2000/XP"
        tempChildNode.Tag = 4
        tempChildNode.ImageIndex = 3
        tempChildNode.SelectedImageIndex = 3
        tempNode.Nodes.Add(tempChildNode)
        barProgress.EditValue += 1

        tempNode = New TreeNode
        tempNode.Text = "48Bit LBA support for large hard drives"
        tempNode.Tag = 5
        tempNode.ImageIndex = 2
        tempNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tempNode)

        tempChildNode = New TreeNode
        tempChildNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        tempChildNode.ForeColor = Color.Navy
        tempChildNode.Text = "Windows 2000/XP"
        tempChildNode.Tag = 5
        tempChildNode.ImageIndex = 3
        tempChildNode.SelectedImageIndex = 3
        tempNode.Nodes.Add(tempChildNode)
        barProgress.EditValue += 1

        tempNode = New TreeNode
        tempNode.Text = "UDMA66 Mode on Intel chipsets"
        tempNode.Tag = 6
        tempNode.ImageIndex = 2
        tempNode.SelectedImageIndex = 1
        tvTweaks.Nodes(0).Nodes.Add(tempNode)

        tempChildNode = New TreeNode
        tempChildNode.NodeFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        tempChildNode.ForeColor = Color.Navy
        tempChildNode.Text = "Windows 2000/XP"
        tempChildNode.Tag = 6
        tempChildNode.ImageIndex = 3
        tempChildNode.SelectedImageIndex = 3
        tempNode.Nodes.Add(tempChildNode)
        barProgress.EditValue += 1

        ' Expand the tree by default
        tvTweaks.ExpandAll()
        ' Selecting the root fires tvTweaks_AfterSelect while isLoaded is still False. The root
        ' has no tag, so the handler only hides the controls and clears the text.
        tvTweaks.SelectedNode = tvTweaks.Nodes(0)

        ' Puts the status bar back to idle: no image, no caption, progress hidden, and the maximum
        ' restored to 100.
        statusInfo.ImageIndex = -1
        statusInfo.Caption = ""
		pBar.Maximum = 100
		barProgress.EditValue = 0
		barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
	End Sub

	''' <summary>
	''' Creates any missing folder level and returns the dated folder for one tweak. Example:
	''' whichPage "DiskDrives" and whichTweak "CdRomAutoRun" give
	''' StartupPath\archives\TweakRegistryBackups\HardwareTweaks\DiskDrives\CdRomAutoRun\&lt;stamp&gt;.
	''' </summary>
	Private Function CheckForFolder(ByVal whichTweak As String, ByVal whichPage As String) As String

		' First check if archive folder exists
        If IO.Directory.Exists(Application.StartupPath & "\archives") = False Then
            IO.Directory.CreateDirectory(Application.StartupPath & "\archives")
        End If

		' Second check if tweak registry backup folder exists
        If IO.Directory.Exists(Application.StartupPath & "\archives\TweakRegistryBackups") = False Then
            IO.Directory.CreateDirectory(Application.StartupPath & "\archives\TweakRegistryBackups")
        End If

		' Third, check if our tweak section folder exists
		Dim archivePath As String = Application.StartupPath & "\archives\TweakRegistryBackups\" & "HardwareTweaks"
		If IO.Directory.Exists(archivePath) = False Then
			IO.Directory.CreateDirectory(archivePath)
		End If

		' Fourth, check if page folder exists within tweak section
		Dim pagePath As String = archivePath & "\" & whichPage
		If IO.Directory.Exists(pagePath) = False Then
			IO.Directory.CreateDirectory(pagePath)
		End If

		' Fifth, check to see if our specific tweak folder exists
		Dim tweakPath As String = pagePath & "\" & whichTweak
		If IO.Directory.Exists(tweakPath) = False Then
			IO.Directory.CreateDirectory(tweakPath)
		End If

		' Sixth, create date folder with current date stamp in the folder so we don't
		' overwrite existing backups.
		Dim datePath As String
		' FileDateStamp is also called by ReturnFileName, so the stamp appears in both the folder
		' name and the file name.
		datePath = FileDateStamp()
		Dim newPath As String = tweakPath & "\" & datePath
		If IO.Directory.Exists(newPath) = False Then
			IO.Directory.CreateDirectory(newPath)
		End If

		Return newPath
	End Function

	''' <summary>
	''' Example: tweakPath ...\CdRomAutoRun\&lt;stamp&gt; and whichTweak "CdRomAutoRun" give
	''' ...\CdRomAutoRun\&lt;stamp&gt;\regBackup_CdRomAutoRun_&lt;stamp&gt;.reg.
	''' </summary>
	Private Function ReturnFileName(ByVal tweakPath As String, ByVal whichTweak As String) As String
		Return tweakPath & "\" & "regBackup_" & whichTweak & "_" & FileDateStamp() & ".reg"
	End Function

#End Region

#Region "Events"
	Private Sub HardDriveTweaks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' First of all change the cursor image for the form
		Me.Cursor = Cursors.WaitCursor

		' Display progress information on the screen
		statusInfo.ImageIndex = 0
		statusInfo.Caption = "Loading available information. Please Wait."
		' DoEvents lets the wait caption paint before the database connection blocks the UI
		' thread.
		Application.DoEvents()

		' Load help information
		LoadHelp()

		' Build error messages
		OpenErrMsg = "There has been an error trying to access the registry setting for: " & TweakName
		' Each read or write error appends its own tweak name to these messages.
		SaveErrMsg = "There has been an error trying to save the new registry setting for: " & TweakName

		Try
			' Open our database connection for later use
			db = New VistaDB.VistaDBDatabase(Application.StartupPath & "\data\tweakInfo.vdb")
			' If the connection or BuildTree throws, the Catch shows the error in meInfo and
			' isLoaded stays False. The change handlers then never enable Save.
			db.Connect()
			table = New VistaDB.VistaDBTable(db, "tweakInfo")

			' Build the user options based on Windows Version
			BuildTree()

			' Set the loaded flag
			isLoaded = True

			' Set our text information for the default node
			meInfo.Text = "This page of tweaks will let fine tune your disk drives where possible."
		Catch ex As Exception
			meInfo.Text = "The tweak information could not be loaded: " & ex.Message
		Finally
			statusInfo.ImageIndex = -1
			statusInfo.Caption = ""
			Me.Cursor = Cursors.Default
		End Try

	End Sub

	''' <summary>
	''' Shows the description and current registry state for the selected tweak. Keys are opened
	''' read-only here and are opened writable only in SaveTweaks.
	''' </summary>
	Private Sub tvTweaks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect

		' Check for parents and restric their use
		If e.Node.Tag Is Nothing Then
			pnlText.Visible = False
			chkTweak.Visible = False
			btnSave.Visible = False
			meInfo.Text = ""

			Exit Sub
		End If

		' Set variables
		pnlText.Visible = False
		chkTweak.Visible = True
		chkTweak.Checked = False
		chkTweak.Enabled = False
		chkTweak.Text = Create
		btnSave.Visible = True
		' This must come after chkTweak.Checked is reset. Once isLoaded is True, that reset can
		' fire chkTweak_CheckedChanged and enable Save.
		btnSave.Enabled = False
		meInfo.Text = ""
		Dim pKey As RegistryKey = Nothing

		Try
			' Load up the vistadb tweak information based on the selected node
			table.Open()
			table.First()

			' Tags 1 to 6 come from BuildTree, and each child node carries its parent's tag.
			' Selecting either node therefore loads the same tweak. Any other tag matches no case
			' and leaves the panel blank.
			Select Case CInt(e.Node.Tag)
				Case 1 '-------------------------------------------------------------------------- CD Burning
					table.SetFilter("tweakId = 94")
					meInfo.Text = table.GetMemo("tweak")
					' The table is closed as soon as the memo is read. Each selection reopens it
					' and starts again from the first record.
					table.Close()

					' Enable CheckBox
					chkTweak.Enabled = True
					Try
						' Open an existing key
						pKey = RegistryDatabase.OpenBaseKey( _
						RegistryRootKey.HKEY_CURRENT_USER). _
						OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", _
						False)

						' Check if the key exists
						If Not pKey Is Nothing Then

							' Check if the key value exists if so we are changing a value
							If pKey.QueryOnValueExist("NoCDBurning") = True Then

								Dim value As Integer = pKey.QueryDwordValue("NoCDBurning")

								' A value of 1 means CD burning is disabled, as the checkbox says, and
								' 0 means it is not; Save writes the same way.
								If value = 1 Then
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

							pKey.Close()

						Else
							chkTweak.Checked = False
							chkTweak.Text = Check
						End If

					Catch ex As Exception
						If Not pKey Is Nothing Then pKey.Close()
						meInfo.Text = OpenErrMsg & " Disable CD Burning"
						chkTweak.Enabled = False
						btnSave.Enabled = False
					Finally
						' The registry read above sets chkTweak.Checked, which can enable Save
						' through chkTweak_CheckedChanged. Save is turned off again here, on
						' success or failure, so only a user change enables it.
						btnSave.Enabled = False
					End Try

				Case 2 '-------------------------------------------------------------------------------- Hard disk space warning
					table.SetFilter("tweakId = 95")
					meInfo.Text = table.GetMemo("tweak")
					table.Close()

					' Hide the checkbox since we have no yes/no values in this tweak
					chkTweak.Visible = False
					' The space-warning tweak is the only one that uses the spinner. All the other
					' tweaks use the checkbox.
					lText.Text = "Percentage:"
					pnlText.Visible = True
					seSpace.Enabled = True


					Try
						' Open an existing key
						pKey = RegistryDatabase.OpenBaseKey( _
						RegistryRootKey.HKEY_LOCAL_MACHINE). _
						OpenSubKey("SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters", _
						False)

						' Check if the key exists
						If Not pKey Is Nothing Then

							' Check if the key value exists if so we are changing a value
							If pKey.QueryOnValueExist("DiskSpaceThreshold") = True Then

								Dim value As Integer = pKey.QueryDwordValue("DiskSpaceThreshold")
								seSpace.EditValue = value

							Else
								' When the value is absent, 10 is shown. Saving without changing
								' the spinner then creates the value as 10.
								seSpace.EditValue = 10
							End If

							pKey.Close()

						Else
							seSpace.EditValue = 10
						End If

						btnSave.Enabled = False
					Catch ex As Exception
						If Not pKey Is Nothing Then pKey.Close()
						meInfo.Text = OpenErrMsg & " Hard Disk Space Warning"
						seSpace.Enabled = False
						btnSave.Enabled = False
					Finally
						' Setting seSpace.EditValue above fires seSpace_EditValueChanged, which
						' turns Save on. Disabling it again here, after the value is loaded, keeps
						' Save off until the user changes something.
						btnSave.Enabled = False
					End Try

				Case 3 '-------------------------------------------------------------------------------- CD-ROM Auto run
					table.SetFilter("tweakId = 96")
					meInfo.Text = table.GetMemo("tweak")
					table.Close()

					' Enable CheckBox
					chkTweak.Enabled = True

					Try
						' Get the current value of the autorun key in the windows registry
						pKey = RegistryDatabase.OpenBaseKey( _
						RegistryRootKey.HKEY_LOCAL_MACHINE). _
						OpenSubKey("SYSTEM\CurrentControlSet\Services\CDRom", _
						False)

						' Check if the key exists
						If Not pKey Is Nothing Then

							' Check if the key value exists if so we are changing a value
							If pKey.QueryOnValueExist("Autorun") = True Then

								Dim value As Integer = pKey.QueryDwordValue("Autorun")

								' The Autorun key should equal 1 if Auto run is enabled, if value is 1 then
								' set the checkbox and the text in the checkbox to enabled.
								If value = 0 Then
									chkTweak.Checked = False
									chkTweak.Text = Check
								Else
									chkTweak.Checked = True
									chkTweak.Text = Uncheck
								End If
							Else
								chkTweak.Checked = False
								chkTweak.Text = Check
							End If

							pKey.Close()

						Else
							chkTweak.Checked = False
							chkTweak.Text = Check
						End If

					Catch ex As Exception
						If Not pKey Is Nothing Then pKey.Close()
						meInfo.Text = OpenErrMsg & " CD-ROM Auto Run"
						chkTweak.Enabled = False
						btnSave.Enabled = False
					Finally
						btnSave.Enabled = False
					End Try

				Case 4 '-------------------------------------------------------------------------------- Convert Firewire disk to dynamic disk
					table.SetFilter("tweakId = 97")
					meInfo.Text = table.GetMemo("tweak")
					table.Close()

					' Enable CheckBox
					chkTweak.Enabled = True

					Try
						pKey = RegistryDatabase.OpenBaseKey( _
						RegistryRootKey.HKEY_LOCAL_MACHINE). _
						OpenSubKey("SYSTEM\CurrentControlSet\Services\Dmadmin\Parameters", _
						False)

						' Check if the key exists
						If Not pKey Is Nothing Then

							' Check if the key value exists if so we are changing a value
							If pKey.QueryOnValueExist("EnableDynamicConversionFor1394") = True Then

								Dim value As Integer = pKey.QueryDwordValue("EnableDynamicConversionFor1394")

								If value = 0 Then
									chkTweak.Checked = False
									chkTweak.Text = Check
								Else
									chkTweak.Checked = True
									chkTweak.Text = Uncheck
								End If
							Else
								chkTweak.Checked = False
								chkTweak.Text = Check
							End If

							pKey.Close()

						Else
							chkTweak.Checked = False
							chkTweak.Text = Check
						End If

					Catch ex As Exception
						If Not pKey Is Nothing Then pKey.Close()
						meInfo.Text = OpenErrMsg & " Convert Firewire to Dynamic Drives"
						chkTweak.Enabled = False
						btnSave.Enabled = False
					Finally
						btnSave.Enabled = False
					End Try

				Case 5 '-------------------------------------------------------------------------------- 48Bit LBA Support
					table.SetFilter("tweakId = 98")
					meInfo.Text = table.GetMemo("tweak")
					table.Close()

					' Enable CheckBox
					chkTweak.Enabled = True

					Try
						pKey = RegistryDatabase.OpenBaseKey( _
						RegistryRootKey.HKEY_LOCAL_MACHINE). _
						OpenSubKey("SYSTEM\CurrentControlSet\Services\Atapi\Parameters", _
						False)

						' Check if the key exists
						If Not pKey Is Nothing Then

							' Check if the key value exists if so we are changing a value
							If pKey.QueryOnValueExist("EnableBigLba") = True Then

								Dim value As Integer = pKey.QueryDwordValue("EnableBigLba")

								If value = 0 Then
									chkTweak.Checked = False
									chkTweak.Text = Check
								Else
									chkTweak.Checked = True
									chkTweak.Text = Uncheck
								End If
							Else
								chkTweak.Checked = False
								chkTweak.Text = Check
							End If

							pKey.Close()

						Else
							chkTweak.Checked = False
							chkTweak.Text = Check
						End If

					Catch ex As Exception
						If Not pKey Is Nothing Then pKey.Close()
						meInfo.Text = OpenErrMsg & " 48Bit LBA Support"
						chkTweak.Enabled = False
						btnSave.Enabled = False
					Finally
						btnSave.Enabled = False
					End Try

				Case 6 '-------------------------------------------------------------------------------- UMDA66 Mode on Intel chipsets
					table.SetFilter("tweakId = 99")
					meInfo.Text = table.GetMemo("tweak")
					table.Close()

					' Enable CheckBox
					chkTweak.Enabled = True

					Try
						pKey = RegistryDatabase.OpenBaseKey( _
						RegistryRootKey.HKEY_LOCAL_MACHINE). _
						OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4D36E96A-E325-11CE-BFC1-08002BE10318}\0000", _
						False)

						' Check if the key exists
						If Not pKey Is Nothing Then

							' Check if the key value exists if so we are changing a value
							If pKey.QueryOnValueExist("EnableUDMA66") = True Then

								Dim value As Integer = pKey.QueryDwordValue("EnableUDMA66")

								If value = 0 Then
									chkTweak.Checked = False
									chkTweak.Text = Check
								Else
									chkTweak.Checked = True
									chkTweak.Text = Uncheck
								End If
							Else
								chkTweak.Checked = False
								chkTweak.Text = Check
							End If

							pKey.Close()

						Else
							chkTweak.Checked = False
							chkTweak.Text = Check
						End If

					Catch ex As Exception
						If Not pKey Is Nothing Then pKey.Close()
						meInfo.Text = OpenErrMsg & " UMDA66 Mode on Intel Chipsets"
						chkTweak.Enabled = False
						btnSave.Enabled = False
					Finally
						btnSave.Enabled = False
					End Try


			End Select

		Catch ex As Exception

		Finally
		End Try

	End Sub

	Private Sub chkTweak_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTweak.CheckedChanged
		' isLoaded is False while the form builds its tree. Changes made before loading finishes
		' do not count as user edits.
		If isLoaded = False Then Exit Sub

		If btnSave.Enabled = False Then
			btnSave.Enabled = True
		End If
	End Sub

	Private Sub seSpace_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles seSpace.EditValueChanged
		If isLoaded = False Then Exit Sub

		If btnSave.Enabled = False Then
			btnSave.Enabled = True
		End If
	End Sub

	Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
		' Guards against a click when no node is selected.
		If tvTweaks.SelectedNode Is Nothing Then Exit Sub

		' Declare Variables
		Dim Id As Integer = tvTweaks.SelectedNode.Tag

		SaveTweaks(Id)

	End Sub

	''' <summary>
	''' pID is a node tag from 1 to 6. For each tweak this backs up the key, then writes the value
	''' from chkTweak or seSpace. If the key is missing, nothing is written. Any other pID writes
	''' nothing and only disables Save.
	''' </summary>
	Private Sub SaveTweaks(ByVal pID As Integer)

		' First, set cursor to a busy image on this form
		Me.Cursor = Cursors.WaitCursor

		Try

			' Declare variables
			Dim strPath As String = ""

			' Create case structure to save tweaks to bank
			Select Case pID
				Case 1	'-------------------------------------------------------------------------------- Disable CD burning
					' Each case has its own Try, so a failure shows that tweak's SaveErrMsg text
					' and still reaches the line that disables Save.
					Try
						' Set the path that we are going to backup our registry keys to if changed
						strPath = ReturnFileName(CheckForFolder("DisableCDBurning", "DiskDrives"), "DisableCDBurning")

						' Open an existing key
						Dim pKey As RegistryKey = RegistryDatabase.OpenBaseKey( _
						RegistryRootKey.HKEY_CURRENT_USER). _
						OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", _
						True)

						' Check if the key exists
						If Not pKey Is Nothing Then

							' Check to see if there is an existing key backup or not but don't overwrite the
							' users last copy. Just keep the first backup
							If IO.File.Exists(strPath) = False Then
								' The backup is written before any SetValue. If ToBinary throws,
								' the Catch reports the error and the key is left unchanged.
								pKey.ToBinary(strPath)
								' This replaces the tweak description. Every later message is
								' appended, so when the backup file already exists, the result is
								' appended to the description instead.
								meInfo.Text = "Registry key backed up to: " & vbCrLf & strPath & vbCrLf
							End If

							' Check if the key value exists if so we are changing a value
							If pKey.QueryOnValueExist("NoCDBurning") = True Then

								' A value that already exists is always rewritten, either as 1 or
								' as 0, to match the checkbox.
								If chkTweak.Checked = True Then
									' Change the value
									pKey.SetValue("NoCDBurning", 1, RegistryValueType.REG_DWORD)
									chkTweak.Text = Uncheck
									meInfo.AppendText("Registry change completed." & vbCrLf)
								Else
									pKey.SetValue("NoCDBurning", 0, RegistryValueType.REG_DWORD)
									chkTweak.Text = Check
									meInfo.AppendText("Registry change completed." & vbCrLf)
								End If

							Else ' Make a new key
								' When the value is missing and the box is unchecked, nothing is
								' written. A missing value is treated the same as off.
								If chkTweak.Checked = True Then
									' Create the value
									pKey.SetValue("NoCDBurning", 1, RegistryValueType.REG_DWORD)
									chkTweak.Text = Uncheck
									meInfo.AppendText("Registry value created and saved." & vbCrLf)
								End If
							End If

							pKey.Close()

						Else
							' Don't do anything since we don't have to.
							' The end key doesn't exist so we can't make the users changes.
						End If

					Catch ex As Exception
						meInfo.Text = SaveErrMsg & " Disable CD Burning"
					Finally
					End Try

				Case 2	'-------------------------------------------------------------------------------- Hard Disk Space Warning
					Try
						' Set the path that we are going to backup our registry keys to if changed
						strPath = ReturnFileName(CheckForFolder("HardDiskSpaceWarning", "DiskDrives"), "HardDiskSpaceWarning")

						' Open an existing key
						Dim pKey As RegistryKey = RegistryDatabase.OpenBaseKey( _
						RegistryRootKey.HKEY_LOCAL_MACHINE). _
						OpenSubKey("SYSTEM\CurrentControlSet\Services\LanmanServer\Parameters", _
						True)

						' Check if the key exists
						If Not pKey Is Nothing Then

							' Check to see if there is an existing key backup or not but don't overwrite the
							' users last copy. Just keep the first backup
							If IO.File.Exists(strPath) = False Then
								' A backup is written only if no file with this name exists. The
								' first backup for a given stamp is kept and is never overwritten.
								pKey.ToBinary(strPath)
								meInfo.Text = "Registry key backed up to:" & vbCrLf & strPath.ToString & vbCrLf
							End If

							' Check if the key value exists if so we are changing a value
							If pKey.QueryOnValueExist("DiskSpaceThreshold") = True Then

								' Both branches write the same DWORD taken from seSpace, whose
								' range is 1 to 100 in the designer. The branch only chooses which
								' message is shown.
								pKey.SetValue("DiskSpaceThreshold", seSpace.EditValue, RegistryValueType.REG_DWORD)
								meInfo.AppendText("Registry change completed." & vbCrLf)

							Else ' Make a new key

								' Create the value
								pKey.SetValue("DiskSpaceThreshold", seSpace.EditValue, RegistryValueType.REG_DWORD)
								meInfo.AppendText("Registry value created and saved." & vbCrLf)

							End If

							pKey.Close()

						Else
							' Don't do anything since we don't have to.
							' The end key doesn't exist so we can't make the users changes.
						End If

					Catch ex As Exception
						meInfo.Text = SaveErrMsg & " Hard Disk Space Warning"
					Finally
					End Try

				Case 3	'-------------------------------------------------------------------------------- CD-ROM Auto run
					Try
						' Set the path that we are going to backup our registry keys to if changed
						strPath = ReturnFileName(CheckForFolder("CdRomAutoRun", "DiskDrives"), "CdRomAutoRun")

						' Open an existing key
						Dim pKey As RegistryKey = RegistryDatabase.OpenBaseKey( _
						RegistryRootKey.HKEY_LOCAL_MACHINE). _
						OpenSubKey("SYSTEM\CurrentControlSet\Services\CDRom", _
						True)

						' Check if the key exists
						If Not pKey Is Nothing Then

							' Check to see if there is an existing key backup or not but don't overwrite the
							' users last copy. Just keep the first backup
							If IO.File.Exists(strPath) = False Then
								pKey.ToBinary(strPath)
								meInfo.Text = "Registry key backed up to: " & vbCrLf & strPath & vbCrLf
							End If

							' Check if the key value exists if so we are changing a value
							If pKey.QueryOnValueExist("Autorun") = True Then

								If chkTweak.Checked = True Then
									' Change the value
									pKey.SetValue("Autorun", 1, RegistryValueType.REG_DWORD)
									chkTweak.Text = Uncheck
									meInfo.AppendText("Registry change completed." & vbCrLf)
								Else
									pKey.SetValue("Autorun", 0, RegistryValueType.REG_DWORD)
									chkTweak.Text = Check
									meInfo.AppendText("Registry change completed." & vbCrLf)
								End If

							Else ' Make a new key
								If chkTweak.Checked = True Then
									' Create the value
									pKey.SetValue("Autorun", 1, RegistryValueType.REG_DWORD)
									chkTweak.Text = Uncheck
									meInfo.AppendText("Registry value created and saved." & vbCrLf)
								End If
							End If

							pKey.Close()

						Else
							' Don't do anything since we don't have to.
							' The end key doesn't exist so we can't make the users changes.
						End If

					Catch ex As Exception
						meInfo.Text = SaveErrMsg & " CD-ROM Auto run"
					Finally
					End Try

				Case 4	'-------------------------------------------------------------------------------- Firewire Drive to dynamic disk
					Try
						' Set the path that we are going to backup our registry keys to if changed
						strPath = ReturnFileName(CheckForFolder("ConvertFirewire", "DiskDrives"), "ConvertFirewire")

						' Open an existing key
						Dim pKey As RegistryKey = RegistryDatabase.OpenBaseKey( _
						RegistryRootKey.HKEY_LOCAL_MACHINE). _
						OpenSubKey("SYSTEM\CurrentControlSet\Services\Dmadmin\Parameters", _
						True)

						' Check if the key exists
						If Not pKey Is Nothing Then

							' Check to see if there is an existing key backup or not but don't overwrite the
							' users last copy. Just keep the first backup
							If IO.File.Exists(strPath) = False Then
								pKey.ToBinary(strPath)
								meInfo.Text = "Registry key backed up to: " & vbCrLf & strPath.ToString & vbCrLf
							End If

							' Check if the key value exists if so we are changing a value
							If pKey.QueryOnValueExist("EnableDynamicConversionFor1394") = True Then

								If chkTweak.Checked = True Then
									' Change the value
									pKey.SetValue("EnableDynamicConversionFor1394", 1, RegistryValueType.REG_DWORD)
									chkTweak.Text = Uncheck
									meInfo.AppendText("Registry change completed." & vbCrLf)
								Else
									pKey.SetValue("EnableDynamicConversionFor1394", 0, RegistryValueType.REG_DWORD)
									chkTweak.Text = Check
									meInfo.AppendText("Registry change completed." & vbCrLf)
								End If

							Else ' Make a new key
								If chkTweak.Checked = True Then
									' Create the value
									pKey.SetValue("EnableDynamicConversionFor1394", 1, RegistryValueType.REG_DWORD)
									chkTweak.Text = Uncheck
									meInfo.AppendText("Registry value created and saved." & vbCrLf)
								End If
							End If

							pKey.Close()

						Else
							' Don't do anything since we don't have to.
							' The end key doesn't exist so we can't make the users changes.
						End If

					Catch ex As Exception
						meInfo.Text = SaveErrMsg & " Convert Firewire Disk to Dynamic Disk"
					Finally
					End Try

				Case 5	'-------------------------------------------------------------------------------- 48 Bit LBA support for large hard drives
					Try
						' Set the path that we are going to backup our registry keys to if changed
						strPath = ReturnFileName(CheckForFolder("48BitSupport", "DiskDrives"), "48BitSupport")

						' Open an existing key
						Dim pKey As RegistryKey = RegistryDatabase.OpenBaseKey( _
						RegistryRootKey.HKEY_LOCAL_MACHINE). _
						OpenSubKey("SYSTEM\CurrentControlSet\Services\Atapi\Parameters", _
						True)

						' Check if the key exists
						If Not pKey Is Nothing Then

							' Check to see if there is an existing key backup or not but don't overwrite the
							' users last copy. Just keep the first backup
							If IO.File.Exists(strPath) = False Then
								pKey.ToBinary(strPath)
								meInfo.Text = "Registry key backed up to: " & vbCrLf & strPath.ToString & vbCrLf
							End If

							' Check if the key value exists if so we are changing a value
							If pKey.QueryOnValueExist("EnableBigLba") = True Then

								If chkTweak.Checked = True Then
									' Change the value
									pKey.SetValue("EnableBigLba", 1, RegistryValueType.REG_DWORD)
									chkTweak.Text = Uncheck
									meInfo.AppendText("Registry change completed" & vbCrLf)
								Else
									pKey.SetValue("EnableBigLba", 0, RegistryValueType.REG_DWORD)
									chkTweak.Text = Check
									meInfo.AppendText("Registry change completed." & vbCrLf)
								End If

							Else ' Make a new key
								If chkTweak.Checked = True Then
									' Create the value
									pKey.SetValue("EnableBigLba", 1, RegistryValueType.REG_DWORD)
									chkTweak.Text = Uncheck
									meInfo.AppendText("Registry value created and saved." & vbCrLf)
								End If
							End If

							pKey.Close()

						Else
							' Don't do anything since we don't have to.
							' The end key doesn't exist so we can't make the users changes.
						End If

					Catch ex As Exception
						meInfo.Text = SaveErrMsg & " 48Bit LBA Support"
					Finally
					End Try

				Case 6	'-------------------------------------------------------------------------------- UDMA66 Mode on Intel chipsets
					Try
						' Set the path that we are going to backup our registry keys to if changed
						strPath = ReturnFileName(CheckForFolder("UMDA66", "DiskDrives"), "UMDA66")

						' Open an existing key
						Dim pKey As RegistryKey = RegistryDatabase.OpenBaseKey( _
						RegistryRootKey.HKEY_LOCAL_MACHINE). _
						OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4D36E96A-E325-11CE-BFC1-08002BE10318}\0000", _
						True)

						' Check if the key exists
						If Not pKey Is Nothing Then

							' Check to see if there is an existing key backup or not but don't overwrite the
							' users last copy. Just keep the first backup
							If IO.File.Exists(strPath) = False Then
								pKey.ToBinary(strPath)
								meInfo.Text = "Registry key backed up to: " & vbCrLf & strPath & vbCrLf
							End If

							' Check if the key value exists if so we are changing a value
							If pKey.QueryOnValueExist("EnableUDMA66") = True Then

								If chkTweak.Checked = True Then
									' Change the value
									pKey.SetValue("EnableUDMA66", 1, RegistryValueType.REG_DWORD)
									chkTweak.Text = Uncheck
									meInfo.AppendText("Registry change completed." & vbCrLf)
								Else
									pKey.SetValue("EnableUDMA66", 0, RegistryValueType.REG_DWORD)
									chkTweak.Text = Check
									meInfo.AppendText("Registry change completed." & vbCrLf)
								End If

							Else ' Make a new key
								If chkTweak.Checked = True Then
									' Create the value
									pKey.SetValue("EnableUDMA66", 1, RegistryValueType.REG_DWORD)
									chkTweak.Text = Uncheck
									meInfo.AppendText("Registry value created and saved." & vbCrLf)
								End If
							End If

							pKey.Close()

						Else
							' Don't do anything since we don't have to.
							' The end key doesn't exist so we can't make the users changes.
						End If

					Catch ex As Exception
						meInfo.Text = SaveErrMsg & " UDMA66 Mode on Intel Chipsets"
					Finally
					End Try

			End Select

			' Disable the save registry button
			btnSave.Enabled = False

		Catch ex As Exception

		Finally
			' The cursor is restored even if a case throws.
			Me.Cursor = Cursors.Default
		End Try

	End Sub

#End Region

End Class
