Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' The tweak pages' steps: open a page's tweak from the tree, set a registry value, find the .reg backups.
''' </summary>
Public Module Tweaks
    ''' <summary>
    ''' Starts the program (once), opens Tweaks > heading > page and selects the tweak's node: its text from
    ''' tweakInfo.vdb shows, and Save waits for a change.
    ''' </summary>
    Public Function OpenTweak(ByVal heading As String, ByVal pageName As String, ByVal tweak As String) As Control
        Dim f As Form = Application.OpenForms.OfType(Of Bossman.BossmanForm)().FirstOrDefault()
        If f Is Nothing Then f = BossApp.Start()
        Dim page As Control = BossApp.OpenPage(f, "Tweaks", heading, pageName)
        PickTweak(page, tweak)
        Assert.Equal(tweak, Member(Of RichTextBox)(page, "meInfo").Text)
        Assert.False(Member(Of Button)(page, "btnSave").Enabled)
        Return page
    End Function

    Public Sub PickTweak(ByVal page As Control, ByVal tweak As String)
        Dim tree As TreeView = Member(Of TreeView)(page, "tvTweaks")
        tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = tweak)
    End Sub

    Public Sub SetValue(ByVal root As RegistryKey, ByVal key As String, ByVal name As String, ByVal value As Object)
        Using k As RegistryKey = root.CreateSubKey(key)
            k.SetValue(name, value)
        End Using
    End Sub

    ''' <summary>The tweak's backup folder (archives/TweakRegistryBackups/part/page/tweak), emptied for the test.</summary>
    Public Function BackupFolder(ByVal part As String, ByVal page As String, ByVal tweak As String) As String
        Dim folder As String = Path.Combine(Application.StartupPath, "archives", "TweakRegistryBackups", part, page, tweak)
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>The text of the one .reg file in the folder, named after its date folder.</summary>
    Public Function OnlyBackup(ByVal folder As String) As String
        Dim file As String = Directory.GetFiles(folder, "*.reg", SearchOption.AllDirectories).Single()
        Assert.StartsWith("regBackup_", Path.GetFileName(file))
        Return IO.File.ReadAllText(file)
    End Function
End Module
