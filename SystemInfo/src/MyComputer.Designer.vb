Partial Class MyComputer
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

    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents grItems As DevExpress.XtraGrid.GridControl
    Friend WithEvents cvItems As DevExpress.XtraGrid.Views.Card.CardView
    Friend WithEvents cPrimaryOwner As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cUsername As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cDomain As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cWorkgroup As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cManufacturer As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cModel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cNumberOfProcessors As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cSystemType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cTotalMem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cAutoReset As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cDaylightSavings As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cStartupDelay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cbPowerCaps As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents meInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents lComputerName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents imlListing As System.Windows.Forms.ImageList
    Friend WithEvents myComputerStatusbar As DevExpress.XtraBars.Bar
    Friend WithEvents statusInfo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents tbcInfo As System.Windows.Forms.TabControl
    Friend WithEvents tpInfo As System.Windows.Forms.TabPage
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents myComputerToolbar As DevExpress.XtraBars.Bar
    Friend WithEvents tbText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbHtml As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbXml As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pmGrid As DevExpress.XtraBars.PopupMenu
    Friend WithEvents pmiText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmiHtml As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmiExcel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pmiXml As DevExpress.XtraBars.BarButtonItem
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MyComputer))
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.grItems = New DevExpress.XtraGrid.GridControl
        Me.cvItems = New DevExpress.XtraGrid.Views.Card.CardView
        Me.cPrimaryOwner = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cUsername = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cDomain = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cWorkgroup = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cManufacturer = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cModel = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cNumberOfProcessors = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cSystemType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cTotalMem = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cAutoReset = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cDaylightSavings = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cStartupDelay = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cbPowerCaps = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.pnlMsg = New System.Windows.Forms.Panel
        Me.tbcInfo = New System.Windows.Forms.TabControl
        Me.tpInfo = New System.Windows.Forms.TabPage
        Me.meInfo = New System.Windows.Forms.RichTextBox
        Me.imlListing = New System.Windows.Forms.ImageList(Me.components)
        Me.lComputerName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.myComputerStatusbar = New DevExpress.XtraBars.Bar
        Me.statusInfo = New DevExpress.XtraBars.BarStaticItem
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.myComputerToolbar = New DevExpress.XtraBars.Bar
        Me.tbText = New DevExpress.XtraBars.BarButtonItem
        Me.tbHtml = New DevExpress.XtraBars.BarButtonItem
        Me.tbExcel = New DevExpress.XtraBars.BarButtonItem
        Me.tbXml = New DevExpress.XtraBars.BarButtonItem
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.pmGrid = New DevExpress.XtraBars.PopupMenu
        Me.pmiText = New DevExpress.XtraBars.BarButtonItem
        Me.pmiHtml = New DevExpress.XtraBars.BarButtonItem
        Me.pmiExcel = New DevExpress.XtraBars.BarButtonItem
        Me.pmiXml = New DevExpress.XtraBars.BarButtonItem
        Me.pnlHeader.SuspendLayout()
        Me.pnlPage.SuspendLayout()
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPowerCaps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMsg.SuspendLayout()
        Me.tbcInfo.SuspendLayout()
        Me.tpInfo.SuspendLayout()
        Me.pnlTop.SuspendLayout()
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
        Me.picPluginGraphic.Name = "picPluginGraphic"
        '
        'pnlPage
        '
        Me.pnlPage.Controls.Add(Me.grItems)
        Me.pnlPage.Controls.Add(Me.pnlTop)
        Me.pnlPage.Controls.Add(Me.Splitter1)
        Me.pnlPage.Controls.Add(Me.pnlMsg)
        Me.pnlPage.DockPadding.All = 3
        Me.pnlPage.Location = New System.Drawing.Point(0, 74)
        Me.pnlPage.Name = "pnlPage"
        Me.pnlPage.Size = New System.Drawing.Size(538, 419)
        '
        'baseBarManager
        '
        Me.baseBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.myComputerStatusbar, Me.myComputerToolbar})
        Me.baseBarManager.Images = Me.imlListing
        Me.baseBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.statusInfo, Me.tbText, Me.tbHtml, Me.tbExcel, Me.tbXml, Me.pmiText, Me.pmiHtml, Me.pmiExcel, Me.pmiXml})
        Me.baseBarManager.MaxItemId = 9
        Me.baseBarManager.StatusBar = Me.myComputerStatusbar
        Me.baseBarManager.ToolTipController = Me.ToolTipController
        '
        'lPluginTitle
        '
        Me.lPluginTitle.Name = "lPluginTitle"
        Me.lPluginTitle.Text = "My Computer Information"
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.RoundRadius = 3
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(1023, DevExpress.Utils.StyleOptions), True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'grItems
        '
        Me.grItems.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'grItems.EmbeddedNavigator
        '
        Me.grItems.EmbeddedNavigator.Name = ""
        Me.grItems.Location = New System.Drawing.Point(3, 36)
        Me.grItems.MainView = Me.cvItems
        Me.grItems.MenuManager = Me.baseBarManager
        Me.grItems.Name = "grItems"
        Me.baseBarManager.SetPopupContextMenu(Me.grItems, Me.pmGrid)
        Me.grItems.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.cbPowerCaps})
        Me.grItems.Size = New System.Drawing.Size(532, 272)
        Me.grItems.Styles.AddReplace("CardBorder", New DevExpress.Utils.ViewStyleEx("CardBorder", "CardView", "", True, False, False, DevExpress.Utils.HorzAlignment.Near, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.Window, System.Drawing.Color.Empty, System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
        Me.grItems.Styles.AddReplace("FieldValue", New DevExpress.Utils.ViewStyleEx("FieldValue", "CardView", New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText, System.Drawing.Color.Empty, System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
        Me.grItems.Styles.AddReplace("CardCaption", New DevExpress.Utils.ViewStyleEx("CardCaption", "CardView", New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.ActiveCaption, System.Drawing.SystemColors.InactiveCaptionText, System.Drawing.SystemColors.InactiveCaption, System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
        Me.grItems.Styles.AddReplace("CardButton", New DevExpress.Utils.ViewStyleEx("CardButton", "CardView", New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText, System.Drawing.Color.Empty, System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
        Me.grItems.Styles.AddReplace("FocusedCardCaption", New DevExpress.Utils.ViewStyleEx("FocusedCardCaption", "CardView", New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.ActiveCaption, System.Drawing.SystemColors.ActiveCaptionText, System.Drawing.SystemColors.InactiveCaption, System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
        Me.grItems.Styles.AddReplace("FieldCaption", New DevExpress.Utils.ViewStyleEx("FieldCaption", "CardView", New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", True, False, False, DevExpress.Utils.HorzAlignment.Near, DevExpress.Utils.VertAlignment.Top, Nothing, System.Drawing.Color.LightYellow, System.Drawing.Color.Black, System.Drawing.Color.Empty, System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
        Me.grItems.Styles.AddReplace("SeparatorLine", New DevExpress.Utils.ViewStyleEx("SeparatorLine", "CardView", "", True, False, False, DevExpress.Utils.HorzAlignment.Near, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.Window, System.Drawing.Color.Empty, System.Drawing.Drawing2D.LinearGradientMode.Horizontal))
        Me.grItems.TabIndex = 83
        Me.grItems.Text = "GridControl1"
        '
        'cvItems
        '
        Me.cvItems.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.cvItems.CardInterval = 0
        Me.cvItems.CardWidth = 490
        Me.cvItems.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.cPrimaryOwner, Me.cUsername, Me.cDomain, Me.cWorkgroup, Me.cManufacturer, Me.cModel, Me.cNumberOfProcessors, Me.cSystemType, Me.cTotalMem, Me.cAutoReset, Me.cDaylightSavings, Me.cStartupDelay})
        Me.cvItems.DetailHeight = 300
        Me.cvItems.FocusedCardTopFieldIndex = 0
        Me.cvItems.GridControl = Me.grItems
        Me.cvItems.MaximumCardColumns = 1
        Me.cvItems.MaximumCardRows = 1
        Me.cvItems.Name = "cvItems"
        Me.cvItems.OptionsView.ShowEmptyFields = False
        Me.cvItems.OptionsView.ShowHorzScrollBar = False
        Me.cvItems.OptionsView.ShowLines = False
        Me.cvItems.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.cvItems.VertScrollVisibility = CType(2, DevExpress.XtraGrid.Views.Base.ScrollVisibility)
        '
        'cPrimaryOwner
        '
        Me.cPrimaryOwner.Caption = "Primary Owner"
        Me.cPrimaryOwner.FieldName = "primaryowner"
        Me.cPrimaryOwner.Name = "cPrimaryOwner"
        Me.cPrimaryOwner.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cPrimaryOwner.VisibleIndex = 0
        '
        'cUsername
        '
        Me.cUsername.Caption = "Username"
        Me.cUsername.FieldName = "username"
        Me.cUsername.Name = "cUsername"
        Me.cUsername.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cUsername.VisibleIndex = 1
        '
        'cDomain
        '
        Me.cDomain.Caption = "Domain"
        Me.cDomain.FieldName = "domain"
        Me.cDomain.Name = "cDomain"
        Me.cDomain.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cDomain.VisibleIndex = 2
        '
        'cWorkgroup
        '
        Me.cWorkgroup.Caption = "Workgroup"
        Me.cWorkgroup.FieldName = "workgroup"
        Me.cWorkgroup.Name = "cWorkgroup"
        Me.cWorkgroup.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cWorkgroup.VisibleIndex = 3
        '
        'cManufacturer
        '
        Me.cManufacturer.Caption = "Manufacturer"
        Me.cManufacturer.FieldName = "manufacturer"
        Me.cManufacturer.Name = "cManufacturer"
        Me.cManufacturer.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cManufacturer.VisibleIndex = 4
        '
        'cModel
        '
        Me.cModel.Caption = "Model"
        Me.cModel.FieldName = "model"
        Me.cModel.Name = "cModel"
        Me.cModel.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cModel.VisibleIndex = 5
        '
        'cNumberOfProcessors
        '
        Me.cNumberOfProcessors.Caption = "Processor Count"
        Me.cNumberOfProcessors.FieldName = "procnumber"
        Me.cNumberOfProcessors.Name = "cNumberOfProcessors"
        Me.cNumberOfProcessors.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cNumberOfProcessors.VisibleIndex = 6
        '
        'cSystemType
        '
        Me.cSystemType.Caption = "System Type"
        Me.cSystemType.FieldName = "systype"
        Me.cSystemType.Name = "cSystemType"
        Me.cSystemType.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cSystemType.VisibleIndex = 7
        '
        'cTotalMem
        '
        Me.cTotalMem.Caption = "Total Physical Memory"
        Me.cTotalMem.FieldName = "totalphymem"
        Me.cTotalMem.Name = "cTotalMem"
        Me.cTotalMem.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cTotalMem.VisibleIndex = 8
        '
        'cAutoReset
        '
        Me.cAutoReset.Caption = "Auto Reset Boot Option"
        Me.cAutoReset.FieldName = "autoresetboot"
        Me.cAutoReset.Name = "cAutoReset"
        Me.cAutoReset.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cAutoReset.VisibleIndex = 9
        '
        'cDaylightSavings
        '
        Me.cDaylightSavings.Caption = "Daylight Savings"
        Me.cDaylightSavings.FieldName = "daylightsavings"
        Me.cDaylightSavings.Name = "cDaylightSavings"
        Me.cDaylightSavings.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cDaylightSavings.VisibleIndex = 10
        '
        'cStartupDelay
        '
        Me.cStartupDelay.Caption = "System Startup Delay"
        Me.cStartupDelay.FieldName = "startupdelay"
        Me.cStartupDelay.Name = "cStartupDelay"
        Me.cStartupDelay.Options = CType(959, DevExpress.XtraGrid.Columns.ColumnOptions)
        Me.cStartupDelay.VisibleIndex = 11
        '
        'cbPowerCaps
        '
        Me.cbPowerCaps.AutoHeight = False
        Me.cbPowerCaps.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbPowerCaps.Name = "cbPowerCaps"
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMsg.Controls.Add(Me.tbcInfo)
        Me.pnlMsg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlMsg.DockPadding.All = 4
        Me.pnlMsg.Location = New System.Drawing.Point(3, 312)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(532, 104)
        Me.pnlMsg.TabIndex = 81
        '
        'tbcInfo
        '
        Me.tbcInfo.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tbcInfo.Controls.Add(Me.tpInfo)
        Me.tbcInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcInfo.ImageList = Me.imlListing
        Me.tbcInfo.Location = New System.Drawing.Point(4, 4)
        Me.tbcInfo.Name = "tbcInfo"
        Me.tbcInfo.SelectedIndex = 0
        Me.tbcInfo.Size = New System.Drawing.Size(524, 96)
        Me.tbcInfo.TabIndex = 0
        '
        'tpInfo
        '
        Me.tpInfo.Controls.Add(Me.meInfo)
        Me.tpInfo.ImageIndex = 3
        Me.tpInfo.Location = New System.Drawing.Point(4, 4)
        Me.tpInfo.Name = "tpInfo"
        Me.tpInfo.Size = New System.Drawing.Size(516, 67)
        Me.tpInfo.TabIndex = 0
        Me.tpInfo.Text = "Information"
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
        'imlListing
        '
        Me.imlListing.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.imlListing.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlListing.ImageStream = CType(resources.GetObject("imlListing.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlListing.TransparentColor = System.Drawing.Color.Transparent
        '
        'lComputerName
        '
        Me.lComputerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lComputerName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lComputerName.ForeColor = System.Drawing.Color.Navy
        Me.lComputerName.Location = New System.Drawing.Point(136, 4)
        Me.lComputerName.Name = "lComputerName"
        Me.lComputerName.Size = New System.Drawing.Size(312, 23)
        Me.lComputerName.TabIndex = 79
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 23)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "Computer Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'myComputerStatusbar
        '
        Me.myComputerStatusbar.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.myComputerStatusbar.Appearance.Options.UseFont = True
        Me.myComputerStatusbar.BarName = "My Computer Statusbar"
        Me.myComputerStatusbar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.myComputerStatusbar.DockCol = 0
        Me.myComputerStatusbar.DockRow = 0
        Me.myComputerStatusbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.myComputerStatusbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.statusInfo)})
        Me.myComputerStatusbar.OptionsBar.AllowQuickCustomization = False
        Me.myComputerStatusbar.OptionsBar.DrawDragBorder = False
        Me.myComputerStatusbar.OptionsBar.UseWholeRow = True
        Me.myComputerStatusbar.Text = "My Computer Statusbar"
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
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(3, 308)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(532, 4)
        Me.Splitter1.TabIndex = 84
        Me.Splitter1.TabStop = False
        '
        'myComputerToolbar
        '
        Me.myComputerToolbar.BarName = "My Computer Toolbar"
        Me.myComputerToolbar.DockCol = 0
        Me.myComputerToolbar.DockRow = 0
        Me.myComputerToolbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.myComputerToolbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbText), New DevExpress.XtraBars.LinkPersistInfo(Me.tbHtml), New DevExpress.XtraBars.LinkPersistInfo(Me.tbExcel), New DevExpress.XtraBars.LinkPersistInfo(Me.tbXml)})
        Me.myComputerToolbar.OptionsBar.AllowQuickCustomization = False
        Me.myComputerToolbar.OptionsBar.UseWholeRow = True
        Me.myComputerToolbar.Text = "My Computer Toolbar"
        '
        'tbText
        '
        Me.tbText.Caption = "Text"
        Me.tbText.Glyph = CType(resources.GetObject("tbText.Glyph"), System.Drawing.Image)
        Me.tbText.Hint = "Export information to text file"
        Me.tbText.Id = 1
        Me.tbText.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys))
        Me.tbText.Name = "tbText"
        '
        'tbHtml
        '
        Me.tbHtml.Caption = "HTML"
        Me.tbHtml.Glyph = CType(resources.GetObject("tbHtml.Glyph"), System.Drawing.Image)
        Me.tbHtml.Hint = "Export information to HTML file"
        Me.tbHtml.Id = 2
        Me.tbHtml.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys))
        Me.tbHtml.Name = "tbHtml"
        '
        'tbExcel
        '
        Me.tbExcel.Caption = "Excel"
        Me.tbExcel.Glyph = CType(resources.GetObject("tbExcel.Glyph"), System.Drawing.Image)
        Me.tbExcel.Hint = "Export information to Excel file"
        Me.tbExcel.Id = 3
        Me.tbExcel.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys))
        Me.tbExcel.Name = "tbExcel"
        '
        'tbXml
        '
        Me.tbXml.Caption = "XML"
        Me.tbXml.Glyph = CType(resources.GetObject("tbXml.Glyph"), System.Drawing.Image)
        Me.tbXml.Hint = "Export information to XML file"
        Me.tbXml.Id = 4
        Me.tbXml.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys))
        Me.tbXml.Name = "tbXml"
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lComputerName)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(3, 3)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(532, 33)
        Me.pnlTop.TabIndex = 85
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
        Me.pmiText.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys))
        Me.pmiText.Name = "pmiText"
        '
        'pmiHtml
        '
        Me.pmiHtml.Caption = "Export to HTML"
        Me.pmiHtml.Glyph = CType(resources.GetObject("pmiHtml.Glyph"), System.Drawing.Image)
        Me.pmiHtml.Id = 6
        Me.pmiHtml.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys))
        Me.pmiHtml.Name = "pmiHtml"
        '
        'pmiExcel
        '
        Me.pmiExcel.Caption = "Export to Excel"
        Me.pmiExcel.Glyph = CType(resources.GetObject("pmiExcel.Glyph"), System.Drawing.Image)
        Me.pmiExcel.Id = 7
        Me.pmiExcel.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys))
        Me.pmiExcel.Name = "pmiExcel"
        '
        'pmiXml
        '
        Me.pmiXml.Caption = "Export to XML"
        Me.pmiXml.Glyph = CType(resources.GetObject("pmiXml.Glyph"), System.Drawing.Image)
        Me.pmiXml.Id = 8
        Me.pmiXml.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys))
        Me.pmiXml.Name = "pmiXml"
        '
        'MyComputer
        '
        Me.Name = "MyComputer"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlPage.ResumeLayout(False)
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cvItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPowerCaps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMsg.ResumeLayout(False)
        Me.tbcInfo.ResumeLayout(False)
        Me.tpInfo.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        CType(Me.pmGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
