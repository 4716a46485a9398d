Partial Class SystemMonitorForm
    Inherits System.Windows.Forms.Form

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SystemMonitorForm))
        Me.trayMenu = New System.Windows.Forms.ContextMenu
        Me.cmShowMonitor = New System.Windows.Forms.MenuItem
        Me.cmUnload = New System.Windows.Forms.MenuItem
        Me.pbPhysicalMem = New DevExpress.XtraEditors.ProgressBarControl
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.picTitleBar = New System.Windows.Forms.PictureBox
        Me.picVirtualMem = New System.Windows.Forms.PictureBox
        Me.picPageFile = New System.Windows.Forms.PictureBox
        Me.picCpu = New System.Windows.Forms.PictureBox
        Me.PopupMenu = New DevExpress.XtraBars.PopupMenu
        Me.mTop = New DevExpress.XtraBars.BarCheckItem
        Me.mOptions = New DevExpress.XtraBars.BarButtonItem
        Me.mClose = New DevExpress.XtraBars.BarButtonItem
        Me.BarManager = New DevExpress.XtraBars.BarManager
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.mOnTop = New DevExpress.XtraBars.BarButtonItem
        Me.pbVirtualMem = New DevExpress.XtraEditors.ProgressBarControl
        Me.pbPageFile = New DevExpress.XtraEditors.ProgressBarControl
        Me.pbCpu = New DevExpress.XtraEditors.ProgressBarControl
        Me.tmrAll = New System.Windows.Forms.Timer(Me.components)
        Me.lPhysical = New System.Windows.Forms.Label
        Me.lVirtual = New System.Windows.Forms.Label
        Me.lPage = New System.Windows.Forms.Label
        Me.lCpu = New System.Windows.Forms.Label
        Me.ceStartColor = New DevExpress.XtraEditors.ColorEdit
        Me.ceEndColor = New DevExpress.XtraEditors.ColorEdit
        Me.rbPhysical = New System.Windows.Forms.RadioButton
        Me.rbVirtual = New System.Windows.Forms.RadioButton
        Me.rbPage = New System.Windows.Forms.RadioButton
        Me.rbCpu = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ceBackColor = New DevExpress.XtraEditors.ColorEdit
        Me.cePercentText = New DevExpress.XtraEditors.ColorEdit
        Me.ceLabelColor = New DevExpress.XtraEditors.ColorEdit
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton
        CType(Me.pbPhysicalMem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbVirtualMem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPageFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCpu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceStartColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceEndColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceBackColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cePercentText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceLabelColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'trayMenu
        '
        Me.trayMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmShowMonitor, Me.cmUnload})
        '
        'cmShowMonitor
        '
        Me.cmShowMonitor.Index = 0
        Me.cmShowMonitor.Text = "Show Monitor"
        '
        'cmUnload
        '
        Me.cmUnload.Index = 1
        Me.cmUnload.Text = "Unload Monitor"
        '
        'pbPhysicalMem
        '
        Me.pbPhysicalMem.Location = New System.Drawing.Point(24, 0)
        Me.pbPhysicalMem.Name = "pbPhysicalMem"
        Me.pbPhysicalMem.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pbPhysicalMem.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pbPhysicalMem.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pbPhysicalMem.Properties.LookAndFeel.UseWindowsXPTheme = False
        Me.pbPhysicalMem.Properties.ShowTitle = True
        Me.pbPhysicalMem.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.pbPhysicalMem.Size = New System.Drawing.Size(200, 24)
        Me.pbPhysicalMem.TabIndex = 0
        Me.pbPhysicalMem.TabStop = False
        Me.pbPhysicalMem.ToolTip = "Physical Memory"
        Me.pbPhysicalMem.ToolTipController = Me.ToolTipController
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType((((((((((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) Or DevExpress.Utils.StyleOptions.UseDrawEndEllipsis) Or DevExpress.Utils.StyleOptions.UseDrawFocusRect) Or DevExpress.Utils.StyleOptions.UseFont) Or DevExpress.Utils.StyleOptions.UseForeColor) Or DevExpress.Utils.StyleOptions.UseHorzAlignment) Or DevExpress.Utils.StyleOptions.UseImage) Or DevExpress.Utils.StyleOptions.UseWordWrap) Or DevExpress.Utils.StyleOptions.UseVertAlignment), DevExpress.Utils.StyleOptions), True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'picTitleBar
        '
        Me.picTitleBar.Image = CType(resources.GetObject("picTitleBar.Image"), System.Drawing.Image)
        Me.picTitleBar.Location = New System.Drawing.Point(0, 0)
        Me.picTitleBar.Name = "picTitleBar"
        Me.BarManager.SetPopupContextMenu(Me.picTitleBar, Me.PopupMenu)
        Me.picTitleBar.Size = New System.Drawing.Size(24, 24)
        Me.picTitleBar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTitleBar.TabIndex = 1
        Me.picTitleBar.TabStop = False
        Me.ToolTipController.SetToolTip(Me.picTitleBar, "Use left mouse button (click, hold and move) to move.")
        '
        'picVirtualMem
        '
        Me.picVirtualMem.Image = CType(resources.GetObject("picVirtualMem.Image"), System.Drawing.Image)
        Me.picVirtualMem.Location = New System.Drawing.Point(0, 44)
        Me.picVirtualMem.Name = "picVirtualMem"
        Me.BarManager.SetPopupContextMenu(Me.picVirtualMem, Me.PopupMenu)
        Me.picVirtualMem.Size = New System.Drawing.Size(24, 24)
        Me.picVirtualMem.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picVirtualMem.TabIndex = 4
        Me.picVirtualMem.TabStop = False
        Me.ToolTipController.SetToolTip(Me.picVirtualMem, "Use left mouse button (click, hold and move) to move.")
        '
        'picPageFile
        '
        Me.picPageFile.Image = CType(resources.GetObject("picPageFile.Image"), System.Drawing.Image)
        Me.picPageFile.Location = New System.Drawing.Point(0, 89)
        Me.picPageFile.Name = "picPageFile"
        Me.BarManager.SetPopupContextMenu(Me.picPageFile, Me.PopupMenu)
        Me.picPageFile.Size = New System.Drawing.Size(24, 24)
        Me.picPageFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPageFile.TabIndex = 7
        Me.picPageFile.TabStop = False
        Me.ToolTipController.SetToolTip(Me.picPageFile, "Use left mouse button (click, hold and move) to move.")
        '
        'picCpu
        '
        Me.picCpu.Image = CType(resources.GetObject("picCpu.Image"), System.Drawing.Image)
        Me.picCpu.Location = New System.Drawing.Point(0, 136)
        Me.picCpu.Name = "picCpu"
        Me.BarManager.SetPopupContextMenu(Me.picCpu, Me.PopupMenu)
        Me.picCpu.Size = New System.Drawing.Size(24, 24)
        Me.picCpu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCpu.TabIndex = 10
        Me.picCpu.TabStop = False
        Me.ToolTipController.SetToolTip(Me.picCpu, "Use left mouse button (click, hold and move) to move.")
        '
        'PopupMenu
        '
        Me.PopupMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mTop), New DevExpress.XtraBars.LinkPersistInfo(Me.mOptions), New DevExpress.XtraBars.LinkPersistInfo(Me.mClose, True)})
        Me.PopupMenu.Manager = Me.BarManager
        Me.PopupMenu.Name = "PopupMenu"
        '
        'mTop
        '
        Me.mTop.Caption = "OnTop"
        Me.mTop.Id = 3
        Me.mTop.Name = "mTop"
        '
        'mOptions
        '
        Me.mOptions.Caption = "Options"
        Me.mOptions.Id = 24
        Me.mOptions.Name = "mOptions"
        '
        'mClose
        '
        Me.mClose.Caption = "Unload Monitor"
        Me.mClose.Id = 2
        Me.mClose.Name = "mClose"
        '
        'BarManager
        '
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.DockWindowTabFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarManager.Form = Me
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mOnTop, Me.mClose, Me.mTop, Me.mOptions})
        Me.BarManager.MaxItemId = 25
        Me.BarManager.ShowFullMenus = True
        '
        'mOnTop
        '
        Me.mOnTop.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.mOnTop.Caption = "On Top"
        Me.mOnTop.Id = 0
        Me.mOnTop.Name = "mOnTop"
        '
        'pbVirtualMem
        '
        Me.pbVirtualMem.Location = New System.Drawing.Point(24, 44)
        Me.pbVirtualMem.Name = "pbVirtualMem"
        Me.pbVirtualMem.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pbVirtualMem.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pbVirtualMem.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pbVirtualMem.Properties.LookAndFeel.UseWindowsXPTheme = False
        Me.pbVirtualMem.Properties.ShowTitle = True
        Me.pbVirtualMem.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.pbVirtualMem.Size = New System.Drawing.Size(200, 24)
        Me.pbVirtualMem.TabIndex = 3
        Me.pbVirtualMem.TabStop = False
        Me.pbVirtualMem.ToolTip = "Virtual Memory"
        Me.pbVirtualMem.ToolTipController = Me.ToolTipController
        '
        'pbPageFile
        '
        Me.pbPageFile.Location = New System.Drawing.Point(24, 89)
        Me.pbPageFile.Name = "pbPageFile"
        Me.pbPageFile.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pbPageFile.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pbPageFile.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pbPageFile.Properties.LookAndFeel.UseWindowsXPTheme = False
        Me.pbPageFile.Properties.ShowTitle = True
        Me.pbPageFile.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.pbPageFile.Size = New System.Drawing.Size(200, 24)
        Me.pbPageFile.TabIndex = 6
        Me.pbPageFile.TabStop = False
        Me.pbPageFile.ToolTip = "Page File Usage"
        Me.pbPageFile.ToolTipController = Me.ToolTipController
        '
        'pbCpu
        '
        Me.pbCpu.Location = New System.Drawing.Point(24, 136)
        Me.pbCpu.Name = "pbCpu"
        Me.pbCpu.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pbCpu.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pbCpu.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pbCpu.Properties.LookAndFeel.UseWindowsXPTheme = False
        Me.pbCpu.Properties.ShowTitle = True
        Me.pbCpu.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.pbCpu.Size = New System.Drawing.Size(200, 24)
        Me.pbCpu.TabIndex = 9
        Me.pbCpu.TabStop = False
        Me.pbCpu.ToolTip = "Page File Usage"
        Me.pbCpu.ToolTipController = Me.ToolTipController
        '
        'tmrAll
        '
        Me.tmrAll.Enabled = True
        Me.tmrAll.Interval = 2000
        '
        'lPhysical
        '
        Me.lPhysical.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPhysical.Location = New System.Drawing.Point(24, 23)
        Me.lPhysical.Name = "lPhysical"
        Me.lPhysical.Size = New System.Drawing.Size(128, 16)
        Me.lPhysical.TabIndex = 2
        Me.lPhysical.Text = "Free Physical Memory"
        '
        'lVirtual
        '
        Me.lVirtual.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lVirtual.Location = New System.Drawing.Point(24, 67)
        Me.lVirtual.Name = "lVirtual"
        Me.lVirtual.Size = New System.Drawing.Size(120, 16)
        Me.lVirtual.TabIndex = 5
        Me.lVirtual.Text = "Free Virtual Memory"
        '
        'lPage
        '
        Me.lPage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lPage.Location = New System.Drawing.Point(24, 113)
        Me.lPage.Name = "lPage"
        Me.lPage.Size = New System.Drawing.Size(120, 16)
        Me.lPage.TabIndex = 8
        Me.lPage.Text = "Page File Usage"
        '
        'lCpu
        '
        Me.lCpu.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lCpu.Location = New System.Drawing.Point(24, 160)
        Me.lCpu.Name = "lCpu"
        Me.lCpu.Size = New System.Drawing.Size(120, 16)
        Me.lCpu.TabIndex = 11
        Me.lCpu.Text = "CPU Usage"
        '
        'ceStartColor
        '
        Me.ceStartColor.EditValue = System.Drawing.Color.Empty
        Me.ceStartColor.Location = New System.Drawing.Point(519, 8)
        Me.ceStartColor.Name = "ceStartColor"
        Me.ceStartColor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ceStartColor.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.ceStartColor.Size = New System.Drawing.Size(48, 22)
        Me.ceStartColor.TabIndex = 12
        '
        'ceEndColor
        '
        Me.ceEndColor.EditValue = System.Drawing.Color.Empty
        Me.ceEndColor.Location = New System.Drawing.Point(519, 35)
        Me.ceEndColor.Name = "ceEndColor"
        Me.ceEndColor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ceEndColor.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.ceEndColor.Size = New System.Drawing.Size(48, 22)
        Me.ceEndColor.TabIndex = 13
        '
        'rbPhysical
        '
        Me.rbPhysical.Checked = True
        Me.rbPhysical.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbPhysical.Location = New System.Drawing.Point(232, 2)
        Me.rbPhysical.Name = "rbPhysical"
        Me.rbPhysical.Size = New System.Drawing.Size(128, 24)
        Me.rbPhysical.TabIndex = 14
        Me.rbPhysical.TabStop = True
        Me.rbPhysical.Text = "Physical Settings"
        '
        'rbVirtual
        '
        Me.rbVirtual.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbVirtual.Location = New System.Drawing.Point(232, 46)
        Me.rbVirtual.Name = "rbVirtual"
        Me.rbVirtual.Size = New System.Drawing.Size(128, 24)
        Me.rbVirtual.TabIndex = 15
        Me.rbVirtual.Text = "Virtual Settings"
        '
        'rbPage
        '
        Me.rbPage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbPage.Location = New System.Drawing.Point(232, 90)
        Me.rbPage.Name = "rbPage"
        Me.rbPage.Size = New System.Drawing.Size(128, 24)
        Me.rbPage.TabIndex = 16
        Me.rbPage.Text = "Page FileSettings"
        '
        'rbCpu
        '
        Me.rbCpu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbCpu.Location = New System.Drawing.Point(232, 138)
        Me.rbCpu.Name = "rbCpu"
        Me.rbCpu.TabIndex = 17
        Me.rbCpu.Text = "CPU Settings"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(401, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Start Color"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(401, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "End Color"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(401, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 23)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Background Color"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(401, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 23)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Percent Text Color"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(401, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 23)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Label Text Color"
        '
        'ceBackColor
        '
        Me.ceBackColor.EditValue = System.Drawing.Color.Empty
        Me.ceBackColor.Location = New System.Drawing.Point(519, 63)
        Me.ceBackColor.Name = "ceBackColor"
        Me.ceBackColor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ceBackColor.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.ceBackColor.Size = New System.Drawing.Size(48, 22)
        Me.ceBackColor.TabIndex = 23
        '
        'cePercentText
        '
        Me.cePercentText.EditValue = System.Drawing.Color.Empty
        Me.cePercentText.Location = New System.Drawing.Point(519, 91)
        Me.cePercentText.Name = "cePercentText"
        Me.cePercentText.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cePercentText.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.cePercentText.Size = New System.Drawing.Size(48, 22)
        Me.cePercentText.TabIndex = 24
        '
        'ceLabelColor
        '
        Me.ceLabelColor.EditValue = System.Drawing.Color.Empty
        Me.ceLabelColor.Location = New System.Drawing.Point(519, 119)
        Me.ceLabelColor.Name = "ceLabelColor"
        Me.ceLabelColor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ceLabelColor.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.ceLabelColor.Size = New System.Drawing.Size(48, 22)
        Me.ceLabelColor.TabIndex = 25
        '
        'btnClose
        '
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Location = New System.Drawing.Point(495, 152)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnClose.TabIndex = 26
        Me.btnClose.Text = "Close"
        '
        'SystemMonitorForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(576, 182)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.ceLabelColor)
        Me.Controls.Add(Me.cePercentText)
        Me.Controls.Add(Me.ceBackColor)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbCpu)
        Me.Controls.Add(Me.rbPage)
        Me.Controls.Add(Me.rbVirtual)
        Me.Controls.Add(Me.rbPhysical)
        Me.Controls.Add(Me.ceEndColor)
        Me.Controls.Add(Me.ceStartColor)
        Me.Controls.Add(Me.pbCpu)
        Me.Controls.Add(Me.picCpu)
        Me.Controls.Add(Me.lCpu)
        Me.Controls.Add(Me.pbPageFile)
        Me.Controls.Add(Me.picPageFile)
        Me.Controls.Add(Me.lPage)
        Me.Controls.Add(Me.pbVirtualMem)
        Me.Controls.Add(Me.picVirtualMem)
        Me.Controls.Add(Me.lVirtual)
        Me.Controls.Add(Me.pbPhysicalMem)
        Me.Controls.Add(Me.lPhysical)
        Me.Controls.Add(Me.picTitleBar)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SystemMonitorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CalsaRel BOSS Professional System Monitor"
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        CType(Me.pbPhysicalMem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbVirtualMem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPageFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCpu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceStartColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceEndColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceBackColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cePercentText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceLabelColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents trayMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents cmShowMonitor As System.Windows.Forms.MenuItem
    Friend WithEvents cmUnload As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents tmrAll As System.Windows.Forms.Timer
    Friend WithEvents pbPhysicalMem As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents picTitleBar As System.Windows.Forms.PictureBox
    Friend WithEvents pbVirtualMem As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents picVirtualMem As System.Windows.Forms.PictureBox
    Friend WithEvents pbPageFile As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents picPageFile As System.Windows.Forms.PictureBox
    Friend WithEvents pbCpu As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents picCpu As System.Windows.Forms.PictureBox
    Friend WithEvents PopupMenu As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents mOnTop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mTop As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents lPhysical As System.Windows.Forms.Label
    Friend WithEvents lVirtual As System.Windows.Forms.Label
    Friend WithEvents lPage As System.Windows.Forms.Label
    Friend WithEvents lCpu As System.Windows.Forms.Label
    Friend WithEvents mOptions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ceStartColor As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ceEndColor As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents ceBackColor As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents cePercentText As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents ceLabelColor As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents rbPhysical As System.Windows.Forms.RadioButton
    Friend WithEvents rbVirtual As System.Windows.Forms.RadioButton
    Friend WithEvents rbPage As System.Windows.Forms.RadioButton
    Friend WithEvents rbCpu As System.Windows.Forms.RadioButton
End Class
