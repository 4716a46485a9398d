Partial Public Class XpFirewallProgramsForm
    Inherits BossMisc.PluginPageForm

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lvExclude As System.Windows.Forms.ListView
    Friend WithEvents colPrograms As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlBtnBar As System.Windows.Forms.Panel
    Friend WithEvents lvInfo As System.Windows.Forms.ListView
    Friend WithEvents colItem As System.Windows.Forms.ColumnHeader
    Friend WithEvents colInfo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lNumber As System.Windows.Forms.Label
    Friend WithEvents LabelGradient3 As LabelGradient.LabelGradient
    Friend WithEvents LabelGradient1 As LabelGradient.LabelGradient
    Friend WithEvents imlList As System.Windows.Forms.ImageList
    Friend WithEvents pnlInfo As System.Windows.Forms.Panel
    Friend WithEvents firewallStatusbar As DevExpress.XtraBars.Bar
    Friend WithEvents stsusInfo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlListing As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(XpFirewallProgramsForm))
        Me.lvExclude = New System.Windows.Forms.ListView
        Me.colPrograms = New System.Windows.Forms.ColumnHeader
        Me.pnlBtnBar = New System.Windows.Forms.Panel
        Me.lNumber = New System.Windows.Forms.Label
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton
        Me.lvInfo = New System.Windows.Forms.ListView
        Me.colItem = New System.Windows.Forms.ColumnHeader
        Me.colInfo = New System.Windows.Forms.ColumnHeader
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.LabelGradient3 = New LabelGradient.LabelGradient
        Me.LabelGradient1 = New LabelGradient.LabelGradient
        Me.imlList = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlInfo = New System.Windows.Forms.Panel
        Me.firewallStatusbar = New DevExpress.XtraBars.Bar
        Me.stsusInfo = New DevExpress.XtraBars.BarStaticItem
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlListing = New System.Windows.Forms.Panel
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPage.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlBtnBar.SuspendLayout()
        Me.pnlInfo.SuspendLayout()
        Me.pnlListing.SuspendLayout()
        Me.SuspendLayout()
        '
        'baseBarManager
        '
        Me.baseBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.firewallStatusbar})
        Me.baseBarManager.Images = Me.imlList
        Me.baseBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.stsusInfo})
        Me.baseBarManager.MaxItemId = 1
        Me.baseBarManager.StatusBar = Me.firewallStatusbar
        Me.baseBarManager.ToolTipController = Me.ToolTipController
        '
        'lPluginTitle
        '
        Me.lPluginTitle.Name = "lPluginTitle"
        Me.lPluginTitle.Text = "Windows Firewall Program Listing"
        '
        'pnlPage
        '
        Me.pnlPage.Controls.Add(Me.pnlListing)
        Me.pnlPage.Controls.Add(Me.Splitter1)
        Me.pnlPage.Controls.Add(Me.pnlInfo)
        Me.pnlPage.DockPadding.All = 3
        Me.pnlPage.Name = "pnlPage"
        Me.pnlPage.Size = New System.Drawing.Size(538, 453)
        '
        'picPluginGraphic
        '
        Me.picPluginGraphic.Image = CType(resources.GetObject("picPluginGraphic.Image"), System.Drawing.Image)
        Me.picPluginGraphic.Name = "picPluginGraphic"
        '
        'pnlHeader
        '
        Me.pnlHeader.DockPadding.All = 4
        Me.pnlHeader.Name = "pnlHeader"
        '
        'lvExclude
        '
        Me.lvExclude.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvExclude.CheckBoxes = True
        Me.lvExclude.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colPrograms})
        Me.lvExclude.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvExclude.FullRowSelect = True
        Me.lvExclude.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvExclude.Location = New System.Drawing.Point(0, 23)
        Me.lvExclude.Name = "lvExclude"
        Me.lvExclude.Size = New System.Drawing.Size(532, 263)
        Me.lvExclude.TabIndex = 4
        Me.lvExclude.View = System.Windows.Forms.View.Details
        '
        'colPrograms
        '
        Me.colPrograms.Text = "Programs"
        Me.colPrograms.Width = 455
        '
        'pnlBtnBar
        '
        Me.pnlBtnBar.Controls.Add(Me.lNumber)
        Me.pnlBtnBar.Controls.Add(Me.btnDelete)
        Me.pnlBtnBar.Controls.Add(Me.btnAdd)
        Me.pnlBtnBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBtnBar.Location = New System.Drawing.Point(0, 286)
        Me.pnlBtnBar.Name = "pnlBtnBar"
        Me.pnlBtnBar.Size = New System.Drawing.Size(532, 30)
        Me.pnlBtnBar.TabIndex = 12
        '
        'lNumber
        '
        Me.lNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lNumber.ForeColor = System.Drawing.Color.MediumBlue
        Me.lNumber.Location = New System.Drawing.Point(8, 6)
        Me.lNumber.Name = "lNumber"
        Me.lNumber.Size = New System.Drawing.Size(248, 23)
        Me.lNumber.TabIndex = 2
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(400, 4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(120, 23)
        Me.btnDelete.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnDelete.TabIndex = 1
        Me.btnDelete.Text = "Delete Program"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd.Location = New System.Drawing.Point(280, 4)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(120, 23)
        Me.btnAdd.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "Add Program"
        '
        'lvInfo
        '
        Me.lvInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colItem, Me.colInfo})
        Me.lvInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvInfo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvInfo.Location = New System.Drawing.Point(0, 23)
        Me.lvInfo.Name = "lvInfo"
        Me.lvInfo.Size = New System.Drawing.Size(532, 105)
        Me.lvInfo.TabIndex = 15
        Me.lvInfo.View = System.Windows.Forms.View.Details
        '
        'colItem
        '
        Me.colItem.Text = "Item"
        Me.colItem.Width = 100
        '
        'colInfo
        '
        Me.colInfo.Text = "Info"
        Me.colInfo.Width = 357
        '
        'ToolTipController
        '
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style")
        '
        'LabelGradient3
        '
        Me.LabelGradient3.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelGradient3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient3.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient3.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient3.Image = CType(resources.GetObject("LabelGradient3.Image"), System.Drawing.Image)
        Me.LabelGradient3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient3.Location = New System.Drawing.Point(0, 0)
        Me.LabelGradient3.Name = "LabelGradient3"
        Me.LabelGradient3.Size = New System.Drawing.Size(532, 23)
        Me.LabelGradient3.TabIndex = 57
        Me.LabelGradient3.Text = "       Program Listing"
        Me.LabelGradient3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelGradient1
        '
        Me.LabelGradient1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelGradient1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient1.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient1.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient1.Image = CType(resources.GetObject("LabelGradient1.Image"), System.Drawing.Image)
        Me.LabelGradient1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient1.Location = New System.Drawing.Point(0, 0)
        Me.LabelGradient1.Name = "LabelGradient1"
        Me.LabelGradient1.Size = New System.Drawing.Size(532, 23)
        Me.LabelGradient1.TabIndex = 58
        Me.LabelGradient1.Text = "       Program Information"
        Me.LabelGradient1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imlList
        '
        Me.imlList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlList.ImageStream = CType(resources.GetObject("imlList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlList.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlInfo
        '
        Me.pnlInfo.Controls.Add(Me.lvInfo)
        Me.pnlInfo.Controls.Add(Me.LabelGradient1)
        Me.pnlInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlInfo.Location = New System.Drawing.Point(3, 322)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(532, 128)
        Me.pnlInfo.TabIndex = 59
        '
        'firewallStatusbar
        '
        Me.firewallStatusbar.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.firewallStatusbar.Appearance.Options.UseFont = True
        Me.firewallStatusbar.BarName = "WinFirewall Statusbar"
        Me.firewallStatusbar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.firewallStatusbar.DockCol = 0
        Me.firewallStatusbar.DockRow = 0
        Me.firewallStatusbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.firewallStatusbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.stsusInfo)})
        Me.firewallStatusbar.OptionsBar.AllowQuickCustomization = False
        Me.firewallStatusbar.OptionsBar.DrawDragBorder = False
        Me.firewallStatusbar.OptionsBar.UseWholeRow = True
        Me.firewallStatusbar.Text = "WinFirewall Statusbar"
        '
        'stsusInfo
        '
        Me.stsusInfo.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.stsusInfo.Border = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.stsusInfo.Id = 0
        Me.stsusInfo.Name = "stsusInfo"
        Me.stsusInfo.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        Me.stsusInfo.TextAlignment = System.Drawing.StringAlignment.Near
        Me.stsusInfo.Width = 32
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(3, 319)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(532, 3)
        Me.Splitter1.TabIndex = 60
        Me.Splitter1.TabStop = False
        '
        'pnlListing
        '
        Me.pnlListing.Controls.Add(Me.lvExclude)
        Me.pnlListing.Controls.Add(Me.pnlBtnBar)
        Me.pnlListing.Controls.Add(Me.LabelGradient3)
        Me.pnlListing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlListing.Location = New System.Drawing.Point(3, 3)
        Me.pnlListing.Name = "pnlListing"
        Me.pnlListing.Size = New System.Drawing.Size(532, 316)
        Me.pnlListing.TabIndex = 61
        '
        'XpFirewallProgramsForm
        '
        Me.Name = "XpFirewallProgramsForm"
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPage.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlBtnBar.ResumeLayout(False)
        Me.pnlInfo.ResumeLayout(False)
        Me.pnlListing.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
