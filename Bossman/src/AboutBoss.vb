' Shows the program's product version and a credits tree whose nodes switch which of four panels
' is visible. On Load, the form reads version info from Bossman.exe in the startup folder and then
' builds the tree. The selection made at the end of BuildTree raises AfterSelect, which sets the
' first panel layout. Each link label passes a fixed web address to Boss.BossFunctions.OpenFile.
Partial Public Class AboutBoss
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds one root node with three children, tagged 1 to 4; tvCredits_AfterSelect switches on
    ''' these Tag values, so any new node needs a matching Case there.
    ''' </summary>
    Private Sub BuildTree()
        Dim tNode As New TreeNode

        tNode.Text = "BOSS Pro Credits"
        tNode.Tag = 1
        tNode.ImageIndex = 0
        tNode.SelectedImageIndex = 0
        tvCredits.Nodes.Add(tNode)

        tNode = New TreeNode
        tNode.Text = "Dev Team"
        tNode.Tag = 2
        tNode.ImageIndex = 0
        tNode.SelectedImageIndex = 0
        ' Children go under Nodes(0), so the root must already have been added.
        tvCredits.Nodes(0).Nodes.Add(tNode)

        tNode = New TreeNode
        tNode.Text = "Commercial Components"
        tNode.Tag = 3
        tNode.ImageIndex = 0
        tNode.SelectedImageIndex = 0
        tvCredits.Nodes(0).Nodes.Add(tNode)

        tNode = New TreeNode
        tNode.Text = "Public Domain Code etc."
        tNode.Tag = 4
        tNode.ImageIndex = 0
        tNode.SelectedImageIndex = 0
        tvCredits.Nodes(0).Nodes.Add(tNode)

        tvCredits.ExpandAll()

        ' Selecting the root raises AfterSelect with Tag 1, so the form opens with only pnlCredits
        ' visible.
        tvCredits.SelectedNode = tvCredits.Nodes(0)
    End Sub

    Private Sub AboutBoss_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The version is read from this file path, not from the running assembly; if the file is
        ' missing, GetVersionInfo throws FileNotFoundException and BuildTree never runs.
        Dim sTemp As String = Application.StartupPath & "\Bossman.exe"
        Dim fviProg As FileVersionInfo

        fviProg = FileVersionInfo.GetVersionInfo(sTemp)

        lVersion.Text = fviProg.ProductVersion

        BuildTree()
    End Sub

    Private Sub lnkPlugins_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPlugins.LinkClicked
        Boss.BossFunctions.OpenFile("http://www.ms-inc.net/dotnet.aspx?ProductID=Plugins")
    End Sub

    Private Sub lnkSite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSite.LinkClicked
        Boss.BossFunctions.OpenFile("http://www.calsarel.com/Forums/tabid/53/Default.aspx")
    End Sub

    Private Sub lnkDevExpress_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDevExpress.LinkClicked
        Boss.BossFunctions.OpenFile("http://www.devexpress.com")
    End Sub

    Private Sub lnkNevron_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNevron.LinkClicked
        Boss.BossFunctions.OpenFile("http://www.nevron.com/Charting.aspx?nav=ChartWinFormsNav&content=ChartWinForms")
    End Sub

    Private Sub lnkProject_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkProject.LinkClicked
        Boss.BossFunctions.OpenFile("http://www.codeproject.com")
    End Sub

    Private Sub tvCredits_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvCredits.AfterSelect
        ' Each case shows exactly one panel and hides the other three; a Tag outside 1 to 4
        ' matches no case and leaves the panels unchanged.
        Select Case tvCredits.SelectedNode.Tag
            Case 1
                pnlDev.Visible = False
                pnlCommercial.Visible = False
                pnlFreeware.Visible = False
                pnlCredits.Visible = True
            Case 2
                pnlDev.Visible = True
                pnlCommercial.Visible = False
                pnlFreeware.Visible = False
                pnlCredits.Visible = False
            Case 3
                pnlDev.Visible = False
                pnlCommercial.Visible = True
                pnlFreeware.Visible = False
                pnlCredits.Visible = False
            Case 4
                pnlDev.Visible = False
                pnlCommercial.Visible = False
                pnlFreeware.Visible = True
                pnlCredits.Visible = False
        End Select
    End Sub

End Class
