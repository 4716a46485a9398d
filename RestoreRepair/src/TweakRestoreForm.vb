' Lists registry tweak backups kept in folders below the application's startup path and lets the
' user delete a folder, delete a file, or hand a file on for restoring. On load, if the backup
' directory exists, a root node is added and every subfolder is added beneath it recursively, each
' node holding its full path in Tag. Selecting a folder node fills the list with that folder's
' files, and selecting a file enables Restore and Delete. The isLoaded flag keeps the selection
' handlers idle until loading has finished.
Imports System.IO

Public Class TweakRestoreForm
    Inherits BossMisc.PluginPageForm
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Overrides ReadOnly Property Heading() As String
        Get
            Return "Restore Tweak Backups"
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

#Region "Private Method"

    Private Sub LoadHelp()

	End Sub

    Private Sub BuildTweakTree()
        ' The root gets the marker "ROOT" in Tag instead of a path, so AfterSelect can tell it
        ' apart from folder nodes and never treats it as a directory.
        Dim root As New TreeNode
        root.Text = "Registry Backups"
        root.Tag = "ROOT"
        root.ImageIndex = 0
        root.SelectedImageIndex = 0
        Me.tvTweaks.Nodes.Add(root)
        AddSubFolders(New DirectoryInfo(Me.tweakPath), root)
        Me.tvTweaks.Nodes(0).Expand()
    End Sub

    ''' <summary>
    ''' Walks depth first, so each folder's whole subtree is added before its next sibling. Image 1
    ''' shows a folder and image 2 shows it when selected; a folder with no subfolders gets no
    ''' children.
    ''' </summary>
    Private Sub AddSubFolders(ByVal dirs As System.IO.DirectoryInfo, ByVal pNode As TreeNode)
        For Each dir As DirectoryInfo In dirs.GetDirectories()
            Dim sub_node As New TreeNode
            sub_node.Text = dir.Name
            sub_node.Tag = dir.FullName
            sub_node.ImageIndex = 1
            sub_node.SelectedImageIndex = 2
            pNode.Nodes.Add(sub_node)
            Me.AddSubFolders(dir, sub_node)
        Next dir
    End Sub

    Private Sub AddFiles(ByVal dirs As System.IO.DirectoryInfo)
        ' The list is rebuilt on every call. Restore and Delete are switched off because the new
        ' list has no selection yet; for example, a folder holding three files gives three items
        ' and no enabled buttons.
        Me.lvTweaks.Items.Clear()
        For Each file As FileInfo In dirs.GetFiles()
            Dim f As New ListViewItem
            f.Text = file.Name
            f.Tag = file.FullName
            Me.lvTweaks.Items.Add(f)
        Next file

        Me.btnRestore.Enabled = False
        Me.btnDelete.Enabled = False
    End Sub
#End Region
#Region "Module Level Variables"

    ''' <summary>
    ''' The backup location is always relative to the folder the application was started from.
    ''' </summary>
    Dim tweakPath As String = Application.StartupPath & "\archives\TweakRegistryBackups"
    Dim isLoaded As Boolean = False

#End Region

#Region "Main Form"

    Private Sub TweakRestoreForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LoadHelp()

        ' When the directory is missing, the tree stays empty and only isLoaded is set.
        If Directory.Exists(Me.tweakPath) Then
            Me.BuildTweakTree()
        Else

        End If

        Me.isLoaded = True

    End Sub
    Private Sub lvTweaks_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTweaks.Resize
        ' The single column follows the list's width minus 24, so a 300-pixel list gives a
        ' 276-pixel column.
        Me.lvTweaks.Columns(0).Width = Me.lvTweaks.Width - 24
    End Sub

    Private Sub tvTweaks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvTweaks.AfterSelect
        If Not Me.isLoaded Then Return

        ' Only the root's Tag equals "ROOT"; every other node's Tag is a folder path.
        If Me.tvTweaks.SelectedNode.Tag = "ROOT" Then
            Me.btnDeleteFolder.Enabled = False
            Me.btnDelete.Enabled = False
            Me.btnRestore.Enabled = False
        Else
            If Not Me.btnDeleteFolder.Enabled Then Me.btnDeleteFolder.Enabled = True
            Me.AddFiles(New DirectoryInfo(CType(Me.tvTweaks.SelectedNode.Tag, String)))

        End If
    End Sub

    Private Sub lvTweaks_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTweaks.SelectedIndexChanged
        If Not Me.isLoaded Then Return

        If Me.lvTweaks.SelectedItems.Count = 0 Then
            Me.btnRestore.Enabled = False
            Me.btnDelete.Enabled = False
        ElseIf Not Me.btnRestore.Enabled Or Not Me.btnDelete.Enabled Then
            Me.btnRestore.Enabled = True
            Me.btnDelete.Enabled = True

        End If
    End Sub

    Private Sub btnDeleteFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteFolder.Click
        If MessageBox.Show("You have selected to delete a backup folder that may contain tweak backup files." & vbCrLf & _
         "Do you still want to deleted the selected folder?", "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

            Dim node As TreeNode = Me.tvTweaks.SelectedNode
            ' The recursive flag removes the folder with all its files and subfolders. Selecting
            ' the root afterwards runs AfterSelect, which switches the folder and file buttons
            ' off.
            Directory.Delete(Me.tvTweaks.SelectedNode.Tag, True)
            Me.tvTweaks.SelectedNode.Remove()
            Me.lvTweaks.Items.Clear()
            Me.tvTweaks.SelectedNode = Me.tvTweaks.Nodes(0)

            MessageBox.Show("The selected tweak backup folder; and contents, has been removed.", _
                "CalsaRel BOSS Professional", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("You have indicated you want to dlete the selected tweak backup file." & vbCrLf & _
            "Click Yes to continue and delete it; click no to cancel.", "CalsaRel BOSS Professional", MessageBoxButtons.YesNo, _
           MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

            Dim item As ListViewItem = Me.lvTweaks.FocusedItem
            ' The file's full path comes from the focused item's Tag, which AddFiles set.
            File.Delete(item.Tag)
            Me.lvTweaks.FocusedItem.Remove()
            Me.btnRestore.Enabled = False
            Me.btnDelete.Enabled = False
            MessageBox.Show("The selected tweak file was successfully removed.", "CalsaRel BOSSProfessional", _
            MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

#End Region

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        ' Restoring passes the focused file's full path to BossFunctions.OpenFile.
        Boss.BossFunctions.OpenFile(Me.lvTweaks.FocusedItem.Tag)

    End Sub
End Class
