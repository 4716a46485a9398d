Partial Class IPResolverForm

#Region "Component Controls, Declarations & Constructors"
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents btnLookup As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents teAddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents meInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents LabelGradient3 As LabelGradient.LabelGradient
    Friend WithEvents imlList As System.Windows.Forms.ImageList
    Friend WithEvents IpResolverStatusbar As DevExpress.XtraBars.Bar
    Friend WithEvents statusInfo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents IpResolverToolbar As DevExpress.XtraBars.Bar
    Friend WithEvents tbText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbClipboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(IPResolverForm))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.teAddress = New DevExpress.XtraEditors.TextEdit()
        Me.btnLookup = New DevExpress.XtraEditors.SimpleButton()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.meInfo = New System.Windows.Forms.RichTextBox()
        Me.LabelGradient3 = New LabelGradient.LabelGradient()
        Me.imlList = New System.Windows.Forms.ImageList(Me.components)
        Me.IpResolverStatusbar = New DevExpress.XtraBars.Bar()
        Me.statusInfo = New DevExpress.XtraBars.BarStaticItem()
        Me.IpResolverToolbar = New DevExpress.XtraBars.Bar()
        Me.tbText = New DevExpress.XtraBars.BarButtonItem()
        Me.tbClipboard = New DevExpress.XtraBars.BarButtonItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlHeader.SuspendLayout()
        Me.pnlPage.SuspendLayout()
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMsg.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lPluginTitle
        '
        Me.lPluginTitle.Name = "lPluginTitle"
        Me.lPluginTitle.Text = "IP Resolver"
        '
        'pnlHeader
        '
        Me.pnlHeader.DockPadding.All = 4
        Me.pnlHeader.Location = New System.Drawing.Point(0, 34)
        Me.pnlHeader.Name = "pnlHeader"
        '
        'picPluginGraphic
        '
        Me.picPluginGraphic.Image = CType(resources.GetObject("picPluginGraphic.Image"), System.Drawing.Image)
        Me.picPluginGraphic.Name = "picPluginGraphic"
        '
        'pnlPage
        '
        Me.pnlPage.Controls.Add(Me.LabelGradient3)
        Me.pnlPage.Controls.Add(Me.pnlMsg)
        Me.pnlPage.Controls.Add(Me.Panel1)
        Me.pnlPage.DockPadding.All = 3
        Me.pnlPage.Location = New System.Drawing.Point(0, 74)
        Me.pnlPage.Name = "pnlPage"
        Me.pnlPage.Size = New System.Drawing.Size(538, 419)
        '
        'baseBarManager
        '
        Me.baseBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.IpResolverStatusbar, Me.IpResolverToolbar})
        Me.baseBarManager.Images = Me.imlList
        Me.baseBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.statusInfo, Me.tbText, Me.tbClipboard})
        Me.baseBarManager.MaxItemId = 3
        Me.baseBarManager.StatusBar = Me.IpResolverStatusbar
        Me.baseBarManager.ToolTipController = Me.ToolTipController
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(216, 23)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Enter IP Address or the HostName:"
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(1023, DevExpress.Utils.StyleOptions), True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'teAddress
        '
        Me.teAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teAddress.EditValue = ""
        Me.teAddress.Location = New System.Drawing.Point(232, 8)
        Me.teAddress.Name = "teAddress"
        Me.teAddress.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teAddress.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teAddress.Size = New System.Drawing.Size(168, 22)
        Me.teAddress.TabIndex = 0
        '
        'btnLookup
        '
        Me.btnLookup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLookup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLookup.Enabled = False
        Me.btnLookup.Location = New System.Drawing.Point(408, 8)
        Me.btnLookup.Name = "btnLookup"
        Me.btnLookup.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnLookup.TabIndex = 1
        Me.btnLookup.Text = "&LookUp"
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.White
        Me.pnlMsg.Controls.Add(Me.meInfo)
        Me.pnlMsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMsg.DockPadding.All = 4
        Me.pnlMsg.Location = New System.Drawing.Point(3, 40)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(532, 376)
        Me.pnlMsg.TabIndex = 34
        '
        'meInfo
        '
        Me.meInfo.BackColor = System.Drawing.Color.White
        Me.meInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.meInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.meInfo.ForeColor = System.Drawing.Color.Black
        Me.meInfo.Location = New System.Drawing.Point(4, 4)
        Me.meInfo.Name = "meInfo"
        Me.meInfo.ReadOnly = True
        Me.meInfo.Size = New System.Drawing.Size(524, 368)
        Me.meInfo.TabIndex = 30
        Me.meInfo.Text = ""
        Me.meInfo.WordWrap = False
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
        Me.LabelGradient3.Location = New System.Drawing.Point(3, 40)
        Me.LabelGradient3.Name = "LabelGradient3"
        Me.LabelGradient3.Size = New System.Drawing.Size(532, 23)
        Me.LabelGradient3.TabIndex = 55
        Me.LabelGradient3.Text = "       IP Resolver Results"
        Me.LabelGradient3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imlList
        '
        Me.imlList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlList.ImageStream = CType(resources.GetObject("imlList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlList.TransparentColor = System.Drawing.Color.Transparent
        '
        'IpResolverStatusbar
        '
        Me.IpResolverStatusbar.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IpResolverStatusbar.Appearance.Options.UseFont = True
        Me.IpResolverStatusbar.BarName = "IP Resolver Statusbar"
        Me.IpResolverStatusbar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.IpResolverStatusbar.DockCol = 0
        Me.IpResolverStatusbar.DockRow = 0
        Me.IpResolverStatusbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.IpResolverStatusbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.statusInfo)})
        Me.IpResolverStatusbar.OptionsBar.AllowQuickCustomization = False
        Me.IpResolverStatusbar.OptionsBar.DrawDragBorder = False
        Me.IpResolverStatusbar.OptionsBar.UseWholeRow = True
        Me.IpResolverStatusbar.Text = "IP Resolver Statusbar"
        '
        'statusInfo
        '
        Me.statusInfo.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.statusInfo.Border = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.statusInfo.Id = 0
        Me.statusInfo.Name = "statusInfo"
        Me.statusInfo.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.statusInfo.TextAlignment = System.Drawing.StringAlignment.Near
        Me.statusInfo.Width = 32
        '
        'IpResolverToolbar
        '
        Me.IpResolverToolbar.BarName = "IP Resolver Toolbar"
        Me.IpResolverToolbar.DockCol = 0
        Me.IpResolverToolbar.DockRow = 0
        Me.IpResolverToolbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.IpResolverToolbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbText), New DevExpress.XtraBars.LinkPersistInfo(Me.tbClipboard)})
        Me.IpResolverToolbar.OptionsBar.AllowQuickCustomization = False
        Me.IpResolverToolbar.OptionsBar.UseWholeRow = True
        Me.IpResolverToolbar.Text = "IP Resolver Toolbar"
        '
        'tbText
        '
        Me.tbText.Caption = "Text"
        Me.tbText.Glyph = CType(resources.GetObject("tbText.Glyph"), System.Drawing.Image)
        Me.tbText.Hint = "Export results to text file"
        Me.tbText.Id = 1
        Me.tbText.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys))
        Me.tbText.Name = "tbText"
        '
        'tbClipboard
        '
        Me.tbClipboard.Caption = "Clipboard"
        Me.tbClipboard.Glyph = CType(resources.GetObject("tbClipboard.Glyph"), System.Drawing.Image)
        Me.tbClipboard.Hint = "Copy results to Windows Clipboard"
        Me.tbClipboard.Id = 2
        Me.tbClipboard.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys))
        Me.tbClipboard.Name = "tbClipboard"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnLookup)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.teAddress)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(532, 37)
        Me.Panel1.TabIndex = 56
        '
        'IPResolverForm
        '
        Me.Name = "IPResolverForm"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlPage.ResumeLayout(False)
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMsg.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
