Imports BossMisc

Partial Public Class StartupCleanerForm
    Inherits PluginPageForm

#Region " Windows Form Designer generated code "

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(StartupCleanerForm))
        Me.tvRegStartup = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlRegInfo = New System.Windows.Forms.Panel
        Me.LabelGradient2 = New LabelGradient.LabelGradient
        Me.teCompany = New DevExpress.XtraEditors.TextEdit
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.teVersion = New DevExpress.XtraEditors.TextEdit
        Me.teLastAccess = New DevExpress.XtraEditors.TextEdit
        Me.teLastWrite = New DevExpress.XtraEditors.TextEdit
        Me.teDateCreated = New DevExpress.XtraEditors.TextEdit
        Me.teFileSize = New DevExpress.XtraEditors.TextEdit
        Me.teFilePath = New DevExpress.XtraEditors.TextEdit
        Me.teFileName = New DevExpress.XtraEditors.TextEdit
        Me.teRegFileName = New DevExpress.XtraEditors.TextEdit
        Me.teRegPath = New DevExpress.XtraEditors.TextEdit
        Me.teRegRoot = New DevExpress.XtraEditors.TextEdit
        Me.teRegName = New DevExpress.XtraEditors.TextEdit
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlStartInfo = New System.Windows.Forms.Panel
        Me.LabelGradient4 = New LabelGradient.LabelGradient
        Me.teLinkCompany = New DevExpress.XtraEditors.TextEdit
        Me.teLinkFileVersion = New DevExpress.XtraEditors.TextEdit
        Me.teLinkLastAccess = New DevExpress.XtraEditors.TextEdit
        Me.teLinkLastWrite = New DevExpress.XtraEditors.TextEdit
        Me.teLinkDateCreated = New DevExpress.XtraEditors.TextEdit
        Me.teLinkFileSize = New DevExpress.XtraEditors.TextEdit
        Me.teLinkFilePath = New DevExpress.XtraEditors.TextEdit
        Me.teLinkFileName = New DevExpress.XtraEditors.TextEdit
        Me.teHotKey = New DevExpress.XtraEditors.TextEdit
        Me.teIconPath = New DevExpress.XtraEditors.TextEdit
        Me.teDescription = New DevExpress.XtraEditors.TextEdit
        Me.teLinkArguments = New DevExpress.XtraEditors.TextEdit
        Me.teWorkingFolder = New DevExpress.XtraEditors.TextEdit
        Me.teLinkTarget = New DevExpress.XtraEditors.TextEdit
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.chkBackup = New DevExpress.XtraEditors.CheckEdit
        Me.Label31 = New System.Windows.Forms.Label
        Me.teName = New DevExpress.XtraEditors.TextEdit
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.LabelGradient3 = New LabelGradient.LabelGradient
        Me.StartupCleanerStatusbar = New DevExpress.XtraBars.Bar
        Me.statusInfo = New DevExpress.XtraBars.BarStaticItem
        Me.imlList = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.StartupCleanreToolbar = New DevExpress.XtraBars.Bar
        Me.tbDelete = New DevExpress.XtraBars.BarButtonItem
        Me.tbcInfo = New System.Windows.Forms.TabControl
        Me.tpLink = New System.Windows.Forms.TabPage
        Me.tpRegistry = New System.Windows.Forms.TabPage
        Me.pnlInfo = New System.Windows.Forms.Panel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.tbcBase = New System.Windows.Forms.TabControl
        Me.iml16 = New System.Windows.Forms.ImageList(Me.components)
        Me.tpOptions = New System.Windows.Forms.TabPage
        Me.tpHelp = New System.Windows.Forms.TabPage
        Me.mHelp = New DevExpress.XtraEditors.MemoEdit
        Me.pnlHeader.SuspendLayout()
        Me.pnlPage.SuspendLayout()
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRegInfo.SuspendLayout()
        CType(Me.teCompany.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teVersion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teLastAccess.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teLastWrite.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teDateCreated.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teFileSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teFilePath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teRegFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teRegPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teRegRoot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teRegName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlStartInfo.SuspendLayout()
        CType(Me.teLinkCompany.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teLinkFileVersion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teLinkLastAccess.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teLinkLastWrite.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teLinkDateCreated.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teLinkFileSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teLinkFilePath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teLinkFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teHotKey.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teIconPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teLinkArguments.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teWorkingFolder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teLinkTarget.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBackup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.tbcInfo.SuspendLayout()
        Me.tpLink.SuspendLayout()
        Me.tpRegistry.SuspendLayout()
        Me.pnlInfo.SuspendLayout()
        Me.tbcBase.SuspendLayout()
        Me.tpOptions.SuspendLayout()
        Me.tpHelp.SuspendLayout()
        CType(Me.mHelp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lPluginTitle
        '
        Me.lPluginTitle.Location = New System.Drawing.Point(28, 4)
        Me.lPluginTitle.Name = "lPluginTitle"
        Me.lPluginTitle.Size = New System.Drawing.Size(480, 32)
        Me.lPluginTitle.Text = "Windows Startup Cleaner"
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
        Me.picPluginGraphic.Size = New System.Drawing.Size(24, 24)
        '
        'pnlPage
        '
        Me.pnlPage.Controls.Add(Me.Splitter1)
        Me.pnlPage.Controls.Add(Me.pnlInfo)
        Me.pnlPage.Controls.Add(Me.tvRegStartup)
        Me.pnlPage.Controls.Add(Me.Panel1)
        Me.pnlPage.Controls.Add(Me.btnDelete)
        Me.pnlPage.DockPadding.All = 3
        Me.pnlPage.Location = New System.Drawing.Point(0, 74)
        Me.pnlPage.Name = "pnlPage"
        Me.pnlPage.Size = New System.Drawing.Size(538, 419)
        '
        'baseBarManager
        '
        Me.baseBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.StartupCleanerStatusbar, Me.StartupCleanreToolbar})
        Me.baseBarManager.Images = Me.imlList
        Me.baseBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.statusInfo, Me.tbDelete})
        Me.baseBarManager.MaxItemId = 2
        Me.baseBarManager.StatusBar = Me.StartupCleanerStatusbar
        Me.baseBarManager.ToolTipController = Me.ToolTipController
        '
        'tvRegStartup
        '
        Me.tvRegStartup.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvRegStartup.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvRegStartup.ImageList = Me.ImageList1
        Me.tvRegStartup.Location = New System.Drawing.Point(3, 3)
        Me.tvRegStartup.Name = "tvRegStartup"
        Me.tvRegStartup.ShowLines = False
        Me.tvRegStartup.ShowPlusMinus = False
        Me.tvRegStartup.ShowRootLines = False
        Me.tvRegStartup.Size = New System.Drawing.Size(229, 293)
        Me.tvRegStartup.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlRegInfo
        '
        Me.pnlRegInfo.AutoScroll = True
        Me.pnlRegInfo.Controls.Add(Me.LabelGradient2)
        Me.pnlRegInfo.Controls.Add(Me.teCompany)
        Me.pnlRegInfo.Controls.Add(Me.teVersion)
        Me.pnlRegInfo.Controls.Add(Me.teLastAccess)
        Me.pnlRegInfo.Controls.Add(Me.teLastWrite)
        Me.pnlRegInfo.Controls.Add(Me.teDateCreated)
        Me.pnlRegInfo.Controls.Add(Me.teFileSize)
        Me.pnlRegInfo.Controls.Add(Me.teFilePath)
        Me.pnlRegInfo.Controls.Add(Me.teFileName)
        Me.pnlRegInfo.Controls.Add(Me.teRegFileName)
        Me.pnlRegInfo.Controls.Add(Me.teRegPath)
        Me.pnlRegInfo.Controls.Add(Me.teRegRoot)
        Me.pnlRegInfo.Controls.Add(Me.teRegName)
        Me.pnlRegInfo.Controls.Add(Me.Label23)
        Me.pnlRegInfo.Controls.Add(Me.Label22)
        Me.pnlRegInfo.Controls.Add(Me.Label21)
        Me.pnlRegInfo.Controls.Add(Me.Label20)
        Me.pnlRegInfo.Controls.Add(Me.Label19)
        Me.pnlRegInfo.Controls.Add(Me.Label18)
        Me.pnlRegInfo.Controls.Add(Me.Label17)
        Me.pnlRegInfo.Controls.Add(Me.Label15)
        Me.pnlRegInfo.Controls.Add(Me.Label10)
        Me.pnlRegInfo.Controls.Add(Me.Label9)
        Me.pnlRegInfo.Controls.Add(Me.Label7)
        Me.pnlRegInfo.Controls.Add(Me.Label6)
        Me.pnlRegInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRegInfo.DockPadding.Bottom = 10
        Me.pnlRegInfo.Location = New System.Drawing.Point(0, 0)
        Me.pnlRegInfo.Name = "pnlRegInfo"
        Me.pnlRegInfo.Size = New System.Drawing.Size(293, 299)
        Me.pnlRegInfo.TabIndex = 17
        '
        'LabelGradient2
        '
        Me.LabelGradient2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelGradient2.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient2.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient2.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient2.Image = CType(resources.GetObject("LabelGradient2.Image"), System.Drawing.Image)
        Me.LabelGradient2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient2.Location = New System.Drawing.Point(0, 112)
        Me.LabelGradient2.Name = "LabelGradient2"
        Me.LabelGradient2.Size = New System.Drawing.Size(264, 23)
        Me.LabelGradient2.TabIndex = 53
        Me.LabelGradient2.Text = "       File Information"
        Me.LabelGradient2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'teCompany
        '
        Me.teCompany.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teCompany.EditValue = ""
        Me.teCompany.Location = New System.Drawing.Point(104, 331)
        Me.teCompany.Name = "teCompany"
        Me.teCompany.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teCompany.Properties.ReadOnly = True
        Me.teCompany.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teCompany.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teCompany.Size = New System.Drawing.Size(160, 21)
        Me.teCompany.TabIndex = 44
        Me.teCompany.ToolTipController = Me.ToolTipController
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseDrawEndEllipsis Or DevExpress.Utils.StyleOptions.UseDrawFocusRect Or DevExpress.Utils.StyleOptions.UseFont Or DevExpress.Utils.StyleOptions.UseForeColor Or DevExpress.Utils.StyleOptions.UseHorzAlignment Or DevExpress.Utils.StyleOptions.UseImage Or DevExpress.Utils.StyleOptions.UseWordWrap Or DevExpress.Utils.StyleOptions.UseVertAlignment, True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'teVersion
        '
        Me.teVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teVersion.EditValue = ""
        Me.teVersion.Location = New System.Drawing.Point(104, 304)
        Me.teVersion.Name = "teVersion"
        Me.teVersion.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teVersion.Properties.ReadOnly = True
        Me.teVersion.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teVersion.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teVersion.Size = New System.Drawing.Size(160, 21)
        Me.teVersion.TabIndex = 43
        Me.teVersion.ToolTipController = Me.ToolTipController
        '
        'teLastAccess
        '
        Me.teLastAccess.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teLastAccess.EditValue = ""
        Me.teLastAccess.Location = New System.Drawing.Point(104, 277)
        Me.teLastAccess.Name = "teLastAccess"
        Me.teLastAccess.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teLastAccess.Properties.ReadOnly = True
        Me.teLastAccess.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teLastAccess.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teLastAccess.Size = New System.Drawing.Size(160, 21)
        Me.teLastAccess.TabIndex = 42
        Me.teLastAccess.ToolTipController = Me.ToolTipController
        '
        'teLastWrite
        '
        Me.teLastWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teLastWrite.EditValue = ""
        Me.teLastWrite.Location = New System.Drawing.Point(104, 250)
        Me.teLastWrite.Name = "teLastWrite"
        Me.teLastWrite.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teLastWrite.Properties.ReadOnly = True
        Me.teLastWrite.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teLastWrite.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teLastWrite.Size = New System.Drawing.Size(160, 21)
        Me.teLastWrite.TabIndex = 41
        Me.teLastWrite.ToolTipController = Me.ToolTipController
        '
        'teDateCreated
        '
        Me.teDateCreated.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teDateCreated.EditValue = ""
        Me.teDateCreated.Location = New System.Drawing.Point(104, 223)
        Me.teDateCreated.Name = "teDateCreated"
        Me.teDateCreated.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teDateCreated.Properties.ReadOnly = True
        Me.teDateCreated.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teDateCreated.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teDateCreated.Size = New System.Drawing.Size(160, 21)
        Me.teDateCreated.TabIndex = 40
        Me.teDateCreated.ToolTipController = Me.ToolTipController
        '
        'teFileSize
        '
        Me.teFileSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teFileSize.EditValue = ""
        Me.teFileSize.Location = New System.Drawing.Point(104, 196)
        Me.teFileSize.Name = "teFileSize"
        Me.teFileSize.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teFileSize.Properties.ReadOnly = True
        Me.teFileSize.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teFileSize.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teFileSize.Size = New System.Drawing.Size(160, 21)
        Me.teFileSize.TabIndex = 39
        Me.teFileSize.ToolTipController = Me.ToolTipController
        '
        'teFilePath
        '
        Me.teFilePath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teFilePath.EditValue = ""
        Me.teFilePath.Location = New System.Drawing.Point(104, 169)
        Me.teFilePath.Name = "teFilePath"
        Me.teFilePath.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teFilePath.Properties.ReadOnly = True
        Me.teFilePath.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teFilePath.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teFilePath.Size = New System.Drawing.Size(160, 21)
        Me.teFilePath.TabIndex = 38
        Me.teFilePath.ToolTipController = Me.ToolTipController
        '
        'teFileName
        '
        Me.teFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teFileName.EditValue = ""
        Me.teFileName.Location = New System.Drawing.Point(104, 142)
        Me.teFileName.Name = "teFileName"
        Me.teFileName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teFileName.Properties.ReadOnly = True
        Me.teFileName.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teFileName.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teFileName.Size = New System.Drawing.Size(160, 21)
        Me.teFileName.TabIndex = 37
        Me.teFileName.ToolTipController = Me.ToolTipController
        '
        'teRegFileName
        '
        Me.teRegFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teRegFileName.EditValue = ""
        Me.teRegFileName.Location = New System.Drawing.Point(88, 83)
        Me.teRegFileName.Name = "teRegFileName"
        Me.teRegFileName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teRegFileName.Properties.ReadOnly = True
        Me.teRegFileName.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teRegFileName.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teRegFileName.Size = New System.Drawing.Size(176, 21)
        Me.teRegFileName.TabIndex = 36
        Me.teRegFileName.ToolTipController = Me.ToolTipController
        '
        'teRegPath
        '
        Me.teRegPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teRegPath.EditValue = ""
        Me.teRegPath.Location = New System.Drawing.Point(88, 56)
        Me.teRegPath.Name = "teRegPath"
        Me.teRegPath.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teRegPath.Properties.ReadOnly = True
        Me.teRegPath.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teRegPath.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teRegPath.Size = New System.Drawing.Size(176, 21)
        Me.teRegPath.TabIndex = 35
        Me.teRegPath.ToolTipController = Me.ToolTipController
        '
        'teRegRoot
        '
        Me.teRegRoot.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teRegRoot.EditValue = ""
        Me.teRegRoot.Location = New System.Drawing.Point(88, 29)
        Me.teRegRoot.Name = "teRegRoot"
        Me.teRegRoot.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teRegRoot.Properties.ReadOnly = True
        Me.teRegRoot.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teRegRoot.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teRegRoot.Size = New System.Drawing.Size(176, 21)
        Me.teRegRoot.TabIndex = 34
        Me.teRegRoot.ToolTipController = Me.ToolTipController
        '
        'teRegName
        '
        Me.teRegName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teRegName.EditValue = ""
        Me.teRegName.Location = New System.Drawing.Point(88, 2)
        Me.teRegName.Name = "teRegName"
        Me.teRegName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teRegName.Properties.ReadOnly = True
        Me.teRegName.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teRegName.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teRegName.Size = New System.Drawing.Size(176, 21)
        Me.teRegName.TabIndex = 33
        Me.teRegName.ToolTipController = Me.ToolTipController
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 331)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 27
        Me.Label23.Text = "Company:"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 304)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 26
        Me.Label22.Text = "File Version:"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 277)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 25
        Me.Label21.Text = "Last Accessed:"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 250)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 24
        Me.Label20.Text = "Last Written To:"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 223)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "Date Created:"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 196)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "File Size:"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 169)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "File Path:"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 142)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "File Name:"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 23)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "File To Run:"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 23)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Registry Path:"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 23)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Registry Root:"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 23)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Name:"
        '
        'pnlStartInfo
        '
        Me.pnlStartInfo.AutoScroll = True
        Me.pnlStartInfo.Controls.Add(Me.LabelGradient4)
        Me.pnlStartInfo.Controls.Add(Me.teLinkCompany)
        Me.pnlStartInfo.Controls.Add(Me.teLinkFileVersion)
        Me.pnlStartInfo.Controls.Add(Me.teLinkLastAccess)
        Me.pnlStartInfo.Controls.Add(Me.teLinkLastWrite)
        Me.pnlStartInfo.Controls.Add(Me.teLinkDateCreated)
        Me.pnlStartInfo.Controls.Add(Me.teLinkFileSize)
        Me.pnlStartInfo.Controls.Add(Me.teLinkFilePath)
        Me.pnlStartInfo.Controls.Add(Me.teLinkFileName)
        Me.pnlStartInfo.Controls.Add(Me.teHotKey)
        Me.pnlStartInfo.Controls.Add(Me.teIconPath)
        Me.pnlStartInfo.Controls.Add(Me.teDescription)
        Me.pnlStartInfo.Controls.Add(Me.teLinkArguments)
        Me.pnlStartInfo.Controls.Add(Me.teWorkingFolder)
        Me.pnlStartInfo.Controls.Add(Me.teLinkTarget)
        Me.pnlStartInfo.Controls.Add(Me.Label33)
        Me.pnlStartInfo.Controls.Add(Me.Label34)
        Me.pnlStartInfo.Controls.Add(Me.Label35)
        Me.pnlStartInfo.Controls.Add(Me.Label36)
        Me.pnlStartInfo.Controls.Add(Me.Label37)
        Me.pnlStartInfo.Controls.Add(Me.Label38)
        Me.pnlStartInfo.Controls.Add(Me.Label39)
        Me.pnlStartInfo.Controls.Add(Me.Label40)
        Me.pnlStartInfo.Controls.Add(Me.Label28)
        Me.pnlStartInfo.Controls.Add(Me.Label27)
        Me.pnlStartInfo.Controls.Add(Me.Label26)
        Me.pnlStartInfo.Controls.Add(Me.Label25)
        Me.pnlStartInfo.Controls.Add(Me.Label24)
        Me.pnlStartInfo.Controls.Add(Me.Label16)
        Me.pnlStartInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlStartInfo.DockPadding.Bottom = 10
        Me.pnlStartInfo.Location = New System.Drawing.Point(0, 0)
        Me.pnlStartInfo.Name = "pnlStartInfo"
        Me.pnlStartInfo.Size = New System.Drawing.Size(293, 259)
        Me.pnlStartInfo.TabIndex = 18
        '
        'LabelGradient4
        '
        Me.LabelGradient4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelGradient4.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient4.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient4.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient4.Image = CType(resources.GetObject("LabelGradient4.Image"), System.Drawing.Image)
        Me.LabelGradient4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient4.Location = New System.Drawing.Point(2, 169)
        Me.LabelGradient4.Name = "LabelGradient4"
        Me.LabelGradient4.Size = New System.Drawing.Size(219, 23)
        Me.LabelGradient4.TabIndex = 63
        Me.LabelGradient4.Text = "       File Information"
        Me.LabelGradient4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'teLinkCompany
        '
        Me.teLinkCompany.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teLinkCompany.EditValue = ""
        Me.teLinkCompany.Location = New System.Drawing.Point(111, 387)
        Me.teLinkCompany.Name = "teLinkCompany"
        Me.teLinkCompany.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teLinkCompany.Properties.ReadOnly = True
        Me.teLinkCompany.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teLinkCompany.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teLinkCompany.Size = New System.Drawing.Size(110, 21)
        Me.teLinkCompany.TabIndex = 62
        Me.teLinkCompany.ToolTipController = Me.ToolTipController
        '
        'teLinkFileVersion
        '
        Me.teLinkFileVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teLinkFileVersion.EditValue = ""
        Me.teLinkFileVersion.Location = New System.Drawing.Point(111, 360)
        Me.teLinkFileVersion.Name = "teLinkFileVersion"
        Me.teLinkFileVersion.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teLinkFileVersion.Properties.ReadOnly = True
        Me.teLinkFileVersion.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teLinkFileVersion.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teLinkFileVersion.Size = New System.Drawing.Size(110, 21)
        Me.teLinkFileVersion.TabIndex = 61
        Me.teLinkFileVersion.ToolTipController = Me.ToolTipController
        '
        'teLinkLastAccess
        '
        Me.teLinkLastAccess.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teLinkLastAccess.EditValue = ""
        Me.teLinkLastAccess.Location = New System.Drawing.Point(111, 333)
        Me.teLinkLastAccess.Name = "teLinkLastAccess"
        Me.teLinkLastAccess.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teLinkLastAccess.Properties.ReadOnly = True
        Me.teLinkLastAccess.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teLinkLastAccess.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teLinkLastAccess.Size = New System.Drawing.Size(110, 21)
        Me.teLinkLastAccess.TabIndex = 60
        Me.teLinkLastAccess.ToolTipController = Me.ToolTipController
        '
        'teLinkLastWrite
        '
        Me.teLinkLastWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teLinkLastWrite.EditValue = ""
        Me.teLinkLastWrite.Location = New System.Drawing.Point(111, 306)
        Me.teLinkLastWrite.Name = "teLinkLastWrite"
        Me.teLinkLastWrite.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teLinkLastWrite.Properties.ReadOnly = True
        Me.teLinkLastWrite.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teLinkLastWrite.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teLinkLastWrite.Size = New System.Drawing.Size(110, 21)
        Me.teLinkLastWrite.TabIndex = 59
        Me.teLinkLastWrite.ToolTipController = Me.ToolTipController
        '
        'teLinkDateCreated
        '
        Me.teLinkDateCreated.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teLinkDateCreated.EditValue = ""
        Me.teLinkDateCreated.Location = New System.Drawing.Point(111, 279)
        Me.teLinkDateCreated.Name = "teLinkDateCreated"
        Me.teLinkDateCreated.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teLinkDateCreated.Properties.ReadOnly = True
        Me.teLinkDateCreated.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teLinkDateCreated.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teLinkDateCreated.Size = New System.Drawing.Size(110, 21)
        Me.teLinkDateCreated.TabIndex = 58
        Me.teLinkDateCreated.ToolTipController = Me.ToolTipController
        '
        'teLinkFileSize
        '
        Me.teLinkFileSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teLinkFileSize.EditValue = ""
        Me.teLinkFileSize.Location = New System.Drawing.Point(111, 252)
        Me.teLinkFileSize.Name = "teLinkFileSize"
        Me.teLinkFileSize.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teLinkFileSize.Properties.ReadOnly = True
        Me.teLinkFileSize.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teLinkFileSize.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teLinkFileSize.Size = New System.Drawing.Size(110, 21)
        Me.teLinkFileSize.TabIndex = 57
        Me.teLinkFileSize.ToolTipController = Me.ToolTipController
        '
        'teLinkFilePath
        '
        Me.teLinkFilePath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teLinkFilePath.EditValue = ""
        Me.teLinkFilePath.Location = New System.Drawing.Point(111, 225)
        Me.teLinkFilePath.Name = "teLinkFilePath"
        Me.teLinkFilePath.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teLinkFilePath.Properties.ReadOnly = True
        Me.teLinkFilePath.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teLinkFilePath.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teLinkFilePath.Size = New System.Drawing.Size(110, 21)
        Me.teLinkFilePath.TabIndex = 56
        Me.teLinkFilePath.ToolTipController = Me.ToolTipController
        '
        'teLinkFileName
        '
        Me.teLinkFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teLinkFileName.EditValue = ""
        Me.teLinkFileName.Location = New System.Drawing.Point(111, 198)
        Me.teLinkFileName.Name = "teLinkFileName"
        Me.teLinkFileName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teLinkFileName.Properties.ReadOnly = True
        Me.teLinkFileName.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teLinkFileName.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teLinkFileName.Size = New System.Drawing.Size(110, 21)
        Me.teLinkFileName.TabIndex = 55
        Me.teLinkFileName.ToolTipController = Me.ToolTipController
        '
        'teHotKey
        '
        Me.teHotKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teHotKey.EditValue = ""
        Me.teHotKey.Location = New System.Drawing.Point(78, 138)
        Me.teHotKey.Name = "teHotKey"
        Me.teHotKey.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teHotKey.Properties.ReadOnly = True
        Me.teHotKey.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teHotKey.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teHotKey.Size = New System.Drawing.Size(143, 21)
        Me.teHotKey.TabIndex = 54
        Me.teHotKey.ToolTipController = Me.ToolTipController
        '
        'teIconPath
        '
        Me.teIconPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teIconPath.EditValue = ""
        Me.teIconPath.Location = New System.Drawing.Point(78, 111)
        Me.teIconPath.Name = "teIconPath"
        Me.teIconPath.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teIconPath.Properties.ReadOnly = True
        Me.teIconPath.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teIconPath.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teIconPath.Size = New System.Drawing.Size(143, 21)
        Me.teIconPath.TabIndex = 53
        Me.teIconPath.ToolTipController = Me.ToolTipController
        '
        'teDescription
        '
        Me.teDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teDescription.EditValue = ""
        Me.teDescription.Location = New System.Drawing.Point(78, 84)
        Me.teDescription.Name = "teDescription"
        Me.teDescription.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teDescription.Properties.ReadOnly = True
        Me.teDescription.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teDescription.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teDescription.Size = New System.Drawing.Size(143, 21)
        Me.teDescription.TabIndex = 52
        Me.teDescription.ToolTipController = Me.ToolTipController
        '
        'teLinkArguments
        '
        Me.teLinkArguments.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teLinkArguments.EditValue = ""
        Me.teLinkArguments.Location = New System.Drawing.Point(78, 57)
        Me.teLinkArguments.Name = "teLinkArguments"
        Me.teLinkArguments.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teLinkArguments.Properties.ReadOnly = True
        Me.teLinkArguments.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teLinkArguments.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teLinkArguments.Size = New System.Drawing.Size(143, 21)
        Me.teLinkArguments.TabIndex = 51
        Me.teLinkArguments.ToolTipController = Me.ToolTipController
        '
        'teWorkingFolder
        '
        Me.teWorkingFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teWorkingFolder.EditValue = ""
        Me.teWorkingFolder.Location = New System.Drawing.Point(78, 30)
        Me.teWorkingFolder.Name = "teWorkingFolder"
        Me.teWorkingFolder.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teWorkingFolder.Properties.ReadOnly = True
        Me.teWorkingFolder.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teWorkingFolder.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teWorkingFolder.Size = New System.Drawing.Size(143, 21)
        Me.teWorkingFolder.TabIndex = 50
        Me.teWorkingFolder.ToolTipController = Me.ToolTipController
        '
        'teLinkTarget
        '
        Me.teLinkTarget.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teLinkTarget.EditValue = ""
        Me.teLinkTarget.Location = New System.Drawing.Point(78, 3)
        Me.teLinkTarget.Name = "teLinkTarget"
        Me.teLinkTarget.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teLinkTarget.Properties.ReadOnly = True
        Me.teLinkTarget.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teLinkTarget.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.DimGray)
        Me.teLinkTarget.Size = New System.Drawing.Size(143, 21)
        Me.teLinkTarget.TabIndex = 49
        Me.teLinkTarget.ToolTipController = Me.ToolTipController
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(8, 387)
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 43
        Me.Label33.Text = "Company:"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(8, 360)
        Me.Label34.Name = "Label34"
        Me.Label34.TabIndex = 42
        Me.Label34.Text = "File Version:"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 333)
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 41
        Me.Label35.Text = "Last Accessed:"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(8, 306)
        Me.Label36.Name = "Label36"
        Me.Label36.TabIndex = 40
        Me.Label36.Text = "Last Written To:"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(8, 279)
        Me.Label37.Name = "Label37"
        Me.Label37.TabIndex = 39
        Me.Label37.Text = "Date Created:"
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(8, 252)
        Me.Label38.Name = "Label38"
        Me.Label38.TabIndex = 37
        Me.Label38.Text = "File Size:"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(8, 225)
        Me.Label39.Name = "Label39"
        Me.Label39.TabIndex = 35
        Me.Label39.Text = "File Path:"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(8, 198)
        Me.Label40.Name = "Label40"
        Me.Label40.TabIndex = 33
        Me.Label40.Text = "File Name:"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(3, 138)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, 23)
        Me.Label28.TabIndex = 10
        Me.Label28.Text = "Hot Key:"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(3, 111)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 23)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "Icon File:"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(3, 84)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 23)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Description:"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(3, 57)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(80, 23)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Arguments:"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(3, 30)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 23)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Work Dir:"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(3, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 23)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Link Target:"
        '
        'chkBackup
        '
        Me.chkBackup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkBackup.EditValue = True
        Me.chkBackup.Location = New System.Drawing.Point(24, 32)
        Me.chkBackup.Name = "chkBackup"
        Me.chkBackup.Properties.Caption = "Create registry entry backup copy"
        Me.chkBackup.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.chkBackup.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlDark)
        Me.chkBackup.Size = New System.Drawing.Size(240, 22)
        Me.chkBackup.TabIndex = 1
        Me.chkBackup.Tag = "REGISTRY"
        '
        'Label31
        '
        Me.Label31.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label31.Location = New System.Drawing.Point(48, 56)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(48, 23)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "Name:"
        '
        'teName
        '
        Me.teName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.teName.EditValue = ""
        Me.teName.Location = New System.Drawing.Point(96, 56)
        Me.teName.Name = "teName"
        Me.teName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.teName.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teName.Size = New System.Drawing.Size(280, 22)
        Me.teName.TabIndex = 2
        Me.teName.ToolTipController = Me.ToolTipController
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Location = New System.Drawing.Point(80, -34)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(104, 24)
        Me.btnDelete.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Tag = "REGISTRY"
        Me.btnDelete.Text = "&Delete Item"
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
        Me.LabelGradient3.Size = New System.Drawing.Size(524, 23)
        Me.LabelGradient3.TabIndex = 54
        Me.LabelGradient3.Text = "       Cleaner Options"
        Me.LabelGradient3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartupCleanerStatusbar
        '
        Me.StartupCleanerStatusbar.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartupCleanerStatusbar.Appearance.Options.UseFont = True
        Me.StartupCleanerStatusbar.BarName = "Startup Cleaner Statusbar"
        Me.StartupCleanerStatusbar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.StartupCleanerStatusbar.DockCol = 0
        Me.StartupCleanerStatusbar.DockRow = 0
        Me.StartupCleanerStatusbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.StartupCleanerStatusbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.statusInfo)})
        Me.StartupCleanerStatusbar.OptionsBar.AllowQuickCustomization = False
        Me.StartupCleanerStatusbar.OptionsBar.DrawDragBorder = False
        Me.StartupCleanerStatusbar.OptionsBar.UseWholeRow = True
        Me.StartupCleanerStatusbar.Text = "Custom 1"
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
        'imlList
        '
        Me.imlList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlList.ImageStream = CType(resources.GetObject("imlList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlList.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.tbcBase)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(3, 296)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(532, 120)
        Me.Panel1.TabIndex = 55
        '
        'StartupCleanreToolbar
        '
        Me.StartupCleanreToolbar.BarName = "Startup Cleanre Toolbar"
        Me.StartupCleanreToolbar.DockCol = 0
        Me.StartupCleanreToolbar.DockRow = 0
        Me.StartupCleanreToolbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.StartupCleanreToolbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbDelete)})
        Me.StartupCleanreToolbar.OptionsBar.AllowQuickCustomization = False
        Me.StartupCleanreToolbar.OptionsBar.UseWholeRow = True
        Me.StartupCleanreToolbar.Text = "Startup Cleanre Toolbar"
        '
        'tbDelete
        '
        Me.tbDelete.Caption = "Delete"
        Me.tbDelete.Enabled = False
        Me.tbDelete.Glyph = CType(resources.GetObject("tbDelete.Glyph"), System.Drawing.Image)
        Me.tbDelete.Hint = "Delete selected item."
        Me.tbDelete.Id = 1
        Me.tbDelete.Name = "tbDelete"
        '
        'tbcInfo
        '
        Me.tbcInfo.Controls.Add(Me.tpLink)
        Me.tbcInfo.Controls.Add(Me.tpRegistry)
        Me.tbcInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcInfo.Location = New System.Drawing.Point(2, 5)
        Me.tbcInfo.Name = "tbcInfo"
        Me.tbcInfo.SelectedIndex = 0
        Me.tbcInfo.Size = New System.Drawing.Size(301, 288)
        Me.tbcInfo.TabIndex = 56
        '
        'tpLink
        '
        Me.tpLink.Controls.Add(Me.pnlStartInfo)
        Me.tpLink.Location = New System.Drawing.Point(4, 25)
        Me.tpLink.Name = "tpLink"
        Me.tpLink.Size = New System.Drawing.Size(293, 259)
        Me.tpLink.TabIndex = 0
        Me.tpLink.Text = "Shortcut Information"
        '
        'tpRegistry
        '
        Me.tpRegistry.Controls.Add(Me.pnlRegInfo)
        Me.tpRegistry.Location = New System.Drawing.Point(4, 25)
        Me.tpRegistry.Name = "tpRegistry"
        Me.tpRegistry.Size = New System.Drawing.Size(293, 299)
        Me.tpRegistry.TabIndex = 1
        Me.tpRegistry.Text = "Registry Information"
        '
        'pnlInfo
        '
        Me.pnlInfo.Controls.Add(Me.tbcInfo)
        Me.pnlInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlInfo.DockPadding.Left = 2
        Me.pnlInfo.DockPadding.Top = 5
        Me.pnlInfo.Location = New System.Drawing.Point(232, 3)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(303, 293)
        Me.pnlInfo.TabIndex = 57
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Splitter1.Location = New System.Drawing.Point(232, 3)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 293)
        Me.Splitter1.TabIndex = 58
        Me.Splitter1.TabStop = False
        '
        'tbcBase
        '
        Me.tbcBase.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tbcBase.Controls.Add(Me.tpOptions)
        Me.tbcBase.Controls.Add(Me.tpHelp)
        Me.tbcBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcBase.HotTrack = True
        Me.tbcBase.ImageList = Me.iml16
        Me.tbcBase.Location = New System.Drawing.Point(0, 0)
        Me.tbcBase.Name = "tbcBase"
        Me.tbcBase.SelectedIndex = 0
        Me.tbcBase.Size = New System.Drawing.Size(532, 120)
        Me.tbcBase.TabIndex = 55
        '
        'iml16
        '
        Me.iml16.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.iml16.ImageSize = New System.Drawing.Size(16, 16)
        Me.iml16.ImageStream = CType(resources.GetObject("iml16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml16.TransparentColor = System.Drawing.Color.Transparent
        '
        'tpOptions
        '
        Me.tpOptions.Controls.Add(Me.LabelGradient3)
        Me.tpOptions.Controls.Add(Me.teName)
        Me.tpOptions.Controls.Add(Me.chkBackup)
        Me.tpOptions.Controls.Add(Me.Label31)
        Me.tpOptions.ImageIndex = 0
        Me.tpOptions.Location = New System.Drawing.Point(4, 4)
        Me.tpOptions.Name = "tpOptions"
        Me.tpOptions.Size = New System.Drawing.Size(524, 91)
        Me.tpOptions.TabIndex = 0
        Me.tpOptions.Text = "Options"
        '
        'tpHelp
        '
        Me.tpHelp.Controls.Add(Me.mHelp)
        Me.tpHelp.ImageIndex = 2
        Me.tpHelp.Location = New System.Drawing.Point(4, 4)
        Me.tpHelp.Name = "tpHelp"
        Me.tpHelp.Size = New System.Drawing.Size(524, 91)
        Me.tpHelp.TabIndex = 1
        Me.tpHelp.Text = "Help"
        '
        'mHelp
        '
        Me.mHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mHelp.EditValue = ""
        Me.mHelp.Location = New System.Drawing.Point(0, 0)
        Me.mHelp.MenuManager = Me.baseBarManager
        Me.mHelp.Name = "mHelp"
        Me.mHelp.Properties.ReadOnly = True
        Me.mHelp.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.mHelp.Size = New System.Drawing.Size(524, 91)
        Me.mHelp.TabIndex = 1
        Me.mHelp.ToolTipController = Me.ToolTipController
        '
        'StartupCleanerForm
        '
        Me.Name = "StartupCleanerForm"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlPage.ResumeLayout(False)
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRegInfo.ResumeLayout(False)
        CType(Me.teCompany.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teVersion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teLastAccess.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teLastWrite.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teDateCreated.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teFileSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teFilePath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teRegFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teRegPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teRegRoot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teRegName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlStartInfo.ResumeLayout(False)
        CType(Me.teLinkCompany.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teLinkFileVersion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teLinkLastAccess.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teLinkLastWrite.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teLinkDateCreated.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teLinkFileSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teLinkFilePath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teLinkFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teHotKey.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teIconPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teLinkArguments.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teWorkingFolder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teLinkTarget.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBackup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.tbcInfo.ResumeLayout(False)
        Me.tpLink.ResumeLayout(False)
        Me.tpRegistry.ResumeLayout(False)
        Me.pnlInfo.ResumeLayout(False)
        Me.tbcBase.ResumeLayout(False)
        Me.tpOptions.ResumeLayout(False)
        Me.tpHelp.ResumeLayout(False)
        CType(Me.mHelp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
