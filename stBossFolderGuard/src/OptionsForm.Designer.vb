<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents BarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents mFolders As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mDisplay As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents pnlFolders As System.Windows.Forms.Panel
    Friend WithEvents pnlDisplay As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents colPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSubfolders As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnNew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BarAndDockingController As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents beFolder As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents lvFolders As System.Windows.Forms.ListView
    Friend WithEvents chkSubfolder As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnLog As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnDefaults As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSaveColor As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnClose2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ceList As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents ceTime As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents cePath As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents ceAction As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents chkTime As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkPath As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkAction As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents pnlLog As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkLogging As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnViewLog As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnClearLog As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSaveLog As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnClose3 As DevExpress.XtraEditors.SimpleButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.BarManager = New DevExpress.XtraBars.BarManager
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.mFolders = New DevExpress.XtraBars.BarButtonItem
        Me.mDisplay = New DevExpress.XtraBars.BarButtonItem
        Me.btnLog = New DevExpress.XtraBars.BarButtonItem
        Me.mClose = New DevExpress.XtraBars.BarButtonItem
        Me.BarAndDockingController = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pnlFolders = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lvFolders = New System.Windows.Forms.ListView
        Me.colPath = New System.Windows.Forms.ColumnHeader
        Me.colSubfolders = New System.Windows.Forms.ColumnHeader
        Me.Label3 = New System.Windows.Forms.Label
        Me.beFolder = New DevExpress.XtraEditors.ButtonEdit
        Me.chkSubfolder = New DevExpress.XtraEditors.CheckEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnNew = New DevExpress.XtraEditors.SimpleButton
        Me.btnEdit = New DevExpress.XtraEditors.SimpleButton
        Me.BtnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton
        Me.pnlDisplay = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ceList = New DevExpress.XtraEditors.ColorEdit
        Me.Label8 = New System.Windows.Forms.Label
        Me.ceTime = New DevExpress.XtraEditors.ColorEdit
        Me.chkTime = New DevExpress.XtraEditors.CheckEdit
        Me.Label9 = New System.Windows.Forms.Label
        Me.cePath = New DevExpress.XtraEditors.ColorEdit
        Me.chkPath = New DevExpress.XtraEditors.CheckEdit
        Me.Label10 = New System.Windows.Forms.Label
        Me.ceAction = New DevExpress.XtraEditors.ColorEdit
        Me.chkAction = New DevExpress.XtraEditors.CheckEdit
        Me.btnDefaults = New DevExpress.XtraEditors.SimpleButton
        Me.btnSaveColor = New DevExpress.XtraEditors.SimpleButton
        Me.btnClose2 = New DevExpress.XtraEditors.SimpleButton
        Me.pnlLog = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkLogging = New DevExpress.XtraEditors.CheckEdit
        Me.btnViewLog = New DevExpress.XtraEditors.SimpleButton
        Me.btnClearLog = New DevExpress.XtraEditors.SimpleButton
        Me.btnSaveLog = New DevExpress.XtraEditors.SimpleButton
        Me.btnClose3 = New DevExpress.XtraEditors.SimpleButton
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlFolders.SuspendLayout()
        Me.pnlDisplay.SuspendLayout()
        Me.pnlLog.SuspendLayout()
        Me.SuspendLayout()
        '
        'BarManager
        '
        Me.BarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager.Controller = Me.BarAndDockingController
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.Form = Me
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mFolders, Me.mDisplay, Me.btnLog, Me.mClose})
        Me.BarManager.MaxItemId = 4
        '
        'Bar1
        '
        Me.Bar1.BarName = "Options"
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mFolders), New DevExpress.XtraBars.LinkPersistInfo(Me.mDisplay), New DevExpress.XtraBars.LinkPersistInfo(Me.btnLog), New DevExpress.XtraBars.LinkPersistInfo(Me.mClose, True)})
        Me.Bar1.Text = "Options"
        '
        'mFolders
        '
        Me.mFolders.Caption = "Folders"
        Me.mFolders.Id = 0
        Me.mFolders.Name = "mFolders"
        '
        'mDisplay
        '
        Me.mDisplay.Caption = "Display"
        Me.mDisplay.Id = 1
        Me.mDisplay.Name = "mDisplay"
        '
        'btnLog
        '
        Me.btnLog.Caption = "Logging"
        Me.btnLog.Id = 2
        Me.btnLog.Name = "btnLog"
        '
        'mClose
        '
        Me.mClose.Caption = "Close"
        Me.mClose.Id = 3
        Me.mClose.Name = "mClose"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pnlFolders)
        Me.Panel1.Controls.Add(Me.pnlDisplay)
        Me.Panel1.Controls.Add(Me.pnlLog)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        '
        'pnlFolders
        '
        Me.pnlFolders.Controls.Add(Me.Label1)
        Me.pnlFolders.Controls.Add(Me.Label2)
        Me.pnlFolders.Controls.Add(Me.lvFolders)
        Me.pnlFolders.Controls.Add(Me.Label3)
        Me.pnlFolders.Controls.Add(Me.beFolder)
        Me.pnlFolders.Controls.Add(Me.chkSubfolder)
        Me.pnlFolders.Controls.Add(Me.Label4)
        Me.pnlFolders.Controls.Add(Me.btnNew)
        Me.pnlFolders.Controls.Add(Me.btnEdit)
        Me.pnlFolders.Controls.Add(Me.BtnDelete)
        Me.pnlFolders.Controls.Add(Me.btnClose)
        Me.pnlFolders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFolders.Name = "pnlFolders"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(464, 20)
        Me.Label1.Text = "Watched Folders"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(464, 20)
        Me.Label2.Text = "Folder Guard lists what happens in these folders."
        '
        'lvFolders
        '
        Me.lvFolders.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colPath, Me.colSubfolders})
        Me.lvFolders.FullRowSelect = True
        Me.lvFolders.HideSelection = False
        Me.lvFolders.Location = New System.Drawing.Point(8, 52)
        Me.lvFolders.MultiSelect = False
        Me.lvFolders.Name = "lvFolders"
        Me.lvFolders.Size = New System.Drawing.Size(464, 140)
        Me.lvFolders.View = System.Windows.Forms.View.Details
        '
        'colPath
        '
        Me.colPath.Text = "Folder Path"
        Me.colPath.Width = 360
        '
        'colSubfolders
        '
        Me.colSubfolders.Text = "Subfolders"
        Me.colSubfolders.Width = 80
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 203)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 20)
        Me.Label3.Text = "Folder:"
        '
        'beFolder
        '
        Me.beFolder.Location = New System.Drawing.Point(64, 200)
        Me.beFolder.Name = "beFolder"
        Me.beFolder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.beFolder.Size = New System.Drawing.Size(408, 22)
        '
        'chkSubfolder
        '
        Me.chkSubfolder.Location = New System.Drawing.Point(64, 226)
        Me.chkSubfolder.Name = "chkSubfolder"
        Me.chkSubfolder.Properties.Caption = "Include subfolders"
        Me.chkSubfolder.Size = New System.Drawing.Size(200, 22)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 252)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(464, 20)
        Me.Label4.Text = "Select a folder to edit or delete it, or click New to add one."
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(152, 276)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(75, 26)
        Me.btnNew.Text = "New"
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(233, 276)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 26)
        Me.btnEdit.Tag = "EDIT"
        Me.btnEdit.Text = "Edit"
        '
        'BtnDelete
        '
        Me.BtnDelete.Location = New System.Drawing.Point(314, 276)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(75, 26)
        Me.BtnDelete.Tag = "DELETE"
        Me.BtnDelete.Text = "Delete"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(395, 276)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 26)
        Me.btnClose.Text = "Close"
        '
        'pnlDisplay
        '
        Me.pnlDisplay.Controls.Add(Me.Label5)
        Me.pnlDisplay.Controls.Add(Me.Label6)
        Me.pnlDisplay.Controls.Add(Me.Label7)
        Me.pnlDisplay.Controls.Add(Me.ceList)
        Me.pnlDisplay.Controls.Add(Me.Label8)
        Me.pnlDisplay.Controls.Add(Me.ceTime)
        Me.pnlDisplay.Controls.Add(Me.chkTime)
        Me.pnlDisplay.Controls.Add(Me.Label9)
        Me.pnlDisplay.Controls.Add(Me.cePath)
        Me.pnlDisplay.Controls.Add(Me.chkPath)
        Me.pnlDisplay.Controls.Add(Me.Label10)
        Me.pnlDisplay.Controls.Add(Me.ceAction)
        Me.pnlDisplay.Controls.Add(Me.chkAction)
        Me.pnlDisplay.Controls.Add(Me.btnDefaults)
        Me.pnlDisplay.Controls.Add(Me.btnSaveColor)
        Me.pnlDisplay.Controls.Add(Me.btnClose2)
        Me.pnlDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDisplay.Name = "pnlDisplay"
        Me.pnlDisplay.Visible = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(464, 20)
        Me.Label5.Text = "Display"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(464, 20)
        Me.Label6.Text = "The colours and bold text of the monitor's list."
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 20)
        Me.Label7.Text = "List colour:"
        '
        'ceList
        '
        Me.ceList.Location = New System.Drawing.Point(112, 60)
        Me.ceList.Name = "ceList"
        Me.ceList.Size = New System.Drawing.Size(120, 22)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 93)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 20)
        Me.Label8.Text = "Time colour:"
        '
        'ceTime
        '
        Me.ceTime.Location = New System.Drawing.Point(112, 90)
        Me.ceTime.Name = "ceTime"
        Me.ceTime.Size = New System.Drawing.Size(120, 22)
        '
        'chkTime
        '
        Me.chkTime.Location = New System.Drawing.Point(248, 90)
        Me.chkTime.Name = "chkTime"
        Me.chkTime.Properties.Caption = "Bold"
        Me.chkTime.Size = New System.Drawing.Size(100, 22)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 20)
        Me.Label9.Text = "Path colour:"
        '
        'cePath
        '
        Me.cePath.Location = New System.Drawing.Point(112, 120)
        Me.cePath.Name = "cePath"
        Me.cePath.Size = New System.Drawing.Size(120, 22)
        '
        'chkPath
        '
        Me.chkPath.Location = New System.Drawing.Point(248, 120)
        Me.chkPath.Name = "chkPath"
        Me.chkPath.Properties.Caption = "Bold"
        Me.chkPath.Size = New System.Drawing.Size(100, 22)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 153)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 20)
        Me.Label10.Text = "Action colour:"
        '
        'ceAction
        '
        Me.ceAction.Location = New System.Drawing.Point(112, 150)
        Me.ceAction.Name = "ceAction"
        Me.ceAction.Size = New System.Drawing.Size(120, 22)
        '
        'chkAction
        '
        Me.chkAction.Location = New System.Drawing.Point(248, 150)
        Me.chkAction.Name = "chkAction"
        Me.chkAction.Properties.Caption = "Bold"
        Me.chkAction.Size = New System.Drawing.Size(100, 22)
        '
        'btnDefaults
        '
        Me.btnDefaults.Location = New System.Drawing.Point(233, 276)
        Me.btnDefaults.Name = "btnDefaults"
        Me.btnDefaults.Size = New System.Drawing.Size(75, 26)
        Me.btnDefaults.Text = "Defaults"
        '
        'btnSaveColor
        '
        Me.btnSaveColor.Enabled = False
        Me.btnSaveColor.Location = New System.Drawing.Point(314, 276)
        Me.btnSaveColor.Name = "btnSaveColor"
        Me.btnSaveColor.Size = New System.Drawing.Size(75, 26)
        Me.btnSaveColor.Text = "Save"
        '
        'btnClose2
        '
        Me.btnClose2.Location = New System.Drawing.Point(395, 276)
        Me.btnClose2.Name = "btnClose2"
        Me.btnClose2.Size = New System.Drawing.Size(75, 26)
        Me.btnClose2.Text = "Close"
        '
        'pnlLog
        '
        Me.pnlLog.Controls.Add(Me.Label11)
        Me.pnlLog.Controls.Add(Me.Label12)
        Me.pnlLog.Controls.Add(Me.chkLogging)
        Me.pnlLog.Controls.Add(Me.btnViewLog)
        Me.pnlLog.Controls.Add(Me.btnClearLog)
        Me.pnlLog.Controls.Add(Me.btnSaveLog)
        Me.pnlLog.Controls.Add(Me.btnClose3)
        Me.pnlLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLog.Name = "pnlLog"
        Me.pnlLog.Visible = False
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(8, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(464, 20)
        Me.Label11.Text = "Logging"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(464, 20)
        Me.Label12.Text = "Folder Guard can keep a log of the events it lists."
        '
        'chkLogging
        '
        Me.chkLogging.Location = New System.Drawing.Point(8, 60)
        Me.chkLogging.Name = "chkLogging"
        Me.chkLogging.Properties.Caption = "Enable logging"
        Me.chkLogging.Size = New System.Drawing.Size(200, 22)
        '
        'btnViewLog
        '
        Me.btnViewLog.Location = New System.Drawing.Point(152, 276)
        Me.btnViewLog.Name = "btnViewLog"
        Me.btnViewLog.Size = New System.Drawing.Size(75, 26)
        Me.btnViewLog.Text = "View Log"
        '
        'btnClearLog
        '
        Me.btnClearLog.Location = New System.Drawing.Point(233, 276)
        Me.btnClearLog.Name = "btnClearLog"
        Me.btnClearLog.Size = New System.Drawing.Size(75, 26)
        Me.btnClearLog.Text = "Clear Log"
        '
        'btnSaveLog
        '
        Me.btnSaveLog.Enabled = False
        Me.btnSaveLog.Location = New System.Drawing.Point(314, 276)
        Me.btnSaveLog.Name = "btnSaveLog"
        Me.btnSaveLog.Size = New System.Drawing.Size(75, 26)
        Me.btnSaveLog.Text = "Save"
        '
        'btnClose3
        '
        Me.btnClose3.Location = New System.Drawing.Point(395, 276)
        Me.btnClose3.Name = "btnClose3"
        Me.btnClose3.Size = New System.Drawing.Size(75, 26)
        Me.btnClose3.Text = "Close"
        '
        'OptionsForm
        '
        Me.ClientSize = New System.Drawing.Size(480, 340)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CalsaRel BOSS Professional - Folder Guard Options"
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.pnlFolders.ResumeLayout(False)
        Me.pnlDisplay.ResumeLayout(False)
        Me.pnlLog.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
