<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PingThisForm
#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents btnLookup As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents teAddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents meInfo As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelGradient3 As LabelGradient.LabelGradient
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents imlList As System.Windows.Forms.ImageList
    Friend WithEvents pingStatusBar As DevExpress.XtraBars.Bar
    Friend WithEvents statusInfo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents pingToolbar As DevExpress.XtraBars.Bar
    Friend WithEvents tbText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbClipboard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents tbcBase As System.Windows.Forms.TabControl
    Friend WithEvents tpAbout As System.Windows.Forms.TabPage
    Friend WithEvents mAbout As DevExpress.XtraEditors.MemoEdit
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PingThisForm))
        Me.btnLookup = New DevExpress.XtraEditors.SimpleButton
        Me.teAddress = New DevExpress.XtraEditors.TextEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.meInfo = New DevExpress.XtraEditors.MemoEdit
        Me.LabelGradient3 = New LabelGradient.LabelGradient
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.imlList = New System.Windows.Forms.ImageList(Me.components)
        Me.pingStatusBar = New DevExpress.XtraBars.Bar
        Me.statusInfo = New DevExpress.XtraBars.BarStaticItem
        Me.pingToolbar = New DevExpress.XtraBars.Bar
        Me.tbText = New DevExpress.XtraBars.BarButtonItem
        Me.tbClipboard = New DevExpress.XtraBars.BarButtonItem
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.tbcBase = New System.Windows.Forms.TabControl
        Me.tpAbout = New System.Windows.Forms.TabPage
        Me.mAbout = New DevExpress.XtraEditors.MemoEdit
        Me.pnlHeader.SuspendLayout()
        Me.pnlPage.SuspendLayout()
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.meInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.tbcBase.SuspendLayout()
        Me.tpAbout.SuspendLayout()
        CType(Me.mAbout.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lPluginTitle
        '
        Me.lPluginTitle.Name = "lPluginTitle"
        Me.lPluginTitle.Text = "PING This"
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
        Me.baseBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.pingStatusBar, Me.pingToolbar})
        Me.baseBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.statusInfo, Me.tbText, Me.tbClipboard})
        Me.baseBarManager.MaxItemId = 3
        Me.baseBarManager.StatusBar = Me.pingStatusBar
        '
        'btnLookup
        '
        Me.btnLookup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLookup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLookup.Enabled = False
        Me.btnLookup.Location = New System.Drawing.Point(312, 8)
        Me.btnLookup.Name = "btnLookup"
        Me.btnLookup.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnLookup.TabIndex = 1
        Me.btnLookup.Text = "&PING"
        '
        'teAddress
        '
        Me.teAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teAddress.EditValue = ""
        Me.teAddress.Location = New System.Drawing.Point(112, 8)
        Me.teAddress.Name = "teAddress"
        Me.teAddress.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teAddress.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teAddress.Size = New System.Drawing.Size(192, 22)
        Me.teAddress.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 23)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "PING Address:"
        '
        'meInfo
        '
        Me.meInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.meInfo.EditValue = ""
        Me.meInfo.Location = New System.Drawing.Point(3, 63)
        Me.meInfo.Name = "meInfo"
        Me.meInfo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.meInfo.Properties.ReadOnly = True
        Me.meInfo.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.WindowText)
        Me.meInfo.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.ControlDark)
        Me.meInfo.Size = New System.Drawing.Size(532, 225)
        Me.meInfo.TabIndex = 0
        Me.meInfo.TabStop = False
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
        Me.LabelGradient3.TabIndex = 56
        Me.LabelGradient3.Text = "       Ping Results"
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
        'pingStatusBar
        '
        Me.pingStatusBar.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pingStatusBar.Appearance.Options.UseFont = True
        Me.pingStatusBar.BarName = "Ping Statusbar"
        Me.pingStatusBar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.pingStatusBar.DockCol = 0
        Me.pingStatusBar.DockRow = 0
        Me.pingStatusBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.pingStatusBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.statusInfo)})
        Me.pingStatusBar.OptionsBar.AllowQuickCustomization = False
        Me.pingStatusBar.OptionsBar.DrawDragBorder = False
        Me.pingStatusBar.OptionsBar.UseWholeRow = True
        Me.pingStatusBar.Text = "Ping Statusbar"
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
        'pingToolbar
        '
        Me.pingToolbar.BarName = "PingToolbar"
        Me.pingToolbar.DockCol = 0
        Me.pingToolbar.DockRow = 0
        Me.pingToolbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.pingToolbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbText), New DevExpress.XtraBars.LinkPersistInfo(Me.tbClipboard)})
        Me.pingToolbar.OptionsBar.AllowQuickCustomization = False
        Me.pingToolbar.OptionsBar.UseWholeRow = True
        Me.pingToolbar.Text = "Ping Toolbar"
        '
        'tbText
        '
        Me.tbText.Caption = "Text"
        Me.tbText.Glyph = CType(resources.GetObject("tbText.Glyph"), System.Drawing.Image)
        Me.tbText.Hint = "Export to text"
        Me.tbText.Id = 1
        Me.tbText.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T)
        Me.tbText.Name = "tbText"
        '
        'tbClipboard
        '
        Me.tbClipboard.Caption = "Clipboard"
        Me.tbClipboard.Glyph = CType(resources.GetObject("tbClipboard.Glyph"), System.Drawing.Image)
        Me.tbClipboard.Hint = "Copy to Windows clipboard"
        Me.tbClipboard.Id = 2
        Me.tbClipboard.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C)
        Me.tbClipboard.Name = "tbClipboard"
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.teAddress)
        Me.pnlTop.Controls.Add(Me.Label2)
        Me.pnlTop.Controls.Add(Me.btnLookup)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(3, 3)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(532, 37)
        Me.pnlTop.TabIndex = 57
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
        Me.tbcBase.TabIndex = 58
        '
        'tpAbout
        '
        Me.tpAbout.Controls.Add(Me.mAbout)
        Me.tpAbout.ImageIndex = 1
        Me.tpAbout.Location = New System.Drawing.Point(4, 4)
        Me.tpAbout.Name = "tpAbout"
        Me.tpAbout.Size = New System.Drawing.Size(524, 99)
        Me.tpAbout.TabIndex = 0
        Me.tpAbout.Text = "About PING"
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
        'PingThisForm
        '
        Me.Name = "PingThisForm"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlPage.ResumeLayout(False)
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.meInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.tbcBase.ResumeLayout(False)
        Me.tpAbout.ResumeLayout(False)
        CType(Me.mAbout.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
