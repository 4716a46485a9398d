Partial Class XpFirewallLogfileForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents dgFirewall As System.Windows.Forms.DataGrid
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelGradient1 As LabelGradient.LabelGradient

    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents statusInfo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents imlList As System.Windows.Forms.ImageList
    Friend WithEvents pnlButton As System.Windows.Forms.Panel

    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(XpFirewallLogfileForm))
        Me.dgFirewall = New System.Windows.Forms.DataGrid
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton
        Me.LabelGradient1 = New LabelGradient.LabelGradient
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.statusInfo = New DevExpress.XtraBars.BarStaticItem
        Me.imlList = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlButton = New System.Windows.Forms.Panel
        Me.pnlPage.SuspendLayout()
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.dgFirewall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPage
        '
        Me.pnlPage.Controls.Add(Me.dgFirewall)
        Me.pnlPage.Controls.Add(Me.pnlButton)
        Me.pnlPage.Controls.Add(Me.LabelGradient1)
        Me.pnlPage.DockPadding.All = 3
        Me.pnlPage.Name = "pnlPage"
        Me.pnlPage.Size = New System.Drawing.Size(538, 453)
        '
        'lPluginTitle
        '
        Me.lPluginTitle.Name = "lPluginTitle"
        Me.lPluginTitle.Text = "Windows Firewall Logfile Information"
        '
        'picPluginGraphic
        '
        Me.picPluginGraphic.Image = CType(resources.GetObject("picPluginGraphic.Image"), System.Drawing.Image)
        Me.picPluginGraphic.Name = "picPluginGraphic"
        '
        'baseBarManager
        '
        Me.baseBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.baseBarManager.Images = Me.imlList
        Me.baseBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.statusInfo})
        Me.baseBarManager.MaxItemId = 1
        Me.baseBarManager.StatusBar = Me.Bar1
        Me.baseBarManager.ToolTipController = Me.ToolTipController
        '
        'pnlHeader
        '
        Me.pnlHeader.DockPadding.All = 4
        Me.pnlHeader.Name = "pnlHeader"
        '
        'dgFirewall
        '
        Me.dgFirewall.BackgroundColor = System.Drawing.Color.White
        Me.dgFirewall.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgFirewall.CaptionVisible = False
        Me.dgFirewall.DataMember = ""
        Me.dgFirewall.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgFirewall.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgFirewall.Location = New System.Drawing.Point(3, 26)
        Me.dgFirewall.Name = "dgFirewall"
        Me.dgFirewall.PreferredColumnWidth = 95
        Me.dgFirewall.ReadOnly = True
        Me.dgFirewall.RowHeadersVisible = False
        Me.dgFirewall.Size = New System.Drawing.Size(532, 392)
        Me.dgFirewall.TabIndex = 4
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRefresh.Location = New System.Drawing.Point(448, 8)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnRefresh.TabIndex = 6
        Me.btnRefresh.Text = "Refresh"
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
        Me.LabelGradient1.Location = New System.Drawing.Point(3, 3)
        Me.LabelGradient1.Name = "LabelGradient1"
        Me.LabelGradient1.Size = New System.Drawing.Size(532, 23)
        Me.LabelGradient1.TabIndex = 57
        Me.LabelGradient1.Text = "       Windows Firewall Log"
        Me.LabelGradient1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleUseAllOptions, True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'Bar1
        '
        Me.Bar1.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.Appearance.Options.UseFont = True
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.statusInfo)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 1"
        '
        'statusInfo
        '
        Me.statusInfo.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.statusInfo.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.statusInfo.Id = 0
        Me.statusInfo.Name = "statusInfo"
        Me.statusInfo.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.statusInfo.TextAlignment = System.Drawing.StringAlignment.Near
        Me.statusInfo.Width = 32
        '
        'imlList
        '
        Me.imlList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlList.ImageStream = CType(resources.GetObject("imlList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlList.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.btnRefresh)
        Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButton.Location = New System.Drawing.Point(3, 418)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(532, 32)
        Me.pnlButton.TabIndex = 58
        '
        'XpFirewallLogfileForm
        '
        Me.Name = "XpFirewallLogfileForm"
        Me.pnlPage.ResumeLayout(False)
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.dgFirewall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
