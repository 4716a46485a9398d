Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Drives a tweak page of Tweaks in the section tree as a user does (open it, pick a tweak, press Save),
''' and sets up the registry values and backup folders it works on.
''' </summary>
Public Module TweakPages
    ''' <summary>
    ''' Starts the program, opens Tweaks > section > page from the tree and selects the tweak's node: its
    ''' text from tweakInfo.vdb shows, and Save waits for a change.
    ''' </summary>
    Public Function OpenTweak(ByVal section As String, ByVal pageName As String, ByVal tweak As String) As Control
        Dim f As Form = Application.OpenForms.OfType(Of Bossman.BossmanForm)().FirstOrDefault()
        If f Is Nothing Then f = BossApp.Start()
        Dim page As Control = BossApp.OpenPage(f, "Tweaks", section, pageName)
        PickTweak(page, tweak)
        Assert.Equal(tweak, Member(Of RichTextBox)(page, "meInfo").Text)
        Assert.False(Member(Of Button)(page, "btnSave").Enabled)
        Return page
    End Function

    Public Sub PickTweak(ByVal page As Control, ByVal tweak As String)
        Dim tree As TreeView = Member(Of TreeView)(page, "tvTweaks")
        tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = tweak)
    End Sub

    ''' <summary>Presses Save and checks that the page's text tells each of the parts given.</summary>
    Public Sub Save(ByVal page As Control, ByVal ParamArray told() As String)
        Dim save As Button = Member(Of Button)(page, "btnSave")
        Assert.True(save.Enabled)
        save.PerformClick()
        For Each part As String In told
            Assert.Contains(part, Member(Of RichTextBox)(page, "meInfo").Text)
        Next
        Assert.False(save.Enabled)
    End Sub

    Public Sub SetValue(ByVal root As RegistryKey, ByVal key As String, ByVal name As String, ByVal value As Object)
        Using k As RegistryKey = root.CreateSubKey(key)
            k.SetValue(name, value)
        End Using
    End Sub

    ''' <summary>The tweak's backup folder under archives\TweakRegistryBackups, emptied for the test.</summary>
    Public Function BackupFolder(ByVal ParamArray path() As String) As String
        Dim folder As String = IO.Path.Combine(Application.StartupPath, "archives", "TweakRegistryBackups", IO.Path.Combine(path))
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>The text of the one .reg file in the folder, named after its date folder.</summary>
    Public Function OnlyBackup(ByVal folder As String) As String
        Dim file As String = Directory.GetFiles(folder, "*.reg", SearchOption.AllDirectories).Single()
        Assert.StartsWith("regBackup_", IO.Path.GetFileName(file))
        Return IO.File.ReadAllText(file)
    End Function
End Module
