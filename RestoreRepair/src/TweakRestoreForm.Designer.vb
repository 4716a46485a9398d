<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TweakRestoreForm
    Inherits BossMisc.PluginPageForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelGradient3 As LabelGradient.LabelGradient
    Friend WithEvents tvTweaks As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lvTweaks As System.Windows.Forms.ListView
    Friend WithEvents colTweaks As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnRestore As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDeleteFolder As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents imlList As System.Windows.Forms.ImageList
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents RestoreTweaksStatusbar As DevExpress.XtraBars.Bar
    Friend WithEvents statusInfo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlFill As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TweakRestoreForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelGradient3 = New LabelGradient.LabelGradient
        Me.tvTweaks = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lvTweaks = New System.Windows.Forms.ListView
        Me.colTweaks = New System.Windows.Forms.ColumnHeader
        Me.btnRestore = New DevExpress.XtraEditors.SimpleButton
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.btnDeleteFolder = New DevExpress.XtraEditors.SimpleButton
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.imlList = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.RestoreTweaksStatusbar = New DevExpress.XtraBars.Bar
        Me.statusInfo = New DevExpress.XtraBars.BarStaticItem
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlFill = New System.Windows.Forms.Panel
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPage.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlLeft.SuspendLayout()
        Me.pnlFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'baseBarManager
        '
        Me.baseBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.RestoreTweaksStatusbar})
        Me.baseBarManager.Images = Me.imlList
        Me.baseBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.statusInfo})
        Me.baseBarManager.MaxItemId = 1
        Me.baseBarManager.StatusBar = Me.RestoreTweaksStatusbar
        Me.baseBarManager.ToolTipController = Me.ToolTipController
        '
        'lPluginTitle
        '
        Me.lPluginTitle.Name = "lPluginTitle"
        Me.lPluginTitle.Text = "Restore Tweak Backups"
        '
        'pnlPage
        '
        Me.pnlPage.Controls.Add(Me.pnlFill)
        Me.pnlPage.Controls.Add(Me.Splitter1)
        Me.pnlPage.Controls.Add(Me.pnlLeft)
        Me.pnlPage.Controls.Add(Me.LabelGradient3)
        Me.pnlPage.Controls.Add(Me.pnlTop)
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
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(519, 51)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "CalsaRel BOSS Professional automatically creates a backup file of the original re" & _
            "gistry setting before any of the available tweaks is applied. This page allows y" & _
            "ou to view the tweak history and restore to a different date point."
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
        Me.LabelGradient3.Location = New System.Drawing.Point(3, 64)
        Me.LabelGradient3.Name = "LabelGradient3"
        Me.LabelGradient3.Size = New System.Drawing.Size(532, 23)
        Me.LabelGradient3.TabIndex = 77
        Me.LabelGradient3.Text = "       Existing Tweak Backups"
        Me.LabelGradient3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tvTweaks
        '
        Me.tvTweaks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tvTweaks.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvTweaks.ImageList = Me.ImageList1
        Me.tvTweaks.Location = New System.Drawing.Point(8, 4)
        Me.tvTweaks.Name = "tvTweaks"
        Me.tvTweaks.ShowLines = False
        Me.tvTweaks.ShowRootLines = False
        Me.tvTweaks.Size = New System.Drawing.Size(188, 324)
        Me.tvTweaks.TabIndex = 78
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'lvTweaks
        '
        Me.lvTweaks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvTweaks.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvTweaks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colTweaks})
        Me.lvTweaks.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvTweaks.Location = New System.Drawing.Point(4, 4)
        Me.lvTweaks.Name = "lvTweaks"
        Me.lvTweaks.Size = New System.Drawing.Size(319, 324)
        Me.lvTweaks.TabIndex = 79
        Me.lvTweaks.View = System.Windows.Forms.View.Details
        '
        'colTweaks
        '
        Me.colTweaks.Text = "Tweaks Files"
        Me.colTweaks.Width = 306
        '
        'btnRestore
        '
        Me.btnRestore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRestore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRestore.Enabled = False
        Me.btnRestore.Location = New System.Drawing.Point(167, 335)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnRestore.TabIndex = 80
        Me.btnRestore.Text = "Restore"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(247, 335)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnDelete.TabIndex = 81
        Me.btnDelete.Text = "Delete"
        '
        'btnDeleteFolder
        '
        Me.btnDeleteFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteFolder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeleteFolder.Enabled = False
        Me.btnDeleteFolder.Location = New System.Drawing.Point(120, 336)
        Me.btnDeleteFolder.Name = "btnDeleteFolder"
        Me.btnDeleteFolder.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnDeleteFolder.TabIndex = 82
        Me.btnDeleteFolder.Text = "Delete"
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(1023, DevExpress.Utils.StyleOptions), True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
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
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.DockPadding.Bottom = 5
        Me.pnlTop.DockPadding.Left = 5
        Me.pnlTop.DockPadding.Right = 8
        Me.pnlTop.DockPadding.Top = 5
        Me.pnlTop.Location = New System.Drawing.Point(3, 3)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(532, 61)
        Me.pnlTop.TabIndex = 83
        '
        'RestoreTweaksStatusbar
        '
        Me.RestoreTweaksStatusbar.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RestoreTweaksStatusbar.Appearance.Options.UseFont = True
        Me.RestoreTweaksStatusbar.BarName = "Restore Tweaks Statusbar"
        Me.RestoreTweaksStatusbar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.RestoreTweaksStatusbar.DockCol = 0
        Me.RestoreTweaksStatusbar.DockRow = 0
        Me.RestoreTweaksStatusbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.RestoreTweaksStatusbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.statusInfo)})
        Me.RestoreTweaksStatusbar.OptionsBar.AllowQuickCustomization = False
        Me.RestoreTweaksStatusbar.OptionsBar.DrawDragBorder = False
        Me.RestoreTweaksStatusbar.OptionsBar.UseWholeRow = True
        Me.RestoreTweaksStatusbar.Text = "Restore Tweaks Statusbar"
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
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.btnDeleteFolder)
        Me.pnlLeft.Controls.Add(Me.tvTweaks)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.DockPadding.All = 4
        Me.pnlLeft.Location = New System.Drawing.Point(3, 87)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(200, 363)
        Me.pnlLeft.TabIndex = 84
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Splitter1.Location = New System.Drawing.Point(203, 87)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 363)
        Me.Splitter1.TabIndex = 85
        Me.Splitter1.TabStop = False
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.lvTweaks)
        Me.pnlFill.Controls.Add(Me.btnRestore)
        Me.pnlFill.Controls.Add(Me.btnDelete)
        Me.pnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFill.DockPadding.Bottom = 4
        Me.pnlFill.DockPadding.Right = 4
        Me.pnlFill.DockPadding.Top = 4
        Me.pnlFill.Location = New System.Drawing.Point(207, 87)
        Me.pnlFill.Name = "pnlFill"
        Me.pnlFill.Size = New System.Drawing.Size(328, 363)
        Me.pnlFill.TabIndex = 86
        '
        'TweakRestoreForm
        '
        Me.Name = "TweakRestoreForm"
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPage.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlFill.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
