Partial Public Class NetworkPerformanceForm
    Inherits BossMisc.PluginPageForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents LabelGradient3 As LabelGradient.LabelGradient
    Friend WithEvents lvAdapters As System.Windows.Forms.ListBox
    Friend WithEvents LabelGradient2 As LabelGradient.LabelGradient
    Friend WithEvents LabelGradient1 As LabelGradient.LabelGradient
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents chkUpload As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkDownload As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkBytesSent As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkBytesReceived As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lReceived As System.Windows.Forms.Label
    Friend WithEvents lSent As System.Windows.Forms.Label
    Friend WithEvents lUpload As System.Windows.Forms.Label
    Friend WithEvents lDownload As System.Windows.Forms.Label
    Friend WithEvents byteChart As Nevron.NChart.NChartControl
    Friend WithEvents imlList As System.Windows.Forms.ImageList
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents statusInfo As DevExpress.XtraBars.BarStaticItem

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(NetworkPerformanceForm))
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.LabelGradient3 = New LabelGradient.LabelGradient
        Me.lvAdapters = New System.Windows.Forms.ListBox
        Me.LabelGradient2 = New LabelGradient.LabelGradient
        Me.LabelGradient1 = New LabelGradient.LabelGradient
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.chkUpload = New DevExpress.XtraEditors.CheckEdit
        Me.chkDownload = New DevExpress.XtraEditors.CheckEdit
        Me.chkBytesSent = New DevExpress.XtraEditors.CheckEdit
        Me.chkBytesReceived = New DevExpress.XtraEditors.CheckEdit
        Me.lReceived = New System.Windows.Forms.Label
        Me.lSent = New System.Windows.Forms.Label
        Me.lUpload = New System.Windows.Forms.Label
        Me.lDownload = New System.Windows.Forms.Label
        Me.byteChart = New Nevron.NChart.NChartControl
        Me.imlList = New System.Windows.Forms.ImageList(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.statusInfo = New DevExpress.XtraBars.BarStaticItem
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPage.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        CType(Me.chkUpload.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDownload.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBytesSent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBytesReceived.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'lPluginTitle
        '
        Me.lPluginTitle.Name = "lPluginTitle"
        Me.lPluginTitle.Text = "Network Performance Information"
        '
        'pnlPage
        '
        Me.pnlPage.Controls.Add(Me.lvAdapters)
        Me.pnlPage.Controls.Add(Me.byteChart)
        Me.pnlPage.Controls.Add(Me.LabelGradient2)
        Me.pnlPage.Controls.Add(Me.LabelGradient1)
        Me.pnlPage.Controls.Add(Me.PictureBox5)
        Me.pnlPage.Controls.Add(Me.PictureBox4)
        Me.pnlPage.Controls.Add(Me.PictureBox3)
        Me.pnlPage.Controls.Add(Me.PictureBox2)
        Me.pnlPage.Controls.Add(Me.chkUpload)
        Me.pnlPage.Controls.Add(Me.chkDownload)
        Me.pnlPage.Controls.Add(Me.chkBytesSent)
        Me.pnlPage.Controls.Add(Me.chkBytesReceived)
        Me.pnlPage.Controls.Add(Me.lReceived)
        Me.pnlPage.Controls.Add(Me.lSent)
        Me.pnlPage.Controls.Add(Me.lUpload)
        Me.pnlPage.Controls.Add(Me.lDownload)
        Me.pnlPage.Controls.Add(Me.LabelGradient3)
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
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.RoundRadius = 3
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseDrawEndEllipsis Or DevExpress.Utils.StyleOptions.UseDrawFocusRectangle Or DevExpress.Utils.StyleOptions.UseFont Or DevExpress.Utils.StyleOptions.UseForeColor Or DevExpress.Utils.StyleOptions.UseHorzAlignment Or DevExpress.Utils.StyleOptions.UseImage Or DevExpress.Utils.StyleOptions.UseVertAlignment Or DevExpress.Utils.StyleOptions.UseWordWrap, True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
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
        Me.LabelGradient3.Location = New System.Drawing.Point(3, 3)
        Me.LabelGradient3.Name = "LabelGradient3"
        Me.LabelGradient3.Size = New System.Drawing.Size(532, 23)
        Me.LabelGradient3.TabIndex = 58
        Me.LabelGradient3.Text = "       Select Adapter"
        Me.LabelGradient3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvAdapters
        '
        Me.lvAdapters.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvAdapters.Dock = System.Windows.Forms.DockStyle.Top
        Me.lvAdapters.ItemHeight = 16
        Me.lvAdapters.Location = New System.Drawing.Point(3, 26)
        Me.lvAdapters.Name = "lvAdapters"
        Me.lvAdapters.Size = New System.Drawing.Size(532, 96)
        Me.lvAdapters.TabIndex = 57
        '
        'LabelGradient2
        '
        Me.LabelGradient2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelGradient2.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient2.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient2.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient2.Image = CType(resources.GetObject("LabelGradient2.Image"), System.Drawing.Image)
        Me.LabelGradient2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient2.Location = New System.Drawing.Point(328, 264)
        Me.LabelGradient2.Name = "LabelGradient2"
        Me.LabelGradient2.Size = New System.Drawing.Size(196, 23)
        Me.LabelGradient2.TabIndex = 72
        Me.LabelGradient2.Text = "       Up/Down - Speed"
        Me.LabelGradient2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelGradient1
        '
        Me.LabelGradient1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelGradient1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient1.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient1.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient1.Image = CType(resources.GetObject("LabelGradient1.Image"), System.Drawing.Image)
        Me.LabelGradient1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient1.Location = New System.Drawing.Point(328, 128)
        Me.LabelGradient1.Name = "LabelGradient1"
        Me.LabelGradient1.Size = New System.Drawing.Size(196, 23)
        Me.LabelGradient1.TabIndex = 71
        Me.LabelGradient1.Text = "       Send/Rec. - Total Bytes"
        Me.LabelGradient1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.BackColor = System.Drawing.Color.Olive
        Me.PictureBox5.Location = New System.Drawing.Point(372, 372)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.TabIndex = 70
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.BackColor = System.Drawing.Color.Red
        Me.PictureBox4.Location = New System.Drawing.Point(372, 320)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.TabIndex = 69
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.BackColor = System.Drawing.Color.Teal
        Me.PictureBox3.Location = New System.Drawing.Point(372, 234)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.TabIndex = 68
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Navy
        Me.PictureBox2.Location = New System.Drawing.Point(372, 184)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 67
        Me.PictureBox2.TabStop = False
        '
        'chkUpload
        '
        Me.chkUpload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkUpload.EditValue = True
        Me.chkUpload.Location = New System.Drawing.Point(360, 344)
        Me.chkUpload.Name = "chkUpload"
        Me.chkUpload.Properties.Caption = "Upload"
        Me.chkUpload.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.ControlText)
        Me.chkUpload.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.ControlDarkDark)
        Me.chkUpload.Size = New System.Drawing.Size(96, 22)
        Me.chkUpload.TabIndex = 62
        '
        'chkDownload
        '
        Me.chkDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDownload.EditValue = True
        Me.chkDownload.Location = New System.Drawing.Point(360, 292)
        Me.chkDownload.Name = "chkDownload"
        Me.chkDownload.Properties.Caption = "Download"
        Me.chkDownload.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.ControlText)
        Me.chkDownload.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.ControlDarkDark)
        Me.chkDownload.Size = New System.Drawing.Size(104, 22)
        Me.chkDownload.TabIndex = 61
        '
        'chkBytesSent
        '
        Me.chkBytesSent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkBytesSent.EditValue = True
        Me.chkBytesSent.Location = New System.Drawing.Point(360, 208)
        Me.chkBytesSent.Name = "chkBytesSent"
        Me.chkBytesSent.Properties.Caption = "Bytes Sent"
        Me.chkBytesSent.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.ControlText)
        Me.chkBytesSent.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.ControlDarkDark)
        Me.chkBytesSent.Size = New System.Drawing.Size(96, 22)
        Me.chkBytesSent.TabIndex = 60
        '
        'chkBytesReceived
        '
        Me.chkBytesReceived.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkBytesReceived.EditValue = True
        Me.chkBytesReceived.Location = New System.Drawing.Point(360, 156)
        Me.chkBytesReceived.Name = "chkBytesReceived"
        Me.chkBytesReceived.Properties.Caption = "Bytes Received"
        Me.chkBytesReceived.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.ControlText)
        Me.chkBytesReceived.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.ControlDarkDark)
        Me.chkBytesReceived.Size = New System.Drawing.Size(120, 22)
        Me.chkBytesReceived.TabIndex = 59
        '
        'lReceived
        '
        Me.lReceived.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lReceived.BackColor = System.Drawing.Color.Transparent
        Me.lReceived.Location = New System.Drawing.Point(392, 180)
        Me.lReceived.Name = "lReceived"
        Me.lReceived.Size = New System.Drawing.Size(112, 23)
        Me.lReceived.TabIndex = 63
        '
        'lSent
        '
        Me.lSent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lSent.BackColor = System.Drawing.Color.Transparent
        Me.lSent.Location = New System.Drawing.Point(392, 232)
        Me.lSent.Name = "lSent"
        Me.lSent.Size = New System.Drawing.Size(112, 23)
        Me.lSent.TabIndex = 64
        '
        'lUpload
        '
        Me.lUpload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lUpload.BackColor = System.Drawing.Color.Transparent
        Me.lUpload.Location = New System.Drawing.Point(392, 368)
        Me.lUpload.Name = "lUpload"
        Me.lUpload.Size = New System.Drawing.Size(136, 23)
        Me.lUpload.TabIndex = 66
        '
        'lDownload
        '
        Me.lDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lDownload.BackColor = System.Drawing.Color.Transparent
        Me.lDownload.Location = New System.Drawing.Point(392, 316)
        Me.lDownload.Name = "lDownload"
        Me.lDownload.Size = New System.Drawing.Size(124, 23)
        Me.lDownload.TabIndex = 65
        '
        'byteChart
        '
        Me.byteChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.byteChart.BackColor = System.Drawing.SystemColors.Control
        Me.byteChart.Background = CType(resources.GetObject("byteChart.Background"), Nevron.Standard.NBackground)
        Me.byteChart.Charts = CType(resources.GetObject("byteChart.Charts"), Nevron.NChart.NChartCollection)
        Me.byteChart.InteractivityOperations = CType(resources.GetObject("byteChart.InteractivityOperations"), Nevron.NChart.NInteractivityOperationsCollection)
        Me.byteChart.Labels = CType(resources.GetObject("byteChart.Labels"), Nevron.Standard.NLabelCollection)
        Me.byteChart.Legends = CType(resources.GetObject("byteChart.Legends"), Nevron.NChart.NLegendCollection)
        Me.byteChart.Location = New System.Drawing.Point(4, 128)
        Me.byteChart.Name = "byteChart"
        Me.byteChart.Settings = CType(resources.GetObject("byteChart.Settings"), Nevron.NChart.NSettings)
        Me.byteChart.Size = New System.Drawing.Size(320, 320)
        Me.byteChart.TabIndex = 73
        Me.byteChart.Text = "NChartControl1"
        Me.byteChart.Watermarks = CType(resources.GetObject("byteChart.Watermarks"), Nevron.Standard.NWatermarkCollection)
        '
        'imlList
        '
        Me.imlList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlList.ImageStream = CType(resources.GetObject("imlList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlList.TransparentColor = System.Drawing.Color.Transparent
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
        'NetworkPerformanceForm
        '
        Me.Name = "NetworkPerformanceForm"
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPage.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.chkUpload.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDownload.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBytesSent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBytesReceived.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
