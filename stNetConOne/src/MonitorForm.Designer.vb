Partial Class MonitorForm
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents trayMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents mUnload As System.Windows.Forms.MenuItem
    Friend WithEvents mShowMonitor As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents BarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents PopupMenu As DevExpress.XtraBars.PopupMenu
    Friend WithEvents colComputer As System.Windows.Forms.ColumnHeader
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents colShare As System.Windows.Forms.ColumnHeader
    Friend WithEvents colUser As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvCon As System.Windows.Forms.ListView
    Friend WithEvents mUnloadMonitor As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents chkOnTop As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents seRefresh As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents mOnTop As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents mViewLog As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mClearLog As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mOptions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents chkLogging As DevExpress.XtraEditors.CheckEdit
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MonitorForm))
        Me.trayMenu = New System.Windows.Forms.ContextMenu
        Me.mShowMonitor = New System.Windows.Forms.MenuItem
        Me.mUnload = New System.Windows.Forms.MenuItem
        Me.BarManager = New DevExpress.XtraBars.BarManager
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.mOnTop = New DevExpress.XtraBars.BarCheckItem
        Me.mOptions = New DevExpress.XtraBars.BarButtonItem
        Me.mUnloadMonitor = New DevExpress.XtraBars.BarButtonItem
        Me.mViewLog = New DevExpress.XtraBars.BarButtonItem
        Me.mClearLog = New DevExpress.XtraBars.BarButtonItem
        Me.picTitle = New System.Windows.Forms.PictureBox
        Me.PopupMenu = New DevExpress.XtraBars.PopupMenu
        Me.lvCon = New System.Windows.Forms.ListView
        Me.colComputer = New System.Windows.Forms.ColumnHeader
        Me.colShare = New System.Windows.Forms.ColumnHeader
        Me.colUser = New System.Windows.Forms.ColumnHeader
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.chkOnTop = New DevExpress.XtraEditors.CheckEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.seRefresh = New DevExpress.XtraEditors.SpinEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkLogging = New DevExpress.XtraEditors.CheckEdit
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOnTop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seRefresh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkLogging.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'trayMenu
        '
        Me.trayMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mShowMonitor, Me.mUnload})
        '
        'mShowMonitor
        '
        Me.mShowMonitor.Index = 0
        Me.mShowMonitor.Text = "Show Monitor"
        '
        'mUnload
        '
        Me.mUnload.Index = 1
        Me.mUnload.Text = "Unload Connection Monitor"
        '
        'BarManager
        '
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.Form = Me
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mOnTop, Me.mOptions, Me.mUnloadMonitor, Me.mViewLog, Me.mClearLog})
        Me.BarManager.MaxItemId = 5
        '
        'mOnTop
        '
        Me.mOnTop.Caption = "Always On Top"
        Me.mOnTop.Id = 0
        Me.mOnTop.Name = "mOnTop"
        '
        'mOptions
        '
        Me.mOptions.Caption = "Options"
        Me.mOptions.Id = 1
        Me.mOptions.Name = "mOptions"
        '
        'mUnloadMonitor
        '
        Me.mUnloadMonitor.Caption = "Unload Monitor"
        Me.mUnloadMonitor.Id = 2
        Me.mUnloadMonitor.Name = "mUnloadMonitor"
        '
        'mViewLog
        '
        Me.mViewLog.Caption = "View Log"
        Me.mViewLog.Id = 3
        Me.mViewLog.Name = "mViewLog"
        '
        'mClearLog
        '
        Me.mClearLog.Caption = "Clear Log"
        Me.mClearLog.Id = 4
        Me.mClearLog.Name = "mClearLog"
        '
        'picTitle
        '
        Me.picTitle.BackColor = System.Drawing.SystemColors.Control
        Me.picTitle.Image = CType(resources.GetObject("picTitle.Image"), System.Drawing.Image)
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.BarManager.SetPopupContextMenu(Me.picTitle, Me.PopupMenu)
        Me.picTitle.Size = New System.Drawing.Size(32, 32)
        Me.picTitle.TabIndex = 4
        Me.picTitle.TabStop = False
        '
        'PopupMenu
        '
        Me.PopupMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mOnTop), New DevExpress.XtraBars.LinkPersistInfo(Me.mViewLog, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mClearLog), New DevExpress.XtraBars.LinkPersistInfo(Me.mOptions, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mUnloadMonitor, True)})
        Me.PopupMenu.Manager = Me.BarManager
        Me.PopupMenu.Name = "PopupMenu"
        '
        'lvCon
        '
        Me.lvCon.BackColor = System.Drawing.SystemColors.Control
        Me.lvCon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvCon.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colComputer, Me.colShare, Me.colUser})
        Me.lvCon.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvCon.Location = New System.Drawing.Point(32, 0)
        Me.lvCon.Name = "lvCon"
        Me.lvCon.Size = New System.Drawing.Size(425, baseHeight)
        Me.lvCon.TabIndex = 5
        Me.lvCon.View = System.Windows.Forms.View.Details
        '
        'colComputer
        '
        Me.colComputer.Text = "Connection From"
        Me.colComputer.Width = 165
        '
        'colShare
        '
        Me.colShare.Text = "Connection Through"
        Me.colShare.Width = 138
        '
        'colUser
        '
        Me.colUser.Text = "Connection By"
        Me.colUser.Width = 103
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseDrawEndEllipsis Or DevExpress.Utils.StyleOptions.UseDrawFocusRect Or DevExpress.Utils.StyleOptions.UseFont Or DevExpress.Utils.StyleOptions.UseForeColor Or DevExpress.Utils.StyleOptions.UseHorzAlignment Or DevExpress.Utils.StyleOptions.UseImage Or DevExpress.Utils.StyleOptions.UseWordWrap Or DevExpress.Utils.StyleOptions.UseVertAlignment, True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'chkOnTop
        '
        Me.chkOnTop.Location = New System.Drawing.Point(40, 144)
        Me.chkOnTop.Name = "chkOnTop"
        Me.chkOnTop.Properties.Caption = "Always On Top"
        Me.chkOnTop.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.chkOnTop.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlDark)
        Me.chkOnTop.Size = New System.Drawing.Size(120, 22)
        Me.chkOnTop.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(178, 147)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Refresh every"
        '
        'seRefresh
        '
        Me.seRefresh.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seRefresh.Location = New System.Drawing.Point(266, 144)
        Me.seRefresh.Name = "seRefresh"
        Me.seRefresh.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.seRefresh.Properties.MaxValue = New Decimal(New Integer() {60, 0, 0, 0})
        Me.seRefresh.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seRefresh.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.WindowText)
        Me.seRefresh.Properties.UseCtrlIncrement = False
        Me.seRefresh.Size = New System.Drawing.Size(48, 22)
        Me.seRefresh.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(322, 147)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "second(s)"
        '
        'chkLogging
        '
        Me.chkLogging.Location = New System.Drawing.Point(40, 168)
        Me.chkLogging.Name = "chkLogging"
        Me.chkLogging.Properties.Caption = "Enable logging"
        Me.chkLogging.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.chkLogging.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlDark)
        Me.chkLogging.Size = New System.Drawing.Size(120, 22)
        Me.chkLogging.TabIndex = 10
        '
        'btnClose
        '
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Location = New System.Drawing.Point(384, 168)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "Close"
        '
        'MonitorForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(464, optionHeight)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.chkLogging)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.seRefresh)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkOnTop)
        Me.Controls.Add(Me.lvCon)
        Me.Controls.Add(Me.picTitle)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MonitorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Monitor"
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOnTop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seRefresh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkLogging.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
