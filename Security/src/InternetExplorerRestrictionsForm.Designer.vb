Partial Public Class InternetExplorerRestrictionsForm

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If (Not components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents meInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents imlListing As System.Windows.Forms.ImageList
    Friend WithEvents lvRestrict As System.Windows.Forms.ListView
    Friend WithEvents colItem As System.Windows.Forms.ColumnHeader
    Friend WithEvents colStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnUpdate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelGradient1 As LabelGradient.LabelGradient
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpInfo As System.Windows.Forms.TabPage
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents IERestrictionsStatusbar As DevExpress.XtraBars.Bar
    Friend WithEvents statusInfo As DevExpress.XtraBars.BarStaticItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(InternetExplorerRestrictionsForm))
        Me.meInfo = New System.Windows.Forms.RichTextBox
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.imlListing = New System.Windows.Forms.ImageList(Me.components)
        Me.lvRestrict = New System.Windows.Forms.ListView
        Me.colItem = New System.Windows.Forms.ColumnHeader
        Me.colStatus = New System.Windows.Forms.ColumnHeader
        Me.btnUpdate = New DevExpress.XtraEditors.SimpleButton
        Me.LabelGradient1 = New LabelGradient.LabelGradient
        Me.pnlMsg = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpInfo = New System.Windows.Forms.TabPage
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.IERestrictionsStatusbar = New DevExpress.XtraBars.Bar
        Me.statusInfo = New DevExpress.XtraBars.BarStaticItem
        Me.pnlHeader.SuspendLayout()
        Me.pnlPage.SuspendLayout()
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMsg.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpInfo.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.DockPadding.All = 4
        Me.pnlHeader.Name = "pnlHeader"
        '
        'picPluginGraphic
        '
        Me.picPluginGraphic.Image = CType(resources.GetObject("picPluginGraphic.Image"), System.Drawing.Image)
        Me.picPluginGraphic.Name = "picPluginGraphic"
        '
        'pnlPage
        '
        Me.pnlPage.Controls.Add(Me.Splitter1)
        Me.pnlPage.Controls.Add(Me.pnlTop)
        Me.pnlPage.Controls.Add(Me.pnlMsg)
        Me.pnlPage.DockPadding.All = 3
        Me.pnlPage.Name = "pnlPage"
        Me.pnlPage.Size = New System.Drawing.Size(538, 455)
        '
        'baseBarManager
        '
        Me.baseBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.IERestrictionsStatusbar})
        Me.baseBarManager.Images = Me.imlListing
        Me.baseBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.statusInfo})
        Me.baseBarManager.MaxItemId = 1
        Me.baseBarManager.StatusBar = Me.IERestrictionsStatusbar
        Me.baseBarManager.ToolTipController = Me.ToolTipController
        '
        'lPluginTitle
        '
        Me.lPluginTitle.Name = "lPluginTitle"
        Me.lPluginTitle.Text = "Internet Explorer Restrictions"
        '
        'meInfo
        '
        Me.meInfo.BackColor = System.Drawing.SystemColors.Window
        Me.meInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.meInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.meInfo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.meInfo.Location = New System.Drawing.Point(0, 0)
        Me.meInfo.Name = "meInfo"
        Me.meInfo.ReadOnly = True
        Me.meInfo.Size = New System.Drawing.Size(516, 67)
        Me.meInfo.TabIndex = 30
        Me.meInfo.TabStop = False
        Me.meInfo.Text = ""
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseDrawEndEllipsis Or DevExpress.Utils.StyleOptions.UseDrawFocusRect Or DevExpress.Utils.StyleOptions.UseFont Or DevExpress.Utils.StyleOptions.UseForeColor Or DevExpress.Utils.StyleOptions.UseHorzAlignment Or DevExpress.Utils.StyleOptions.UseImage Or DevExpress.Utils.StyleOptions.UseWordWrap Or DevExpress.Utils.StyleOptions.UseVertAlignment, True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'imlListing
        '
        Me.imlListing.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlListing.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlListing.ImageStream = CType(resources.GetObject("imlListing.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlListing.TransparentColor = System.Drawing.Color.Transparent
        '
        'lvRestrict
        '
        Me.lvRestrict.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvRestrict.CheckBoxes = True
        Me.lvRestrict.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colItem, Me.colStatus})
        Me.lvRestrict.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvRestrict.FullRowSelect = True
        Me.lvRestrict.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvRestrict.HideSelection = False
        Me.lvRestrict.Location = New System.Drawing.Point(8, 32)
        Me.lvRestrict.Name = "lvRestrict"
        Me.lvRestrict.Size = New System.Drawing.Size(520, 296)
        Me.lvRestrict.SmallImageList = Me.imlListing
        Me.lvRestrict.TabIndex = 38
        Me.lvRestrict.View = System.Windows.Forms.View.Details
        '
        'colItem
        '
        Me.colItem.Text = "Restriction"
        Me.colItem.Width = 360
        '
        'colStatus
        '
        Me.colStatus.Text = "Status"
        Me.colStatus.Width = 102
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdate.Enabled = False
        Me.btnUpdate.Location = New System.Drawing.Point(368, 314)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(152, 23)
        Me.btnUpdate.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnUpdate.TabIndex = 39
        Me.btnUpdate.Text = "Update Restrictions"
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
        Me.LabelGradient1.TabIndex = 74
        Me.LabelGradient1.Text = "       Available Restrictions"
        Me.LabelGradient1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMsg.Controls.Add(Me.TabControl1)
        Me.pnlMsg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlMsg.DockPadding.All = 4
        Me.pnlMsg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMsg.Location = New System.Drawing.Point(3, 348)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(532, 104)
        Me.pnlMsg.TabIndex = 37
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControl1.Controls.Add(Me.tpInfo)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(524, 96)
        Me.TabControl1.TabIndex = 0
        '
        'tpInfo
        '
        Me.tpInfo.Controls.Add(Me.meInfo)
        Me.tpInfo.Location = New System.Drawing.Point(4, 4)
        Me.tpInfo.Name = "tpInfo"
        Me.tpInfo.Size = New System.Drawing.Size(516, 67)
        Me.tpInfo.TabIndex = 0
        Me.tpInfo.Text = "Information"
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.LabelGradient1)
        Me.pnlTop.Controls.Add(Me.btnUpdate)
        Me.pnlTop.Controls.Add(Me.lvRestrict)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTop.Location = New System.Drawing.Point(3, 3)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(532, 345)
        Me.pnlTop.TabIndex = 75
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(3, 344)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(532, 4)
        Me.Splitter1.TabIndex = 76
        Me.Splitter1.TabStop = False
        '
        'IERestrictionsStatusbar
        '
        Me.IERestrictionsStatusbar.BarName = "IE Restrictions Statusbar"
        Me.IERestrictionsStatusbar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.IERestrictionsStatusbar.DockCol = 0
        Me.IERestrictionsStatusbar.DockRow = 0
        Me.IERestrictionsStatusbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.IERestrictionsStatusbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.statusInfo)})
        Me.IERestrictionsStatusbar.OptionsBar.AllowQuickCustomization = False
        Me.IERestrictionsStatusbar.OptionsBar.DrawDragBorder = False
        Me.IERestrictionsStatusbar.OptionsBar.UseWholeRow = True
        Me.IERestrictionsStatusbar.Text = "IE Restrictions Statusbar"
        '
        'statusInfo
        '
        Me.statusInfo.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.statusInfo.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.statusInfo.Id = 0
        Me.statusInfo.Name = "statusInfo"
        Me.statusInfo.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        Me.statusInfo.TextAlignment = System.Drawing.StringAlignment.Near
        Me.statusInfo.Width = 32
        '
        'InternetExplorerRestrictionsForm
        '
        Me.Name = "InternetExplorerRestrictionsForm"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlPage.ResumeLayout(False)
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMsg.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpInfo.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
