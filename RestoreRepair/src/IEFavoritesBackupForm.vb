' Backs up the Favorites special folder into an optionally password-protected zip archive with a
' .bbf name under the application's archives folder, and restores a chosen archive back into that
' folder, using Xceed Zip. Backup runs btnBackup_Click then AddToZip, and restore runs
' btnRestore_Click then ExtractZip; both lock the inputs first and unlock them afterwards. One
' shared ZipEvents object reports progress and item errors, and its handlers choose what to do
' from the selected tab. A password error during restore sets m_RestoreFailed, which ExtractZip
' turns into its return value.
Imports System.IO
Imports BlackBytes.Registry.RegistryLibrary
Imports Interfaces.PathFunctions
Imports Xceed.Zip
Imports Xceed.FileSystem
Imports Xceed.Compression
Imports BossMisc
Imports Boss.Consts

Public Class IEFavoritesBackupForm
    Inherits PluginPageForm

    ''' <summary>
    ''' The Xceed Zip licence key is set before InitializeComponent and before this form creates any
    ''' zip object.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Set the licence key.
        Xceed.Zip.Licenser.LicenseKey = "YOUR-XCEED-ZIP-LICENSE-KEY"
        InitializeComponent()
    End Sub
#Region "members"
    ''' <summary>
    ''' Root for all backups; each backup is placed in a date\time subfolder below it, built by
    ''' ReturnStampFolderPath.
    ''' </summary>
    Dim basePath As String = Application.StartupPath & "\archives\iefavbackups"
    Dim m_RetryCounter As Integer = 0
    Dim m_RestoreFailed As Boolean = False
    Dim m_method As Xceed.Compression.CompressionMethod = Xceed.Compression.CompressionMethod.Deflated 'zip native deflate
    ''' <summary>
    ''' Used by both AddToZip and ExtractZip, so the ItemProgression and ItemException handlers
    ''' below serve backup and restore alike.
    ''' </summary>
    Private WithEvents m_events As New Xceed.Zip.ZipEvents 'for progress report
    ''' <summary>
    ''' Stays False until Load has finished, so the default archive name written during Load does
    ''' not run the TextChanged button logic.
    ''' </summary>
    Dim isLoaded As Boolean = False

#End Region

#Region "backup Ie Favorites functionality"
    Private Sub LoadHelp()

    End Sub

    ''' <summary>
    ''' On first run the folder is created empty, so the restore controls start disabled; otherwise
    ''' they are enabled only when more than one subfolder exists below basePath. With zero or one
    ''' subfolder nothing is changed here and the controls keep their designer state.
    ''' </summary>
    Private Sub FolderCheck()
        If Directory.Exists(basePath) = False Then
            ' folder does not exist - create it
            Directory.CreateDirectory(basePath)
            beBrowse.Enabled = False
            btnRestore.Enabled = False
            tRestorePassword.Enabled = False
        ElseIf Directory.Exists(basePath) = True Then
            Dim di As New DirectoryInfo(basePath)
            If di.GetDirectories.Length > 1 Then
                beBrowse.Enabled = True
                btnRestore.Enabled = True
                tRestorePassword.Enabled = True

            End If
        End If
    End Sub

    Private Sub IEFavoritesBackupForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LoadHelp()
        FolderCheck()
        'set the default filename
        tArchiveName.Text = ReturnName()
        isLoaded = True
    End Sub

    ''' <summary>
    ''' Builds the default archive name from the user name, the local short date with slashes
    ''' removed and the short time with colons and spaces removed; for example a time of 2:05 PM
    ''' becomes 205PM. Other date separators used by the current culture are kept.
    ''' </summary>
    Private Function ReturnName() As String
        Dim dt As String = DateTime.Now.ToShortDateString
        dt = Replace(dt, "/", "")
        Dim tm As String = DateTime.Now.ToShortTimeString
        tm = Replace(tm, ":", "")
        tm = Replace(tm, " ", "")
        Return Environment.UserName & "_IEFavs_" & dt & "_" & tm & ".bbf"
    End Function

    ''' <summary>
    ''' Uses the same date and time parts as ReturnName, but as two nested folder names, giving
    ''' \date\time\ to sit between basePath and the archive name. Two backups made in the same
    ''' minute share one folder.
    ''' </summary>
    Private Function ReturnStampFolderPath() As String
        Dim dt As String = DateTime.Now.ToShortDateString
        dt = Replace(dt, "/", "")
        Dim tm As String = DateTime.Now.ToShortTimeString
        tm = Replace(tm, ":", "")
        tm = Replace(tm, " ", "")
        Return "\" & dt & "\" & tm & "\"
    End Function

    ''' <summary>
    ''' Inputs stay locked for the whole backup; the zip copy runs on the UI thread, and DoEvents
    ''' lets the window repaint before it starts.
    ''' </summary>
    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click

        btnBackup.Enabled = False
        tArchiveName.Enabled = False
        tPassword.Enabled = False
        beBrowse.Enabled = False
        btnRestore.Enabled = False
        tRestorePassword.Enabled = False

        If tPassword.Text <> "" Then
            MessageBox.Show("Please make note of the password you are using for this backup." & _
                                            vbNewLine & "You will need it to be able to restore this specific backup.", "CalsaRel BOSS Professional", _
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        statusInfo.Caption = ""
        Dim sourceFolder As String = Boss.BossFunctions.SpecialFolderPath(Environment.SpecialFolder.Favorites)

        'make sure we have a backup directory structure in place with todays date and time
        Dim zipFilename As String = basePath & ReturnStampFolderPath() & tArchiveName.Text.Trim
        Application.DoEvents()
        'start the process of adding to the zipfile
        AddToZip(zipFilename, sourceFolder, "*.*", True, tPassword.Text.Trim)
        statusInfo.Caption = ""
        tArchiveName.Text = ReturnName()
        tArchiveName.Enabled = True
        btnBackup.Enabled = True
        tPassword.Text = ""
        tPassword.Enabled = True
        beBrowse.Enabled = True
        tRestorePassword.Enabled = True
        ' AddToZip deletes the archive whenever it catches an exception, so the file still
        ' existing here is what signals success.
        If File.Exists(zipFilename) = True Then
            MessageBox.Show("Your Internet Explorer Favorites have been successfully backed up." & vbNewLine & "Path: " & zipFilename, "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Copies every file matching fileMask from sourceFolder, recursively when asked, into the
    ''' archive at the highest compression level, encrypted with password. Errors are shown to the
    ''' user here rather than passed back, so the caller can only check whether the file exists
    ''' afterwards.
    ''' </summary>
    Private Sub AddToZip(ByVal zipFilename As String, _
                         ByVal sourceFolder As String, _
                         ByVal fileMask As String, _
                         ByVal recursive As Boolean, _
                         ByVal password As String)

        ' Create Zip file object
        Dim zipDiskFile As DiskFile = New DiskFile(zipFilename)
        ' Create it if it doesn't exist
        If Not zipDiskFile.Exists Then
            zipDiskFile.Create()
        End If
        ' Any exception from opening or copying is reported here, and the partial archive is
        ' removed.
        Try
            ' Open the zip archive
            Dim za As Xceed.Zip.ZipArchive = New Xceed.Zip.ZipArchive(zipDiskFile)
            za.DefaultCompressionLevel = CompressionLevel.Highest
            za.DefaultEncryptionPassword = password
            ' No spanning
            za.AllowSpanning = False
            ' Get the sources
            Dim sources As DiskFolder = New DiskFolder(sourceFolder)
            ' Add the new files
            sources.CopyFilesTo(m_events, _
                                "Backing Up:", _
                                za, _
                                recursive, _
                                True, _
                                fileMask)
        Catch ex As ArgumentException
            MessageBox.Show("One of the filepaths supplied contains illegal characters in the path." & vbNewLine & _
                                            "Please check the filenames (or paths) and try again.", "CalsaRel BOSS Prosessional", _
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            'if that happens then cleanup the file if it has been created
            zipDiskFile.Delete()
        Catch ex As Exception
            MessageBox.Show("The backup could not be completed." & vbNewLine & ex.Message, "CalsaRel BOSS Professional", _
                                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            If zipDiskFile.Exists Then
                zipDiskFile.Delete()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' During backup, shows the current item name in the status bar while overall progress is below
    ''' 100 percent; during restore, sets the progress maximum to the total item count and advances
    ''' the bar by one per event. DoEvents lets these updates paint while the copy blocks the UI
    ''' thread.
    ''' </summary>
    Private Sub m_events_ItemProgression(ByVal sender As Object, ByVal e As Xceed.FileSystem.ItemProgressionEventArgs) Handles m_events.ItemProgression
        If tbcFavorites.SelectedTab Is tpBackup Then
            If e.CurrentItem Is Nothing = False And e.AllItems.Percent < 100 Then
                statusInfo.Caption = e.UserData & ": " & e.CurrentItem.FullName
            End If
        ElseIf tbcFavorites.SelectedTab Is tpRestore Then
            pBar.Maximum = CInt(e.AllItems.Total)
            barProgress.EditValue += 1
        End If
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Backup is possible only with a non-empty archive name; text made only of spaces still
    ''' enables it.
    ''' </summary>
    Private Sub tArchiveName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tArchiveName.TextChanged
        If isLoaded = True Then
            If tArchiveName.Text <> "" Then
                btnBackup.Enabled = True
            ElseIf tArchiveName.Text = "" Then
                btnBackup.Enabled = False
            End If
        End If
    End Sub

#End Region

#Region "Extract Favorites archive"
    ''' <summary>
    ''' Opens in basePath and lists only .bbf files; cancelling leaves the current path unchanged.
    ''' </summary>
    Private Sub beBrowse_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles beBrowse.ButtonClick
        Dim ofd As New OpenFileDialog
        ofd.Title = "Browse for IE Favorites Backup Files"
        ofd.InitialDirectory = basePath
        ofd.Filter = "BOSS Backup Files (*.bbf)|*.bbf"
        ofd.RestoreDirectory = True
        Dim result As DialogResult = ofd.ShowDialog
        If result = DialogResult.OK Then
            beBrowse.Text = ofd.FileName
        End If
    End Sub

    ''' <summary>
    ''' Restore needs a non-empty path; whether the file exists is checked later in ExtractZip.
    ''' </summary>
    Private Sub beBrowse_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles beBrowse.TextChanged
        If isLoaded = True Then
            If beBrowse.Text <> "" Then
                btnRestore.Enabled = True
            ElseIf beBrowse.Text = "" Then
                btnRestore.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the progress bar from zero, extracts the chosen archive into the Favorites folder,
    ''' then unlocks the inputs and hides the bar; the success message appears only when ExtractZip
    ''' returns True.
    ''' </summary>
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click

        btnBackup.Enabled = False
        tArchiveName.Enabled = False
        tPassword.Enabled = False
        beBrowse.Enabled = False
        btnRestore.Enabled = False
        tRestorePassword.Enabled = False

        pBar.Maximum = 100
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Application.DoEvents()

        Dim destinationFolder As String = Boss.BossFunctions.SpecialFolderPath(Environment.SpecialFolder.Favorites)
        Dim result As Boolean = True
        result = ExtractZip(beBrowse.Text.Trim, destinationFolder, "*.*", tRestorePassword.Text.Trim)

        btnBackup.Enabled = True
        tArchiveName.Enabled = True
        tPassword.Enabled = True
        btnRestore.Enabled = True
        tRestorePassword.Enabled = True
        beBrowse.Enabled = True
        pBar.Maximum = 100
        barProgress.EditValue = 0
        barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        If result = True Then
            MessageBox.Show("Your backup of Internet Explorer Favorites has been restored.", "CalsaRel BOSS Professional", _
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the archive is missing, when opening or copying throws, or when any item
    ''' failed its password check, and True otherwise. Every failure path shows its own message, so
    ''' the caller only needs the result.
    ''' </summary>
    Private Function ExtractZip(ByVal zipFilename As String, _
                          ByVal destFolder As String, _
                          ByVal fileMask As String, _
                          ByVal password As String) As Boolean

        ' Create Zip file object
        Dim zipDiskFile As DiskFile = New DiskFile(zipFilename)
        ' Only if it exists
        If Not zipDiskFile.Exists Then
            MessageBox.Show("An error has occured trying to restore this backup." & vbNewLine & _
                            "It appears for some reason that the file doesn't exit." & vbNewLine & _
                            "Please double check the file path and try again.", "CalsaRel BOSS Professional", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        Try

            ' Open the zip archive
            Dim za As Xceed.Zip.ZipArchive = New Xceed.Zip.ZipArchive(zipDiskFile)
            za.DefaultDecryptionPassword = password
            ' Reset before each copy because this field is shared with m_events_ItemException,
            ' which sets it while CopyFilesTo runs.
            m_RestoreFailed = False
            ' Get the target directory
            Dim dskDestFolder As DiskFolder = New DiskFolder(destFolder)
            ' Extract the zip archive
            za.CopyFilesTo(m_events, _
                           "Extracting", _
                           dskDestFolder, _
                           True, _
                           True, _
                           fileMask)
            ' A single skipped password failure makes the whole restore report failure, even if
            ' other files were extracted.
            Return Not m_RestoreFailed
        Catch ex As ArgumentException
            ' Password failures are handled per item in m_events_ItemException.
            MessageBox.Show("There are errors in the file", "CalsaRel BOSS Prosessional", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Catch ex As Exception
            MessageBox.Show("An error has occured trying to restore this backup." & vbNewLine & ex.Message, "CalsaRel BOSS Professional", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Acts only on wrong or missing decryption passwords for zipped files: the user is told once
    ''' per failing item, the failure is recorded for ExtractZip, and the item is skipped so
    ''' extraction goes on with the rest. Any other item exception is left as it arrived.
    ''' </summary>
    Private Sub m_events_ItemException(ByVal sender As Object, ByVal e As Xceed.FileSystem.ItemExceptionEventArgs) Handles m_events.ItemException
        If TypeOf e.CurrentItem Is Xceed.Zip.ZippedFile Then
            If TypeOf e.Exception Is Xceed.Zip.InvalidDecryptionPasswordException Then
                MessageBox.Show("This backup file requires a password. Either you have not supplied" & vbNewLine & _
                                "one; or the one supplied is incorrect. Please supply a correct password", _
                                "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)
                m_RestoreFailed = True
                ' Inputs stay disabled until btnRestore_Click finishes the extraction.
                pBar.Maximum = 100
                ' Restarts the bar at zero, so the count of later items begins again from the
                ' reset.
                barProgress.EditValue = 0
                barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                e.Action = Xceed.FileSystem.ItemExceptionAction.Ignore
            End If
        End If
    End Sub
#End Region

#Region "IPluginPage definition"
    ''' <summary>
    ''' Heading, ID and Section are constant strings this page gives to the PluginPageForm base.
    ''' </summary>
    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "IE Favorites Backup/Restore"
        End Get
    End Property

    Public Overrides ReadOnly Property ID() As String
        Get
            Return "PRO$_BOSS_1"
        End Get
    End Property

    Public Overrides ReadOnly Property Section() As String
        Get
            Return "RestoreRepair"
        End Get
    End Property
#End Region

End Class
