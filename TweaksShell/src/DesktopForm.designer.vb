Imports DevExpress.Utils
Imports System.Resources
Partial Class DesktopForm
    Inherits BossMisc.PluginPageForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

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
    Friend WithEvents seFlashCount As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents seForeGroundLock As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents seGracePeriod As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents barProgress As DevExpress.XtraBars.BarEditItem
    Friend WithEvents pBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents LabelGradient2 As LabelGradient.LabelGradient
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents imlTree As System.Windows.Forms.ImageList
    Friend WithEvents pnlGracePeriod As System.Windows.Forms.Panel
    Friend WithEvents tvTweaks As System.Windows.Forms.TreeView
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkTweak As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents meInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlAppFocus As System.Windows.Forms.Panel
    Friend WithEvents LabelGradient1 As LabelGradient.LabelGradient
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DesktopForm))
        Me.Label4 = New System.Windows.Forms.Label
        Me.seFlashCount = New DevExpress.XtraEditors.SpinEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.seForeGroundLock = New DevExpress.XtraEditors.SpinEdit
        Me.seGracePeriod = New DevExpress.XtraEditors.SpinEdit
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pnlMsg = New System.Windows.Forms.Panel
        Me.chkTweak = New DevExpress.XtraEditors.CheckEdit
        Me.pnlAppFocus = New System.Windows.Forms.Panel
        Me.meInfo = New System.Windows.Forms.RichTextBox
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton
        Me.pnlGracePeriod = New System.Windows.Forms.Panel
        Me.imlTree = New System.Windows.Forms.ImageList(Me.components)
        Me.tvTweaks = New System.Windows.Forms.TreeView
        Me.LabelGradient1 = New LabelGradient.LabelGradient
        Me.LabelGradient2 = New LabelGradient.LabelGradient
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.statusInfo = New DevExpress.XtraBars.BarStaticItem
        Me.barProgress = New DevExpress.XtraBars.BarEditItem
        Me.pBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPage.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        CType(Me.seFlashCount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seForeGroundLock.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seGracePeriod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMsg.SuspendLayout()
        CType(Me.chkTweak.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAppFocus.SuspendLayout()
        Me.pnlGracePeriod.SuspendLayout()
        CType(Me.pBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'baseBarManager
        '
        Me.baseBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.baseBarManager.Images = Me.imlTree
        Me.baseBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.statusInfo, Me.barProgress})
        Me.baseBarManager.MaxItemId = 2
        Me.baseBarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.pBar})
        Me.baseBarManager.StatusBar = Me.Bar1
        Me.baseBarManager.ToolTipController = Me.ToolTipController
        '
        'lPluginTitle
        '
        Me.lPluginTitle.Name = "lPluginTitle"
        Me.lPluginTitle.Text = "Desktop Tweaks"
        '
        'pnlPage
        '
        Me.pnlPage.Controls.Add(Me.tvTweaks)
        Me.pnlPage.Controls.Add(Me.LabelGradient2)
        Me.pnlPage.Controls.Add(Me.LabelGradient1)
        Me.pnlPage.Controls.Add(Me.pnlMsg)
        Me.pnlPage.DockPadding.All = 3
        Me.pnlPage.Name = "pnlPage"
        Me.pnlPage.Size = New System.Drawing.Size(538, 450)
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
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(0, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 23)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = "Flash Count"
        '
        'seFlashCount
        '
        Me.seFlashCount.EditValue = 0
        Me.seFlashCount.Location = New System.Drawing.Point(88, 32)
        Me.seFlashCount.Name = "seFlashCount"
        Me.seFlashCount.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.seFlashCount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.seFlashCount.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.seFlashCount.Properties.UseCtrlIncrement = False
        Me.seFlashCount.Size = New System.Drawing.Size(48, 22)
        Me.seFlashCount.TabIndex = 67
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "Lock Timeout"
        '
        'seForeGroundLock
        '
        Me.seForeGroundLock.EditValue = 0
        Me.seForeGroundLock.Location = New System.Drawing.Point(88, 4)
        Me.seForeGroundLock.Name = "seForeGroundLock"
        Me.seForeGroundLock.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.seForeGroundLock.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.seForeGroundLock.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.seForeGroundLock.Properties.UseCtrlIncrement = False
        Me.seForeGroundLock.Size = New System.Drawing.Size(48, 22)
        Me.seForeGroundLock.TabIndex = 62
        '
        'seGracePeriod
        '
        Me.seGracePeriod.EditValue = 0
        Me.seGracePeriod.Location = New System.Drawing.Point(8, 1)
        Me.seGracePeriod.Name = "seGracePeriod"
        Me.seGracePeriod.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.seGracePeriod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, DevExpress.Utils.HorzAlignment.Center, Nothing, New DevExpress.Utils.ViewStyle("EditorButtonStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType((((((((((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                    Or DevExpress.Utils.StyleOptions.UseDrawEndEllipsis) _
                    Or DevExpress.Utils.StyleOptions.UseDrawFocusRect) _
                    Or DevExpress.Utils.StyleOptions.UseFont) _
                    Or DevExpress.Utils.StyleOptions.UseForeColor) _
                    Or DevExpress.Utils.StyleOptions.UseHorzAlignment) _
                    Or DevExpress.Utils.StyleOptions.UseImage) _
                    Or DevExpress.Utils.StyleOptions.UseWordWrap) _
                    Or DevExpress.Utils.StyleOptions.UseVertAlignment), DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText))})
        Me.seGracePeriod.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.seGracePeriod.Properties.UseCtrlIncrement = False
        Me.seGracePeriod.Size = New System.Drawing.Size(128, 22)
        Me.seGracePeriod.TabIndex = 58
        Me.seGracePeriod.ToolTip = "Select the number of seconds"
        Me.seGracePeriod.ToolTipController = Me.ToolTipController
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType((((((((((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                    Or DevExpress.Utils.StyleOptions.UseDrawEndEllipsis) _
                    Or DevExpress.Utils.StyleOptions.UseDrawFocusRect) _
                    Or DevExpress.Utils.StyleOptions.UseFont) _
                    Or DevExpress.Utils.StyleOptions.UseForeColor) _
                    Or DevExpress.Utils.StyleOptions.UseHorzAlignment) _
                    Or DevExpress.Utils.StyleOptions.UseImage) _
                    Or DevExpress.Utils.StyleOptions.UseWordWrap) _
                    Or DevExpress.Utils.StyleOptions.UseVertAlignment), DevExpress.Utils.StyleOptions), True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMsg.Controls.Add(Me.chkTweak)
        Me.pnlMsg.Controls.Add(Me.pnlAppFocus)
        Me.pnlMsg.Controls.Add(Me.meInfo)
        Me.pnlMsg.Controls.Add(Me.btnSave)
        Me.pnlMsg.Controls.Add(Me.pnlGracePeriod)
        Me.pnlMsg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlMsg.DockPadding.All = 4
        Me.pnlMsg.Location = New System.Drawing.Point(3, 343)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(532, 104)
        Me.pnlMsg.TabIndex = 35
        '
        'chkTweak
        '
        Me.chkTweak.Location = New System.Drawing.Point(5, 2)
        Me.chkTweak.Name = "chkTweak"
        Me.chkTweak.Properties.Caption = "Tweak is enabled"
        Me.chkTweak.Properties.Enabled = False
        Me.chkTweak.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.chkTweak.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                    Or DevExpress.Utils.StyleOptions.UseForeColor), DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlDarkDark)
        Me.chkTweak.Size = New System.Drawing.Size(144, 22)
        Me.chkTweak.TabIndex = 53
        Me.chkTweak.Visible = False
        '
        'pnlAppFocus
        '
        Me.pnlAppFocus.Controls.Add(Me.seFlashCount)
        Me.pnlAppFocus.Controls.Add(Me.Label3)
        Me.pnlAppFocus.Controls.Add(Me.seForeGroundLock)
        Me.pnlAppFocus.Controls.Add(Me.Label4)
        Me.pnlAppFocus.Location = New System.Drawing.Point(7, 2)
        Me.pnlAppFocus.Name = "pnlAppFocus"
        Me.pnlAppFocus.Size = New System.Drawing.Size(136, 56)
        Me.pnlAppFocus.TabIndex = 38
        Me.pnlAppFocus.Visible = False
        '
        'meInfo
        '
        Me.meInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.meInfo.BackColor = System.Drawing.SystemColors.Window
        Me.meInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.meInfo.ForeColor = System.Drawing.Color.Black
        Me.meInfo.Location = New System.Drawing.Point(168, 5)
        Me.meInfo.Name = "meInfo"
        Me.meInfo.ReadOnly = True
        Me.meInfo.Size = New System.Drawing.Size(358, 93)
        Me.meInfo.TabIndex = 30
        Me.meInfo.TabStop = False
        Me.meInfo.Text = ""
        '
        'btnSave
        '
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(8, 72)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(136, 23)
        Me.btnSave.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.ControlText)
        Me.btnSave.TabIndex = 54
        Me.btnSave.Text = "&Save Changes"
        Me.btnSave.Visible = False
        '
        'pnlGracePeriod
        '
        Me.pnlGracePeriod.Controls.Add(Me.seGracePeriod)
        Me.pnlGracePeriod.Location = New System.Drawing.Point(8, 24)
        Me.pnlGracePeriod.Name = "pnlGracePeriod"
        Me.pnlGracePeriod.Size = New System.Drawing.Size(136, 24)
        Me.pnlGracePeriod.TabIndex = 37
        '
        'imlTree
        '
        Me.imlTree.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlTree.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlTree.ImageStream = CType(resources.GetObject("imlTree.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTree.TransparentColor = System.Drawing.Color.Transparent
        '
        'tvTweaks
        '
        Me.tvTweaks.BackColor = System.Drawing.Color.White
        Me.tvTweaks.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvTweaks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvTweaks.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvTweaks.HideSelection = False
        Me.tvTweaks.ImageList = Me.imlTree
        Me.tvTweaks.Location = New System.Drawing.Point(3, 26)
        Me.tvTweaks.Name = "tvTweaks"
        Me.tvTweaks.ShowLines = False
        Me.tvTweaks.ShowPlusMinus = False
        Me.tvTweaks.ShowRootLines = False
        Me.tvTweaks.Size = New System.Drawing.Size(532, 294)
        Me.tvTweaks.TabIndex = 36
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
        Me.LabelGradient1.TabIndex = 75
        Me.LabelGradient1.Text = "       Available Tweaks"
        Me.LabelGradient1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelGradient2
        '
        Me.LabelGradient2.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelGradient2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient2.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient2.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient2.Image = CType(resources.GetObject("LabelGradient2.Image"), System.Drawing.Image)
        Me.LabelGradient2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient2.Location = New System.Drawing.Point(3, 320)
        Me.LabelGradient2.Name = "LabelGradient2"
        Me.LabelGradient2.Size = New System.Drawing.Size(532, 23)
        Me.LabelGradient2.TabIndex = 76
        Me.LabelGradient2.Text = "       Tweak Options && Information"
        Me.LabelGradient2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.statusInfo), New DevExpress.XtraBars.LinkPersistInfo(Me.barProgress)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 1"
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
        'barProgress
        '
        Me.barProgress.Border = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.barProgress.Caption = "Progress: "
        Me.barProgress.Edit = Me.pBar
        Me.barProgress.Id = 1
        Me.barProgress.Name = "barProgress"
        Me.barProgress.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.barProgress.Width = 75
        '
        'pBar
        '
        Me.pBar.Name = "pBar"
        '
        'DesktopForm
        '
        Me.Name = "DesktopForm"
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPage.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.seFlashCount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seForeGroundLock.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seGracePeriod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMsg.ResumeLayout(False)
        CType(Me.chkTweak.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAppFocus.ResumeLayout(False)
        Me.pnlGracePeriod.ResumeLayout(False)
        CType(Me.pBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend Bar1 As DevExpress.XtraBars.Bar
    Friend statusInfo As DevExpress.XtraBars.BarStaticItem

End Class
