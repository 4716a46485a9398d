Partial Class NetworkStatsForm
    Inherits BossMisc.PluginPageForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents cboStat As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnLog As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdItems As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvItems As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cColOne As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cColTwo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cColThree As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelGradient1 As LabelGradient.LabelGradient
    Friend WithEvents LabelGradient2 As LabelGradient.LabelGradient
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents pnltitle As System.Windows.Forms.Panel
    Friend WithEvents imlList As System.Windows.Forms.ImageList
    Friend WithEvents NetStatStatusbar As DevExpress.XtraBars.Bar
    Friend WithEvents statusInfo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents NetStatToolbar As DevExpress.XtraBars.Bar
    Friend WithEvents tbText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbHtml As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbXml As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmGrid As DevExpress.XtraBars.PopupMenu
    Friend WithEvents pmiText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmiHtml As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmiExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmiXml As DevExpress.XtraBars.BarButtonItem
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(NetworkStatsForm))
        Me.cboStat = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnLog = New DevExpress.XtraEditors.SimpleButton
        Me.grdItems = New DevExpress.XtraGrid.GridControl
        Me.gvItems = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cColOne = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cColTwo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cColThree = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LabelGradient1 = New LabelGradient.LabelGradient
        Me.LabelGradient2 = New LabelGradient.LabelGradient
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pnltitle = New System.Windows.Forms.Panel
        Me.imlList = New System.Windows.Forms.ImageList(Me.components)
        Me.NetStatStatusbar = New DevExpress.XtraBars.Bar
        Me.statusInfo = New DevExpress.XtraBars.BarStaticItem
        Me.NetStatToolbar = New DevExpress.XtraBars.Bar
        Me.tbText = New DevExpress.XtraBars.BarButtonItem
        Me.tbHtml = New DevExpress.XtraBars.BarButtonItem
        Me.tbExcel = New DevExpress.XtraBars.BarButtonItem
        Me.tbXml = New DevExpress.XtraBars.BarButtonItem
        Me.pmGrid = New DevExpress.XtraBars.PopupMenu
        Me.pmiText = New DevExpress.XtraBars.BarButtonItem
        Me.pmiHtml = New DevExpress.XtraBars.BarButtonItem
        Me.pmiExcel = New DevExpress.XtraBars.BarButtonItem
        Me.pmiXml = New DevExpress.XtraBars.BarButtonItem
        Me.pnlHeader.SuspendLayout()
        Me.pnlPage.SuspendLayout()
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnltitle.SuspendLayout()
        CType(Me.pmGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.pnlPage.Controls.Add(Me.grdItems)
        Me.pnlPage.Controls.Add(Me.LabelGradient2)
        Me.pnlPage.Controls.Add(Me.pnltitle)
        Me.pnlPage.DockPadding.All = 3
        Me.pnlPage.Location = New System.Drawing.Point(0, 74)
        Me.pnlPage.Name = "pnlPage"
        Me.pnlPage.Size = New System.Drawing.Size(538, 419)
        '
        'baseBarManager
        '
        Me.baseBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.NetStatStatusbar, Me.NetStatToolbar})
        Me.baseBarManager.Images = Me.imlList
        Me.baseBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.statusInfo, Me.tbText, Me.tbHtml, Me.tbExcel, Me.tbXml, Me.pmiText, Me.pmiHtml, Me.pmiExcel, Me.pmiXml})
        Me.baseBarManager.MaxItemId = 9
        Me.baseBarManager.StatusBar = Me.NetStatStatusbar
        CType(Me.baseBarManager, DevExpress.XtraEditors.Container.ComponentEditorContainer).ToolTipController = Me.ToolTipController
        '
        'lPluginTitle
        '
        Me.lPluginTitle.Name = "lPluginTitle"
        Me.lPluginTitle.Text = "NetStat Information"
        '
        'cboStat
        '
        Me.cboStat.EditValue = ""
        Me.cboStat.Location = New System.Drawing.Point(64, 32)
        Me.cboStat.Name = "cboStat"
        Me.cboStat.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.cboStat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStat.Properties.Items.AddRange(New Object() {"IP Statistics", "TCP Statistics", "UDP Statistics", "ICMP Statistics"})
        Me.cboStat.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.cboStat.Size = New System.Drawing.Size(139, 22)
        Me.cboStat.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 23)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Select:"
        '
        'btnLog
        '
        Me.btnLog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLog.Location = New System.Drawing.Point(208, 32)
        Me.btnLog.Name = "btnLog"
        Me.btnLog.Size = New System.Drawing.Size(56, 23)
        Me.btnLog.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnLog.TabIndex = 12
        Me.btnLog.Text = "Load"
        '
        'grdItems
        '
        Me.grdItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdItems.EmbeddedNavigator.Name = ""
        Me.grdItems.Location = New System.Drawing.Point(3, 87)
        Me.grdItems.MainView = Me.gvItems
        Me.grdItems.MenuManager = Me.baseBarManager
        Me.grdItems.Name = "grdItems"
        Me.baseBarManager.SetPopupContextMenu(Me.grdItems, Me.pmGrid)
        Me.grdItems.Size = New System.Drawing.Size(532, 329)
        Me.grdItems.Styles.AddReplace("HeaderPanel", New DevExpress.Utils.ViewStyleEx("HeaderPanel", "Grid", New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", True, False, False, DevExpress.Utils.HorzAlignment.Near, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText, System.Drawing.Color.Empty, System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
        Me.grdItems.Styles.AddReplace("HideSelectionRow", New DevExpress.Utils.ViewStyleEx("HideSelectionRow", "Grid", New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), CType(187, DevExpress.Utils.StyleOptions), System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText, System.Drawing.Color.Empty, System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
        Me.grdItems.Styles.AddReplace("FocusedRow", New DevExpress.Utils.ViewStyleEx("FocusedRow", "Grid", New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), CType(187, DevExpress.Utils.StyleOptions), System.Drawing.SystemColors.Highlight, System.Drawing.SystemColors.HighlightText, System.Drawing.SystemColors.InactiveCaption, System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
        Me.grdItems.Styles.AddReplace("FocusedCell", New DevExpress.Utils.ViewStyleEx("FocusedCell", "Grid", New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), CType(187, DevExpress.Utils.StyleOptions), System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText, System.Drawing.Color.Empty, System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
        Me.grdItems.Styles.AddReplace("SelectedRow", New DevExpress.Utils.ViewStyleEx("SelectedRow", "Grid", New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), CType(187, DevExpress.Utils.StyleOptions), System.Drawing.SystemColors.Highlight, System.Drawing.SystemColors.HighlightText, System.Drawing.Color.Empty, System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
        Me.grdItems.Styles.AddReplace("Row", New DevExpress.Utils.ViewStyleEx("Row", "Grid", New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), DevExpress.Utils.StyleOptions.StyleEnabled, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText, System.Drawing.Color.Empty, System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
        Me.grdItems.TabIndex = 50
        Me.grdItems.Text = "GridControl1"
        '
        'gvItems
        '
        Me.gvItems.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gvItems.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.cColOne, Me.cColTwo, Me.cColThree})
        Me.gvItems.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.gvItems.GridControl = Me.grdItems
        Me.gvItems.Name = "gvItems"
        Me.gvItems.OptionsBehavior.AutoSelectAllInEditor = False
        Me.gvItems.OptionsBehavior.AutoUpdateTotalSummary = False
        Me.gvItems.OptionsBehavior.Editable = False
        Me.gvItems.OptionsCustomization.AllowFilter = False
        Me.gvItems.OptionsCustomization.AllowGroup = False
        Me.gvItems.OptionsCustomization.AllowSort = False
        Me.gvItems.OptionsDetail.AllowZoomDetail = False
        Me.gvItems.OptionsDetail.EnableMasterViewMode = False
        Me.gvItems.OptionsDetail.SmartDetailExpand = False
        Me.gvItems.OptionsMenu.EnableColumnMenu = False
        Me.gvItems.OptionsMenu.EnableFooterMenu = False
        Me.gvItems.OptionsMenu.EnableGroupPanelMenu = False
        Me.gvItems.OptionsView.ShowFilterPanel = False
        Me.gvItems.OptionsView.ShowGroupPanel = False
        Me.gvItems.OptionsView.ShowHorzLines = False
        Me.gvItems.OptionsView.ShowIndicator = False
        Me.gvItems.OptionsView.ShowVertLines = False
        '
        'cColOne
        '
        Me.cColOne.Caption = "Item"
        Me.cColOne.FieldName = "colOne"
        Me.cColOne.Name = "cColOne"
        Me.cColOne.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cColOne.VisibleIndex = 0
        '
        'cColTwo
        '
        Me.cColTwo.FieldName = "colTwo"
        Me.cColTwo.Name = "cColTwo"
        Me.cColTwo.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cColTwo.VisibleIndex = 1
        '
        'cColThree
        '
        Me.cColThree.FieldName = "colThree"
        Me.cColThree.Name = "cColThree"
        Me.cColThree.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cColThree.VisibleIndex = 2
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
        Me.LabelGradient1.TabIndex = 73
        Me.LabelGradient1.Text = "       Available Network Statistics"
        Me.LabelGradient1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelGradient2
        '
        Me.LabelGradient2.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelGradient2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient2.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient2.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient2.Image = CType(resources.GetObject("LabelGradient2.Image"), System.Drawing.Image)
        Me.LabelGradient2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient2.Location = New System.Drawing.Point(3, 64)
        Me.LabelGradient2.Name = "LabelGradient2"
        Me.LabelGradient2.Size = New System.Drawing.Size(532, 23)
        Me.LabelGradient2.TabIndex = 74
        Me.LabelGradient2.Text = "       Statistic Results"
        Me.LabelGradient2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(1023, DevExpress.Utils.StyleOptions), True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'pnltitle
        '
        Me.pnltitle.Controls.Add(Me.LabelGradient1)
        Me.pnltitle.Controls.Add(Me.cboStat)
        Me.pnltitle.Controls.Add(Me.Label2)
        Me.pnltitle.Controls.Add(Me.btnLog)
        Me.pnltitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnltitle.Location = New System.Drawing.Point(3, 3)
        Me.pnltitle.Name = "pnltitle"
        Me.pnltitle.Size = New System.Drawing.Size(532, 61)
        Me.pnltitle.TabIndex = 75
        '
        'imlList
        '
        Me.imlList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlList.ImageStream = CType(resources.GetObject("imlList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlList.TransparentColor = System.Drawing.Color.Transparent
        '
        'NetStatStatusbar
        '
        Me.NetStatStatusbar.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NetStatStatusbar.Appearance.Options.UseFont = True
        Me.NetStatStatusbar.BarName = "NetStat Stausbar"
        Me.NetStatStatusbar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.NetStatStatusbar.DockCol = 0
        Me.NetStatStatusbar.DockRow = 0
        Me.NetStatStatusbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.NetStatStatusbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.statusInfo)})
        Me.NetStatStatusbar.OptionsBar.AllowQuickCustomization = False
        Me.NetStatStatusbar.OptionsBar.DrawDragBorder = False
        Me.NetStatStatusbar.OptionsBar.UseWholeRow = True
        Me.NetStatStatusbar.Text = "NetStat Statusbar"
        '
        'statusInfo
        '
        Me.statusInfo.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.statusInfo.Border = DevExpress.XtraEditors.Controls.BorderStyles.Default
        Me.statusInfo.Id = 0
        Me.statusInfo.Name = "statusInfo"
        Me.statusInfo.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.statusInfo.TextAlignment = System.Drawing.StringAlignment.Near
        Me.statusInfo.Width = 32
        '
        'NetStatToolbar
        '
        Me.NetStatToolbar.BarName = "NetStat Toolbar"
        Me.NetStatToolbar.DockCol = 0
        Me.NetStatToolbar.DockRow = 0
        Me.NetStatToolbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.NetStatToolbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbText), New DevExpress.XtraBars.LinkPersistInfo(Me.tbHtml), New DevExpress.XtraBars.LinkPersistInfo(Me.tbExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.tbXml)})
        Me.NetStatToolbar.OptionsBar.AllowQuickCustomization = False
        Me.NetStatToolbar.OptionsBar.UseWholeRow = True
        Me.NetStatToolbar.Text = "NetStat Toolbar"
        '
        'tbText
        '
        Me.tbText.Caption = "Text"
        Me.tbText.Glyph = CType(resources.GetObject("tbText.Glyph"), System.Drawing.Image)
        Me.tbText.Hint = "Export to text file"
        Me.tbText.Id = 1
        Me.tbText.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T)
        Me.tbText.Name = "tbText"
        '
        'tbHtml
        '
        Me.tbHtml.Caption = "HTML"
        Me.tbHtml.Glyph = CType(resources.GetObject("tbHtml.Glyph"), System.Drawing.Image)
        Me.tbHtml.Hint = "Export To HTML"
        Me.tbHtml.Id = 2
        Me.tbHtml.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H)
        Me.tbHtml.Name = "tbHtml"
        '
        'tbExcel
        '
        Me.tbExcel.Caption = "Excel"
        Me.tbExcel.Glyph = CType(resources.GetObject("tbExcel.Glyph"), System.Drawing.Image)
        Me.tbExcel.Hint = "Export to Excel file"
        Me.tbExcel.Id = 3
        Me.tbExcel.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E)
        Me.tbExcel.Name = "tbExcel"
        '
        'tbXml
        '
        Me.tbXml.Caption = "XML"
        Me.tbXml.Glyph = CType(resources.GetObject("tbXml.Glyph"), System.Drawing.Image)
        Me.tbXml.Hint = "Export to XML file"
        Me.tbXml.Id = 4
        Me.tbXml.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X)
        Me.tbXml.Name = "tbXml"
        '
        'pmGrid
        '
        Me.pmGrid.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.pmiText), New DevExpress.XtraBars.LinkPersistInfo(Me.pmiHtml), New DevExpress.XtraBars.LinkPersistInfo(Me.pmiExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.pmiXml)})
        Me.pmGrid.Manager = Me.baseBarManager
        Me.pmGrid.Name = "pmGrid"
        '
        'pmiText
        '
        Me.pmiText.Caption = "Export to text"
        Me.pmiText.Glyph = CType(resources.GetObject("pmiText.Glyph"), System.Drawing.Image)
        Me.pmiText.Id = 5
        Me.pmiText.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T)
        Me.pmiText.Name = "pmiText"
        '
        'pmiHtml
        '
        Me.pmiHtml.Caption = "Export to HTML"
        Me.pmiHtml.Glyph = CType(resources.GetObject("pmiHtml.Glyph"), System.Drawing.Image)
        Me.pmiHtml.Id = 6
        Me.pmiHtml.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H)
        Me.pmiHtml.Name = "pmiHtml"
        '
        'pmiExcel
        '
        Me.pmiExcel.Caption = "Export to Excel"
        Me.pmiExcel.Glyph = CType(resources.GetObject("pmiExcel.Glyph"), System.Drawing.Image)
        Me.pmiExcel.Id = 7
        Me.pmiExcel.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E)
        Me.pmiExcel.Name = "pmiExcel"
        '
        'pmiXml
        '
        Me.pmiXml.Caption = "Export to XML"
        Me.pmiXml.Glyph = CType(resources.GetObject("pmiXml.Glyph"), System.Drawing.Image)
        Me.pmiXml.Id = 8
        Me.pmiXml.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X)
        Me.pmiXml.Name = "pmiXml"
        '
        'NetworkStatsForm
        '
        Me.Name = "NetworkStatsForm"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlPage.ResumeLayout(False)
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnltitle.ResumeLayout(False)
        CType(Me.pmGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
