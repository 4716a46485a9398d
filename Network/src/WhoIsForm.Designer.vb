Partial Class WhoIsForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents btnLookup As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents teAddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents meInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelGradient3 As LabelGradient.LabelGradient
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents imlList As System.Windows.Forms.ImageList
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents whoisStatusbar As DevExpress.XtraBars.Bar
    Friend WithEvents statusInfo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents whoisToolbar As DevExpress.XtraBars.Bar
    Friend WithEvents tbText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbClipboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbcBase As System.Windows.Forms.TabControl
    Friend WithEvents tpAbout As System.Windows.Forms.TabPage
    Friend WithEvents mAbout As DevExpress.XtraEditors.MemoEdit
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(WhoIsForm))
        Me.btnLookup = New DevExpress.XtraEditors.SimpleButton
        Me.teAddress = New DevExpress.XtraEditors.TextEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.meInfo = New System.Windows.Forms.RichTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.LabelGradient3 = New LabelGradient.LabelGradient
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.imlList = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.whoisStatusbar = New DevExpress.XtraBars.Bar
        Me.statusInfo = New DevExpress.XtraBars.BarStaticItem
        Me.whoisToolbar = New DevExpress.XtraBars.Bar
        Me.tbText = New DevExpress.XtraBars.BarButtonItem
        Me.tbClipboard = New DevExpress.XtraBars.BarButtonItem
        Me.tbcBase = New System.Windows.Forms.TabControl
        Me.tpAbout = New System.Windows.Forms.TabPage
        Me.mAbout = New DevExpress.XtraEditors.MemoEdit
        Me.pnlHeader.SuspendLayout()
        Me.pnlPage.SuspendLayout()
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.tbcBase.SuspendLayout()
        Me.tpAbout.SuspendLayout()
        CType(Me.mAbout.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lPluginTitle
        '
        Me.lPluginTitle.Name = "lPluginTitle"
        Me.lPluginTitle.Text = "Domain WhoIs"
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
        Me.pnlPage.Controls.Add(Me.meInfo)
        Me.pnlPage.Controls.Add(Me.tbcBase)
        Me.pnlPage.Controls.Add(Me.LabelGradient3)
        Me.pnlPage.Controls.Add(Me.pnlTop)
        Me.pnlPage.DockPadding.All = 3
        Me.pnlPage.Location = New System.Drawing.Point(0, 74)
        Me.pnlPage.Name = "pnlPage"
        Me.pnlPage.Size = New System.Drawing.Size(538, 419)
        '
        'baseBarManager
        '
        Me.baseBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.whoisStatusbar, Me.whoisToolbar})
        Me.baseBarManager.Images = Me.imlList
        Me.baseBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.statusInfo, Me.tbText, Me.tbClipboard})
        Me.baseBarManager.MaxItemId = 3
        Me.baseBarManager.StatusBar = Me.whoisStatusbar
        Me.baseBarManager.ToolTipController = Me.ToolTipController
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
        Me.btnLookup.Text = "&WhoIs"
        '
        'teAddress
        '
        Me.teAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teAddress.EditValue = ""
        Me.teAddress.Location = New System.Drawing.Point(144, 8)
        Me.teAddress.Name = "teAddress"
        Me.teAddress.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teAddress.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teAddress.Size = New System.Drawing.Size(256, 22)
        Me.teAddress.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 23)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Enter Domain Name:"
        '
        'meInfo
        '
        Me.meInfo.BackColor = System.Drawing.Color.White
        Me.meInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.meInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.meInfo.ForeColor = System.Drawing.Color.Black
        Me.meInfo.Location = New System.Drawing.Point(3, 79)
        Me.meInfo.Name = "meInfo"
        Me.meInfo.ReadOnly = True
        Me.meInfo.Size = New System.Drawing.Size(532, 209)
        Me.meInfo.TabIndex = 30
        Me.meInfo.TabStop = False
        Me.meInfo.Text = ""
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label4.Location = New System.Drawing.Point(144, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(256, 16)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Do not include www. - it is not required."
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
        Me.LabelGradient3.Location = New System.Drawing.Point(3, 56)
        Me.LabelGradient3.Name = "LabelGradient3"
        Me.LabelGradient3.Size = New System.Drawing.Size(532, 23)
        Me.LabelGradient3.TabIndex = 57
        Me.LabelGradient3.Text = "       Search Results"
        Me.LabelGradient3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseDrawEndEllipsis Or DevExpress.Utils.StyleOptions.UseDrawFocusRect Or DevExpress.Utils.StyleOptions.UseFont Or DevExpress.Utils.StyleOptions.UseForeColor Or DevExpress.Utils.StyleOptions.UseHorzAlignment Or DevExpress.Utils.StyleOptions.UseImage Or DevExpress.Utils.StyleOptions.UseWordWrap Or DevExpress.Utils.StyleOptions.UseVertAlignment, True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'imlList
        '
        Me.imlList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlList.ImageStream = CType(resources.GetObject("imlList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlList.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.Label4)
        Me.pnlTop.Controls.Add(Me.teAddress)
        Me.pnlTop.Controls.Add(Me.Label2)
        Me.pnlTop.Controls.Add(Me.btnLookup)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(3, 3)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(532, 53)
        Me.pnlTop.TabIndex = 58
        '
        'whoisStatusbar
        '
        Me.whoisStatusbar.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.whoisStatusbar.Appearance.Options.UseFont = True
        Me.whoisStatusbar.BarName = "Whois Statusbar"
        Me.whoisStatusbar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.whoisStatusbar.DockCol = 0
        Me.whoisStatusbar.DockRow = 0
        Me.whoisStatusbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.whoisStatusbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.statusInfo)})
        Me.whoisStatusbar.OptionsBar.AllowQuickCustomization = False
        Me.whoisStatusbar.OptionsBar.DrawDragBorder = False
        Me.whoisStatusbar.OptionsBar.UseWholeRow = True
        Me.whoisStatusbar.Text = "Whois Statusbar"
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
        'whoisToolbar
        '
        Me.whoisToolbar.BarName = "Whois Toolbar"
        Me.whoisToolbar.DockCol = 0
        Me.whoisToolbar.DockRow = 0
        Me.whoisToolbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.whoisToolbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbText), New DevExpress.XtraBars.LinkPersistInfo(Me.tbClipboard)})
        Me.whoisToolbar.OptionsBar.AllowQuickCustomization = False
        Me.whoisToolbar.OptionsBar.UseWholeRow = True
        Me.whoisToolbar.Text = "Whois Toolbar"
        '
        'tbText
        '
        Me.tbText.Caption = "Text"
        Me.tbText.Glyph = CType(resources.GetObject("tbText.Glyph"), System.Drawing.Image)
        Me.tbText.Hint = "Export to text"
        Me.tbText.Id = 1
        Me.tbText.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys))
        Me.tbText.Name = "tbText"
        '
        'tbClipboard
        '
        Me.tbClipboard.Caption = "Clipboard"
        Me.tbClipboard.Glyph = CType(resources.GetObject("tbClipboard.Glyph"), System.Drawing.Image)
        Me.tbClipboard.Hint = "Export to Windows clipboard"
        Me.tbClipboard.Id = 2
        Me.tbClipboard.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys))
        Me.tbClipboard.Name = "tbClipboard"
        '
        'tbcBase
        '
        Me.tbcBase.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tbcBase.Controls.Add(Me.tpAbout)
        Me.tbcBase.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tbcBase.HotTrack = True
        Me.tbcBase.ImageList = Me.imlList
        Me.tbcBase.Location = New System.Drawing.Point(3, 288)
        Me.tbcBase.Name = "tbcBase"
        Me.tbcBase.SelectedIndex = 0
        Me.tbcBase.Size = New System.Drawing.Size(532, 128)
        Me.tbcBase.TabIndex = 59
        '
        'tpAbout
        '
        Me.tpAbout.Controls.Add(Me.mAbout)
        Me.tpAbout.ImageIndex = 1
        Me.tpAbout.Location = New System.Drawing.Point(4, 4)
        Me.tpAbout.Name = "tpAbout"
        Me.tpAbout.Size = New System.Drawing.Size(524, 99)
        Me.tpAbout.TabIndex = 0
        Me.tpAbout.Text = "About WhoIs"
        '
        'mAbout
        '
        Me.mAbout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mAbout.EditValue = ""
        Me.mAbout.Location = New System.Drawing.Point(0, 0)
        Me.mAbout.MenuManager = Me.baseBarManager
        Me.mAbout.Name = "mAbout"
        Me.mAbout.Properties.ReadOnly = True
        Me.mAbout.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.mAbout.Size = New System.Drawing.Size(524, 99)
        Me.mAbout.TabIndex = 1
        Me.mAbout.ToolTipController = Me.ToolTipController
        '
        'WhoIsForm
        '
        Me.Name = "WhoIsForm"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlPage.ResumeLayout(False)
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.tbcBase.ResumeLayout(False)
        Me.tpAbout.ResumeLayout(False)
        CType(Me.mAbout.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
