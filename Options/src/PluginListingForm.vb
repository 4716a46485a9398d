''' <summary>
''' Lists each DLL in the Plugins folder under the application's startup directory, with its product
''' version, when the form loads; the overridden read-only properties supply the page's fixed
''' heading, identifier and section.
''' </summary>
Public Class PluginListingForm

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call

  End Sub

#Region " Property Overrides "

  Public Overrides ReadOnly Property Heading() As String
    Get
      Return "Plugin Information"
    End Get
  End Property


  Public Overrides ReadOnly Property ID() As String
    Get
      Return "PRO$_BOSS_1"
    End Get
  End Property

  Public Overrides ReadOnly Property Section() As String
    Get
      Return "Options"
    End Get
  End Property

#End Region

  Private Sub PluginListingForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim path As String = Application.StartupPath & "\Plugins"
    Dim di As New System.IO.DirectoryInfo(path)
    Dim fi As System.IO.FileInfo
    Dim lvItem As System.Windows.Forms.ListViewItem
    Dim verInfo As System.Diagnostics.FileVersionInfo

    ' GetFiles returns only the folder's top-level files, so DLLs in subfolders are not listed.
    For Each fi In di.GetFiles()
      ' Lowercasing the extension makes "Tools.DLL" match as well as "tools.dll".
      If fi.Extension.ToLower = ".dll" Then
        lvItem = New ListViewItem
        lvItem.Text = fi.Name
        ' The version is read from the file's version resource, so the DLL is never loaded.
        verInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(fi.FullName)
        lvItem.SubItems.Add(verInfo.ProductVersion)
        lvListing.Items.Add(lvItem)
      End If
    Next
  End Sub
End Class
