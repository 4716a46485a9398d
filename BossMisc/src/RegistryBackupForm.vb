' Backs up the checked registry hives, each to its own .reg file under a folder named for today's
' date, and can then add those files to one zip archive in the same folder. The Backup click runs
' two passes on the UI thread. The first pass writes one hive at a time through the shared regKey
' field. The second pass calls AddFilesToZip once per hive file, and each call reopens the same
' archive and adds that file to it. The check-box handlers keep chkCount, which sizes the progress
' bar for both passes, and the ZipEvents handler retries a failed zip item once per AddFilesToZip
' call.
Imports System
Imports Microsoft.Win32
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports Interfaces

Partial Public Class RegistryBackupForm

    ''' <summary>
    ''' Every hive block reuses this one field, and each block closes it and sets it to Nothing in
    ''' its Finally, so the next hive starts without a key left open.
    ''' </summary>
    Private WithEvents regKey As BlackBytes.Registry.RegistryKey
    Private chkCount As Integer
    Private m_RetryCounter As Integer = 0
    ''' <summary>
    ''' Compression method for new entries; AddFilesToZip applies it as the archive default on each
    ''' call.
    ''' </summary>
    Private m_method As Xceed.Compression.CompressionMethod = _
        Xceed.Compression.CompressionMethod.Deflated
    Private m_zipRoot As Xceed.Zip.ZipArchive
    ''' <summary>
    ''' Declared WithEvents so the ItemException handler below receives errors raised during
    ''' CopyFilesTo.
    ''' </summary>
    Private WithEvents m_events As New Xceed.Zip.ZipEvents

    Public Sub New()
        MyBase.New()
        ' The Xceed licence key is assigned before InitializeComponent and before any zip type is
        ' created.
        Xceed.Zip.Licenser.LicenseKey = "XXXXX-XXXXX-XXXXX-XXXX"
        InitializeComponent()
    End Sub

#Region "registry backup"
    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        Try
            ' Backups live under the application's startup folder. CreateDirectory is only called
            ' when the folder is missing.
            Dim dir As String = System.Windows.Forms.Application.StartupPath & "\archives\RegistryBackup"
            If Not System.IO.Directory.Exists(dir) Then
                System.IO.Directory.CreateDirectory(dir)
            End If
            ' ToShortDateString follows the current culture. Removing "/" turns a slash-separated
            ' date into a string that can be used in folder and file names, but any other
            ' separator the culture uses is kept.
            Dim datedir As String = System.DateTime.Now.ToShortDateString
            datedir = Replace(datedir, "/", "")
            If Not System.IO.Directory.Exists(dir & "\" & datedir) Then
                System.IO.Directory.CreateDirectory(dir & "\" & datedir)
            End If

            Dim hkcrfile As String = Environment.MachineName & "_hkcrKey_backup_" & datedir & ".reg"
            Dim hklmfile As String = Environment.MachineName & "_hklmKey_backup_" & datedir & ".reg"
            ' The HKCU file is named after the user rather than the machine, like the zip file.
            Dim hkcufile As String = Environment.UserName & "_hkcuKey_backup_" & datedir & ".reg"
            Dim hkufile As String = Environment.MachineName & "_hkuKey_backup_" & datedir & ".reg"
            Dim hkccfile As String = Environment.MachineName & "_hkccKey_backup_" & datedir & ".reg"

            Dim zipfile As String = Environment.UserName & "_RegistryBackupFiles_" & datedir & ".zip"

            Me.lKey.Visible = True
            ' chkCount is the number of checked hive boxes, kept by EnableBackup on every check
            ' change.
            Me.pBar.Properties.Maximum = chkCount
            Me.pBar.EditValue = 0
            Me.pBar.Visible = True

            ' The options are locked for the whole run so the checked set cannot change between
            ' the backup pass and the archive pass.
            Me.btnBackup.Enabled = False
            Me.chkRoot.Enabled = False
            Me.chkMachine.Enabled = False
            Me.chkCurrent.Enabled = False
            Me.chkUsers.Enabled = False
            Me.chkConfig.Enabled = False
            Me.lStatus.Visible = True
            Me.chkArchive.Enabled = False

            ' The button reads "Cancel" while a run is in progress and is set back to "Exit" when
            ' the run ends normally.
            If btnCancel.Text = "Exit" Then
                btnCancel.Text = "Cancel"
            End If
            ' The backup runs on the UI thread, so this lets the form repaint the disabled
            ' controls before the first long hive dump.
            Application.DoEvents()

            If Me.chkRoot.Checked Then
                ' Any failure in this block skips this hive's progress step, and the run
                ' goes on to the next hive.
                Try
                    Me.lStatus.Text = "Backing up HKEY_CLASSES_ROOT"
                    Me.lStatus.Refresh()

                    Me.lKey.Text = "HKCR"
                    Me.lKey.Refresh()

                    regKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.RootClassesRoot)
                    ' ToBinary writes the whole hive to the dated folder, using the file name
                    ' built above.
                    regKey.ToBinary(dir & "\" & datedir & "\" & hkcrfile)

                    ' The progress bar's maximum is chkCount, so with three hives checked, three
                    ' successful dumps fill it.
                    Me.pBar.Increment(1)
                    Me.pBar.Refresh()

                    Application.DoEvents()

                Catch ex As Exception
                    MsgBox("HKEY_CLASSES_ROOT" & ControlChars.CrLf & ex.Message)
                Finally
                    ' This runs even after a failure, so a key that was opened is always released
                    ' before the next hive.
                    If regKey IsNot Nothing Then regKey.Close()
                    regKey = Nothing
                End Try
            End If

            If Me.chkMachine.Checked Then
                Try
                    Me.lStatus.Text = "Backing up HKEY_LOCAL_MACHINE"
                    Me.lStatus.Refresh()

                    Me.lKey.Text = "HKLM"
                    Me.lKey.Refresh()

                    regKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.RootMachine)
                    regKey.ToBinary(dir & "\" & datedir & "\" & hklmfile)

                    Me.pBar.Increment(1)
                    Me.pBar.Refresh()

                    Application.DoEvents()

                Catch ex As Exception
                    MsgBox("HKEY_LOCAL_MACHINE" & ControlChars.CrLf & ex.Message)
                Finally
                    If regKey IsNot Nothing Then regKey.Close()
                    regKey = Nothing
                End Try
            End If

            If Me.chkCurrent.Checked Then
                Try
                    Me.lStatus.Text = "Backing up HKEY_CURRENT_USER"
                    Me.lStatus.Refresh()

                    Me.lKey.Text = "HKCU"
                    Me.lKey.Refresh()

                    regKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.RootCurrentUser)
                    regKey.ToBinary(dir & "\" & datedir & "\" & hkcufile)

                    Me.pBar.Increment(1)
                    Me.pBar.Refresh()

                    Application.DoEvents()

                Catch ex As Exception
                    MsgBox("HKEY_CURRENT_USER" & ControlChars.CrLf & ex.Message)
                Finally
                    If regKey IsNot Nothing Then regKey.Close()
                    regKey = Nothing
                End Try
            End If

            If Me.chkUsers.Checked Then
                Try
                    Me.lStatus.Text = "Backing up HKEY_USERS"
                    Me.lStatus.Refresh()

                    Me.lKey.Text = "HKU"
                    Me.lKey.Refresh()

                    regKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.RootUsers)
                    regKey.ToBinary(dir & "\" & datedir & "\" & hkufile)

                    Me.pBar.Increment(1)
                    Me.pBar.Refresh()

                    Application.DoEvents()

                Catch ex As Exception
                    MsgBox("HKEY_USERS" & ControlChars.CrLf & ex.Message)
                Finally
                    If regKey IsNot Nothing Then regKey.Close()
                    regKey = Nothing
                End Try
            End If

            If Me.chkConfig.Checked Then
                Try
                    Me.lStatus.Text = "Backing up HKEY_CURRENT_CONFIG"
                    Me.lStatus.Refresh()

                    Me.lKey.Text = "HKCC"
                    Me.lKey.Refresh()

                    regKey = BlackBytes.Registry.RegistryDatabase.OpenBaseKey(BlackBytes.Registry.RegistryRootKey.RootCurrentConfig)
                    regKey.ToBinary(dir & "\" & datedir & "\" & hkccfile)

                    Me.pBar.Increment(1)
                    Me.pBar.Refresh()

                    Application.DoEvents()

                Catch ex As Exception
                    MsgBox("HKEY_CURRENT_CONFIG" & ControlChars.CrLf & ex.Message)
                Finally
                    If regKey IsNot Nothing Then regKey.Close()
                    regKey = Nothing
                End Try
            End If

            Me.lStatus.Text = "Backup complete"
            Me.lStatus.Refresh()

            ' Without archiving, the bar is put back to a 100 maximum and hidden, and the labels
            ' are cleared.
            If Me.chkArchive.Checked = False Then
                Me.pBar.Properties.Maximum = 100
                Me.pBar.EditValue = 0
                Me.pBar.Visible = False
                Me.lKey.Text = ""
                Me.lKey.Visible = False
                Me.lStatus.Visible = False

            Else
                ' The bar is reused for the zip pass, with one step per checked hive.
                Me.pBar.Properties.Maximum = chkCount
                Me.pBar.EditValue = 0

                Me.lKey.Text = "Zip: "
                Me.lKey.Refresh()

                Me.lStatus.Text = "Archiving backed up registry files."

                If Me.chkRoot.Checked Then
                    ' A hive whose dump failed has no file, so it is left out of the archive.
                    If System.IO.File.Exists(dir & "\" & datedir & "\" & hkcrfile) Then
                        ' Each call passes the hive's file name as the mask, so only that file is
                        ' added. The zip path is the same for every hive, so the archive grows one
                        ' entry per call.
                        AddFilesToZip(dir & "\" & datedir & "\" & zipfile, dir & "\" & datedir, hkcrfile, False, "", "NONE")
                    End If

                    ' The step is counted even when the file is missing, so the bar still reaches
                    ' its maximum.
                    Me.pBar.Increment(1)

                End If

                If Me.chkMachine.Checked Then
                    If System.IO.File.Exists(dir & "\" & datedir & "\" & hklmfile) Then
                        AddFilesToZip(dir & "\" & datedir & "\" & zipfile, dir & "\" & datedir, hklmfile, False, "", "NONE")
                    End If

                    Me.pBar.Increment(1)

                End If

                If Me.chkCurrent.Checked Then
                    If System.IO.File.Exists(dir & "\" & datedir & "\" & hkcufile) Then
                        AddFilesToZip(dir & "\" & datedir & "\" & zipfile, dir & "\" & datedir, hkcufile, False, "", "NONE")
                    End If

                    Me.pBar.Increment(1)

                End If

                If Me.chkUsers.Checked Then
                    If System.IO.File.Exists(dir & "\" & datedir & "\" & hkufile) Then
                        AddFilesToZip(dir & "\" & datedir & "\" & zipfile, dir & "\" & datedir, hkufile, False, "", "NONE")
                    End If

                    Me.pBar.Increment(1)

                End If

                If Me.chkConfig.Checked Then
                    If System.IO.File.Exists(dir & "\" & datedir & "\" & hkccfile) Then
                        AddFilesToZip(dir & "\" & datedir & "\" & zipfile, dir & "\" & datedir, hkccfile, False, "", "NONE")
                    End If

                    Me.pBar.Increment(1)

                End If

                Me.lStatus.Text = "Registry backups archived."
                Me.lStatus.Refresh()

                Me.pBar.Properties.Maximum = 100
                Me.pBar.EditValue = 0
                Me.pBar.Visible = False
                Me.lKey.Text = ""
                Me.lKey.Visible = False
                Me.lStatus.Visible = False

            End If

            ' Controls are unlocked only on this normal path.
            Me.btnBackup.Enabled = True
            Me.chkArchive.Enabled = True
            Me.chkRoot.Enabled = True
            Me.chkMachine.Enabled = True
            Me.chkCurrent.Enabled = True
            Me.chkUsers.Enabled = True
            Me.chkConfig.Enabled = True

            Me.btnCancel.Text = "Exit"

        Catch ex As System.UnauthorizedAccessException

        Catch ex As Exception
            ' Any other error ends the run and reports its message and stack trace.
            MsgBox("btnBackup" & ControlChars.CrLf & _
                    ex.Message & ControlChars.CrLf & ex.StackTrace.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Called on every check change. It enables Backup while at least one hive is checked and
    ''' stores how many are checked.
    ''' </summary>
    Private Sub EnableBackup()
        If Me.chkRoot.Checked = True Or _
            Me.chkMachine.Checked = True Or _
            Me.chkCurrent.Checked = True Or _
            Me.chkUsers.Checked = True Or _
            Me.chkConfig.Checked = True Then

            Me.btnBackup.Enabled = True
            ' The count is the number of checked hive boxes.
            Me.chkCount = Math.Abs(CInt(Me.chkRoot.Checked) + CInt(Me.chkMachine.Checked) + _
                CInt(Me.chkCurrent.Checked) + CInt(Me.chkUsers.Checked) + CInt(Me.chkConfig.Checked))
        Else
            ' With no hive checked, Backup is disabled. The count held from before goes down by
            ' one, so clearing the last single box takes it from 1 to 0.
            Me.btnBackup.Enabled = False
            If Me.chkCount > 0 Then
                Me.chkCount = Me.chkCount - 1
            End If
        End If
    End Sub
#End Region
#Region "zip backup files"
    ''' <summary>
    ''' Adds the files in sourceFolder that match fileMask to zipFilename, creating the zip file if
    ''' it does not exist. Errors are shown in a message box and are not passed to the caller.
    ''' </summary>
    Public Sub AddFilesToZip(ByVal zipFilename As String, _
        ByVal sourceFolder As String, _
        ByVal fileMask As String, ByVal recursive As Boolean, _
        ByVal password As String, ByVal Type As String)


        Try
            ' An empty folder path is rejected before any file is touched. The throw is caught by
            ' this method's own handler and shown as a message.
            If (sourceFolder.Length = 0) Then

                Throw New ArgumentException("You must specify a " + _
                    "source folder from which files will be added to " + _
                    "the zip file.", "sourceFolder")

            End If


            ' Set the zip file name.
            Dim zipFile As New Xceed.FileSystem.DiskFile(zipFilename)

            ' If the zip file doesn't exist already, create it
            If (Not zipFile.Exists) Then

                ' This creates an empty disk file so that the ZipArchive below has a file to open.
                zipFile.Create()

            End If

            ' Open an existing zip archive and add files to it.
            ' All new zip entries will be compressed with 
            ' m_method compression by default.
            Dim zipRoot As New Xceed.Zip.ZipArchive(zipFile)
            zipRoot.DefaultCompressionMethod = m_method
            zipRoot.DefaultCompressionLevel = _
                Xceed.Compression.CompressionLevel.Highest
            ' The backup callers pass an empty password.
            zipRoot.DefaultEncryptionPassword = password
            zipRoot.AllowSpanning = True

            ' Add files to the zip file from a disk folder.
            Dim sourceRoot As New Xceed.FileSystem.DiskFolder(sourceFolder)
            ' The counter is reset here, so each AddFilesToZip call gets one retry for all of its
            ' items together.
            m_RetryCounter = 0
            ' With recursive False, subfolders of sourceFolder are not searched. Item errors
            ' during the copy go to m_events_ItemException.
            sourceRoot.CopyFilesTo(m_events, Type, zipRoot, recursive, _
            True, fileMask)

        Catch ex As Exception
            MsgBox("AddToZip Procedure: " & ControlChars.CrLf & _
                    ex.Message & ControlChars.CrLf & ex.StackTrace.ToString)
        End Try

    End Sub
#End Region
#Region "m_events"

    'Handles exceptions during the copy.
    Private Sub m_events_ItemException(ByVal sender As Object, _
        ByVal e As Xceed.FileSystem.ItemExceptionEventArgs) _
        Handles m_events.ItemException

        ' An item error is answered with Retry once; a further error is passed on to the caller.
        m_RetryCounter += 1
        ' The first error in a call is retried. For example, a first failure makes the counter 1
        ' and gives Retry; any later failure in the same call makes it 2 or more and gives Abort.
        If m_RetryCounter <= 1 Then
            e.Action = Xceed.FileSystem.ItemExceptionAction.Retry
        Else
            e.Action = Xceed.FileSystem.ItemExceptionAction.Abort
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Toggling the archive option also runs EnableBackup, which recounts chkCount.
    ''' </summary>
    Private Sub chkArchive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkArchive.CheckedChanged
        ' The archive box is not part of the count, but the handler keeps Backup's enabled state
        ' current.
        Me.EnableBackup()
    End Sub

    Private Sub chkConfig_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkConfig.CheckedChanged
        ' Each hive box handler recomputes the enabled state and chkCount through EnableBackup.
        Me.EnableBackup()
    End Sub

    Private Sub chkCurrent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCurrent.CheckedChanged
        Me.EnableBackup()
    End Sub

    Private Sub chkMachine_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMachine.CheckedChanged
        Me.EnableBackup()
    End Sub

    Private Sub chkRoot_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRoot.CheckedChanged
        Me.EnableBackup()
    End Sub

    Private Sub chkUsers_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUsers.CheckedChanged
        Me.EnableBackup()
    End Sub
End Class
