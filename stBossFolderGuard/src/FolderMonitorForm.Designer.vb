Partial Class FolderMonitorForm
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
    Friend WithEvents mTrayMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents mShowMonitor As System.Windows.Forms.MenuItem
    Friend WithEvents mOptions As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mUnload As System.Windows.Forms.MenuItem
    Friend WithEvents BarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents pmMain As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mViewLog As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mClearLog As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mShowOptions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mUnloadMonitor As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mAlwayOnTop As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents lvActions As System.Windows.Forms.ListView
    Friend WithEvents colDisplayPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDisplayAction As System.Windows.Forms.ColumnHeader
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents colTime As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FolderMonitorForm))
        Me.mTrayMenu = New System.Windows.Forms.ContextMenu
        Me.mShowMonitor = New System.Windows.Forms.MenuItem
        Me.mOptions = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mUnload = New System.Windows.Forms.MenuItem
        Me.picTitle = New System.Windows.Forms.PictureBox
        Me.BarManager = New DevExpress.XtraBars.BarManager
        Me.pmMain = New DevExpress.XtraBars.PopupMenu
        Me.mAlwayOnTop = New DevExpress.XtraBars.BarCheckItem
        Me.mViewLog = New DevExpress.XtraBars.BarButtonItem
        Me.mClearLog = New DevExpress.XtraBars.BarButtonItem
        Me.mShowOptions = New DevExpress.XtraBars.BarButtonItem
        Me.mUnloadMonitor = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem
        Me.lvActions = New System.Windows.Forms.ListView
        Me.colDisplayPath = New System.Windows.Forms.ColumnHeader
        Me.colDisplayAction = New System.Windows.Forms.ColumnHeader
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.colTime = New System.Windows.Forms.ColumnHeader
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mTrayMenu
        '
        Me.mTrayMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mShowMonitor, Me.mOptions, Me.MenuItem3, Me.mUnload})
        '
        'mShowMonitor
        '
        Me.mShowMonitor.Index = 0
        Me.mShowMonitor.Text = "Show Monitor"
        '
        'mOptions
        '
        Me.mOptions.Index = 1
        Me.mOptions.Text = "Options"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'mUnload
        '
        Me.mUnload.Index = 3
        Me.mUnload.Text = "Unload Monitor"
        '
        'picTitle
        '
        Me.picTitle.Image = CType(resources.GetObject("picTitle.Image"), System.Drawing.Image)
        Me.picTitle.Location = New System.Drawing.Point(1, 3)
        Me.picTitle.Name = "picTitle"
        Me.BarManager.SetPopupContextMenu(Me.picTitle, Me.pmMain)
        Me.picTitle.Size = New System.Drawing.Size(32, 32)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTitle.TabIndex = 0
        Me.picTitle.TabStop = False
        '
        'BarManager
        '
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.Form = Me
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.mViewLog, Me.mClearLog, Me.mShowOptions, Me.mUnloadMonitor, Me.mAlwayOnTop})
        Me.BarManager.MaxItemId = 6
        '
        'pmMain
        '
        Me.pmMain.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mAlwayOnTop), New DevExpress.XtraBars.LinkPersistInfo(Me.mViewLog, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mClearLog), New DevExpress.XtraBars.LinkPersistInfo(Me.mShowOptions, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mUnloadMonitor, True)})
        Me.pmMain.Manager = Me.BarManager
        Me.pmMain.Name = "pmMain"
        '
        'mAlwayOnTop
        '
        Me.mAlwayOnTop.Caption = "Always On Top"
        Me.mAlwayOnTop.Id = 5
        Me.mAlwayOnTop.Name = "mAlwayOnTop"
        '
        'mViewLog
        '
        Me.mViewLog.Caption = "View Log"
        Me.mViewLog.Id = 1
        Me.mViewLog.Name = "mViewLog"
        '
        'mClearLog
        '
        Me.mClearLog.Caption = "Clear Log"
        Me.mClearLog.Id = 2
        Me.mClearLog.Name = "mClearLog"
        '
        'mShowOptions
        '
        Me.mShowOptions.Caption = "Options"
        Me.mShowOptions.Id = 3
        Me.mShowOptions.Name = "mShowOptions"
        '
        'mUnloadMonitor
        '
        Me.mUnloadMonitor.Caption = "Unload Monitor"
        Me.mUnloadMonitor.Id = 4
        Me.mUnloadMonitor.Name = "mUnloadMonitor"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Always on top"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'lvActions
        '
        Me.lvActions.BackColor = System.Drawing.SystemColors.Control
        Me.lvActions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvActions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colTime, Me.colDisplayPath, Me.colDisplayAction})
        Me.lvActions.FullRowSelect = True
        Me.lvActions.Location = New System.Drawing.Point(40, 8)
        Me.lvActions.Name = "lvActions"
        Me.lvActions.Size = New System.Drawing.Size(528, 200)
        Me.lvActions.TabIndex = 5
        Me.lvActions.View = System.Windows.Forms.View.Details
        '
        'colDisplayPath
        '
        Me.colDisplayPath.Text = "Folder Path"
        Me.colDisplayPath.Width = 322
        '
        'colDisplayAction
        '
        Me.colDisplayAction.Text = "Action"
        Me.colDisplayAction.Width = 109
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.All, True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'colTime
        '
        Me.colTime.Text = "Time"
        Me.colTime.Width = 78
        '
        'FolderMonitorForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(576, 216)
        Me.Controls.Add(Me.lvActions)
        Me.Controls.Add(Me.picTitle)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FolderMonitorForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FolderMonitorForm"
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
