' Deletes one startup entry chosen in a tree, either a registry value under HKEY_LOCAL_MACHINE or
' HKEY_CURRENT_USER or a shortcut file in a folder, and can first back it up into an archives
' folder under the application's startup path. Registry entries are backed up as text in
' registry-file format; shortcuts are added to a zip archive through AddFilesToZip. Each tree node
' carries a RegInfoClass in its Tag, and the delete button's Tag picks which kind of entry is
' handled. After a deletion the tree is rebuilt, the detail fields are cleared and the first node
' is selected again.
Imports System.IO
Imports System.Text
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Imports ExpTreeLib
Imports Boss
Imports BossMisc
Imports BOSS.Interfaces

Imports Xceed.Zip
Imports Xceed.Compression
Imports Xceed.FileSystem
Imports Xceed.Compression.Formats


Partial Public Class StartupCleanerForm
    Inherits PluginPageForm

#Region "Windows Form Designer generated code"

    ''' <summary>
    ''' Nodes used by the delete handler must carry a RegInfoClass in Tag, and after a rebuild at
    ''' least one node must exist because the handler selects Nodes(0).
    ''' </summary>
    Friend WithEvents tvRegStartup As System.Windows.Forms.TreeView
    ''' <summary>
    ''' When checked, the entry is backed up before it is deleted.
    ''' </summary>
    Friend WithEvents chkBackup As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' Backup file name inside the archive folder: used as typed for registry backups, and given a
    ''' ".zip" ending when missing for shortcut backups.
    ''' </summary>
    Friend WithEvents teName As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Its Tag, "REGISTRY" or "STARTUP", selects the branch of the click handler; any other value
    ''' only creates the backup folder.
    ''' </summary>
    Friend WithEvents tbDelete As DevExpress.XtraBars.BarButtonItem

#End Region


    ''' <summary>
    ''' Opens or creates the zip file, sets its defaults, then copies the files in sourceFolder that
    ''' match fileMask into it. sourceFolder must be non-empty or an ArgumentException is raised
    ''' before any file is touched. m_events and Type are passed straight through to CopyFilesTo.
    ''' </summary>
    Public Sub AddFilesToZip(ByVal zipFilename As String, ByVal sourceFolder As String, _
  ByVal fileMask As String, ByVal recursive As Boolean, ByVal password As String, _
  ByVal Type As String)

        If sourceFolder.Length = 0 Then
            Throw New ArgumentException( _
                "You must specify a source folder from which files will be added to the zip file.", _
                "sourceFolder")
        End If

        Dim SourceFolderFile As Xceed.FileSystem.DiskFolder
        Dim zaZipArchive As ZipArchive

        '// Initialize the file system object for the zip file with default, syncronous reads.

        Dim dfZipArchive As New DiskFile(zipFilename)
        ' An existing zip file is kept rather than recreated, so backups saved under the same name
        ' go into the same archive.
        If dfZipArchive.Exists = False Then
            dfZipArchive.Create()
        Else
        End If

        '// Create a new ZipArchive object from the zip file object.
        zaZipArchive = New ZipArchive(dfZipArchive)

        ' These defaults apply to items added later, so they have to be set before CopyFilesTo
        ' runs; the click handler passes an empty password.
        zaZipArchive.DefaultCompressionMethod = m_method
        zaZipArchive.DefaultCompressionLevel = CompressionLevel.Highest
        zaZipArchive.DefaultEncryptionPassword = password
        zaZipArchive.AllowSpanning = True

        '// Create the source folder object.
        SourceFolderFile = New DiskFolder(sourceFolder)
        ' With recursive False only the folder's own files are considered; the handler's mask is a
        ' single file name, so only that file matches.
        SourceFolderFile.CopyFilesTo(m_events, Type, zaZipArchive, recursive, True, fileMask)
    End Sub

    ''' <summary>
    ''' Chooses between the registry path and the shortcut path from tbDelete.Tag and acts on the
    ''' selected node's RegInfoClass. In both paths the backup, when requested, is written before
    ''' anything is deleted.
    ''' </summary>
    Private Sub tbDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbDelete.ItemClick
        Dim sBackDir As String
        Dim mText As String

        ' The backup folder is created on every click, even when no backup is made.
        sBackDir = Application.StartupPath & "\archives\StartupCleaner"
        If Directory.Exists(sBackDir) = False Then Directory.CreateDirectory(sBackDir)

        Dim sb As New System.Text.StringBuilder
        Dim rkReg As Microsoft.Win32.RegistryKey
        Dim ri As RegInfoClass
        Select Case tbDelete.Tag
            Case "REGISTRY"
                ' The Tag is assigned without a cast here, and SelectedNode must be set or this
                ' line throws.
                ri = tvRegStartup.SelectedNode.Tag
                If ri.ClassRoot = "HKEY_LOCAL_MACHINE" Then
                    rkReg = Registry.LocalMachine.OpenSubKey(ri.KeyPath, True)
                ElseIf ri.ClassRoot = "HKEY_CURRENT_USER" Then
                    rkReg = Registry.CurrentUser.OpenSubKey(ri.KeyPath, True)
                End If
                ' rkReg is Nothing when ClassRoot is neither root or the key path is missing, and
                ' then the delete below throws. With backup on, the value is deleted only after
                ' the backup is saved; the backup comes from ri, which holds the values read earlier.
                If chkBackup.Checked = True Then
                    ' Build the backup header
                    sb.Append("Windows Registry Editor Version 5.00" & vbCrLf & vbCrLf)
                    ' Writes the key header, e.g. ClassRoot "HKEY_CURRENT_USER" and KeyPath "A\B"
                    ' give "[HKEY_CURRENT_USER\A\B]".
                    sb.Append(String.Concat("[" + ri.ClassRoot + "\" + ri.KeyPath, "]" & vbCrLf))

                    ' Escape the Backslashes for the Registry String

                    mText = ri.KeyValue
                    ' Chars(2) is always read, so a value shorter than three characters throws
                    ' here. A colon at index 2 means a quoted path such as "C:\..."; a bare
                    ' drive path takes the Else branch.
                    If mText.Chars(2) = ":" Then
                        ' Traced for KeyValue "C:\a.exe" with its quotes: backslashes doubled
                        ' gives "C:\\a.exe", the leading "\" gives \"C:\\a.exe", so the opening
                        ' quote becomes escaped.
                        mText = "\" & Replace(ri.KeyValue, "\", "\\")
                        ' Substring drops the closing quote and \"" re-adds it escaped, so the
                        ' line becomes "name"="\"C:\\a.exe\"".
                        sb.Append("""" & ri.KeyData & """=""" & mText.Substring(0, mText.Length - 1) & "\""""")
                        ' Append the string to backup file
                    Else
                        ' An unquoted value such as C:\a.exe has "\" at index 2, so it is only
                        ' escaped to C:\\a.exe and wrapped in plain quotes.
                        mText = Replace(ri.KeyValue, "\", "\\")
                        sb.Append("""" & ri.KeyData & """=""" & mText & """")
                    End If

                    ' Write the current entry to the file
                    If BossFunctions.SaveTextToFile(sb.ToString, sBackDir & "\" & teName.Text) Then
                        ' The value is deleted only when the backup file was saved; if saving
                        ' fails the key is closed with nothing deleted, no rebuild and no message.
                        rkReg.DeleteValue(ri.KeyData)
                        rkReg.Close()
                        BuildRegTree()
                        ClearInfo()
                        MessageBox.Show("Registry setting successfully backed up and entry was deleted.", "CalsaRel BOSS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        rkReg.Close()
                    End If
                Else
                    ' Without backup the value is deleted at once.
                    rkReg.DeleteValue(ri.KeyData)
                    rkReg.Close()
                    BuildRegTree()
                    ClearInfo()
                    MessageBox.Show("Registry entry successfully deleted.", "CalsaRel BOSS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' Resets the selection after the rebuild; this needs at least one node in the
                ' tree.
                tvRegStartup.SelectedNode = tvRegStartup.Nodes(0)

            Case Is = "STARTUP"
                Dim sShort As String
                Dim sName As String
                Dim rInfo As RegInfoClass

                ' DirectCast requires the Tag to really be a RegInfoClass, otherwise an
                ' InvalidCastException is raised.
                rInfo = DirectCast(tvRegStartup.SelectedNode.Tag, RegInfoClass)

                ' Full path of the shortcut, built from the folder and the file name stored in the
                ' node.
                sShort = rInfo.LinkFilePath & "\" & rInfo.LinkFileName
                If chkBackup.Checked = True Then
                    '  Perform the backup
                    sName = teName.Text
                    ' The check ignores case: "Backup" becomes "Backup.zip", while "B.ZIP" is left
                    ' unchanged.
                    If sName.ToLower.EndsWith(".zip") = False Then sName += ".zip"
                    ' Archives only the shortcut itself, since its file name is the mask, with no
                    ' password and no subfolders.
                    AddFilesToZip(sBackDir & "\" & sName, rInfo.LinkFilePath, rInfo.LinkFileName, False, "", "NONE")
                    ' Delete all the Links
                    If File.Exists(sShort) = True Then
                        File.Delete(sShort)
                        BuildRegTree()
                        ClearInfo()
                        MessageBox.Show("Startup shortcut has been backed up and deleted.", "CalsaRel BOSS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    ' Delete all the Links
                    If File.Exists(sShort) = True Then
                        File.Delete(sShort)
                        BuildRegTree()
                        ClearInfo()
                        MessageBox.Show("Startup shortcut has been deleted.", "CalsaRel BOSS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

                ' Same reset as in the registry branch, again needing at least one node.
                tvRegStartup.SelectedNode = tvRegStartup.Nodes(0)

        End Select
    End Sub

End Class


''' <summary>
''' Holds the details of one startup entry, either a registry value or a shortcut file; CallType
''' tells which set of fields the constructors filled.
''' </summary>
Public Class RegInfoClass
    Public Enum InfoCallType
        Reg
        Start
    End Enum

    ''' <summary>
    ''' Setting CallType through its property later does not change which fields hold data.
    ''' </summary>
    Private meInfoCallType As InfoCallType
    'Reg Properties
    Private msClassRoot As String
    Private msKeyPath As String
    ''' <summary>
    ''' Name of the registry value, used for DeleteValue and as the left side of the backup line.
    ''' </summary>
    Private msKeyData As String
    ''' <summary>
    ''' The value's data; the registry backup reads its third character, so it must hold at least
    ''' three characters.
    ''' </summary>
    Private msKeyValue As String
    Private msKeyType As String

    'Startup Properties
    Private msLinkFilePath As String      'Dir that contains the link file
    ''' <summary>
    ''' File name of the shortcut, joined to LinkFilePath to delete it and used as the zip file
    ''' mask.
    ''' </summary>
    Private msLinkFileName As String
    Private msLinkPath As String         'Path the link file points to
    Private msWorkingFolder As String
    Private msLinkArguments As String
    Private msLinkDescription As String
    Private msLinkIconPath As String
    Private msWindowStyle As String
    Private msLinkHotkey As String

    Public Property CallType() As InfoCallType
        Get
            Return meInfoCallType
        End Get
        Set(ByVal Value As InfoCallType)
            meInfoCallType = Value
        End Set
    End Property

    Public Property ClassRoot() As String
        Get
            Return msClassRoot
        End Get
        Set(ByVal Value As String)
            msClassRoot = Value
        End Set
    End Property

    Public Property KeyPath() As String
        Get
            Return msKeyPath
        End Get
        Set(ByVal Value As String)
            msKeyPath = Value
        End Set
    End Property

    Public Property KeyData() As String
        Get
            Return msKeyData
        End Get
        Set(ByVal Value As String)
            msKeyData = Value
        End Set
    End Property

    Public Property KeyValue() As String
        Get
            Return msKeyValue
        End Get
        Set(ByVal Value As String)
            msKeyValue = Value
        End Set
    End Property

    Public Property KeyType() As String
        Get
            Return msKeyType
        End Get
        Set(ByVal Value As String)
            msKeyType = Value
        End Set
    End Property

    Public Property LinkFilePath() As String
        Get
            Return msLinkFilePath
        End Get
        Set(ByVal Value As String)
            msLinkFilePath = Value
        End Set
    End Property

    Public Property LinkFileName() As String
        Get
            Return msLinkFileName
        End Get
        Set(ByVal Value As String)
            msLinkFileName = Value
        End Set
    End Property

    Public Property LinkPath() As String
        Get
            Return msLinkPath
        End Get
        Set(ByVal Value As String)
            msLinkPath = Value
        End Set
    End Property

    Public Property WorkingFolder() As String
        Get
            Return msWorkingFolder
        End Get
        Set(ByVal Value As String)
            msWorkingFolder = Value
        End Set
    End Property

    Public Property LinkArguments() As String
        Get
            Return msLinkArguments
        End Get
        Set(ByVal Value As String)
            msLinkArguments = Value
        End Set
    End Property

    Public Property LinkDescription() As String
        Get
            Return msLinkDescription
        End Get
        Set(ByVal Value As String)
            msLinkDescription = Value
        End Set
    End Property

    Public Property LinkIconPath() As String
        Get
            Return msLinkIconPath
        End Get
        Set(ByVal Value As String)
            msLinkIconPath = Value
        End Set
    End Property

    Public Property WindowStyle() As String
        Get
            Return msWindowStyle
        End Get
        Set(ByVal Value As String)
            msWindowStyle = Value
        End Set
    End Property

    Public Property LinkHotkey() As String
        Get
            Return msLinkHotkey
        End Get
        Set(ByVal Value As String)
            msLinkHotkey = Value
        End Set
    End Property

    ''' <summary>
    ''' Fills the registry fields only when pCallType is Reg; for any other type only CallType is
    ''' set and the strings stay Nothing.
    ''' </summary>
    Public Sub New(ByVal pCallType As InfoCallType, ByVal pKeyRoot As String, ByVal pKeyPath As String, ByVal pKeyData As String, ByVal pKeyValue As String, ByVal pKeyType As String)
        'Reg Info Ctor
        meInfoCallType = pCallType
        If pCallType = InfoCallType.Reg Then
            msClassRoot = pKeyRoot
            msKeyPath = pKeyPath
            msKeyData = pKeyData
            msKeyValue = pKeyValue
            msKeyType = pKeyType
        End If
    End Sub

    ''' <summary>
    ''' Sets every shortcut field whatever pCallType is; the registry fields stay Nothing.
    ''' </summary>
    Public Sub New(ByVal pCallType As InfoCallType, ByVal pLinkFilePath As String, ByVal pLinkFileName As String, ByVal pLinkPath As String, ByVal pWorkingFolder As String, ByVal pArguments As String, ByVal pDescription As String, ByVal pIconPath As String, ByVal pWindowStyle As String, ByVal pHotkey As String)
        'Start Info Ctor
        meInfoCallType = pCallType
        msLinkFilePath = pLinkFilePath
        msLinkFileName = pLinkFileName
        msLinkPath = pLinkPath
        msWorkingFolder = pWorkingFolder
        msLinkArguments = pArguments
        msLinkDescription = pDescription
        msLinkIconPath = pIconPath
        msWindowStyle = pWindowStyle
        msLinkHotkey = pHotkey
    End Sub


End Class
