Partial Public Class TorjanPortEditor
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
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents BarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lvNames As System.Windows.Forms.ListView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnNew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents meInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents sePort As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents pnlAddNew As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lnkAddPort As System.Windows.Forms.LinkLabel
    Friend WithEvents colTrojan As System.Windows.Forms.ColumnHeader
    Friend WithEvents colId As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TorjanPortEditor))
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.BarManager = New DevExpress.XtraBars.BarManager
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lvNames = New System.Windows.Forms.ListView
        Me.colTrojan = New System.Windows.Forms.ColumnHeader
        Me.colId = New System.Windows.Forms.ColumnHeader
        Me.Label3 = New System.Windows.Forms.Label
        Me.tName = New DevExpress.XtraEditors.TextEdit
        Me.btnNew = New DevExpress.XtraEditors.SimpleButton
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.meInfo = New System.Windows.Forms.RichTextBox
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.sePort = New DevExpress.XtraEditors.SpinEdit
        Me.pnlAddNew = New System.Windows.Forms.Panel
        Me.lnkAddPort = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sePort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddNew.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTipController
        '
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style")
        '
        'BarManager
        '
        Me.BarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.Form = Me
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarSubItem1})
        Me.BarManager.MainMenu = Me.Bar1
        Me.BarManager.MaxItemId = 1
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem1)})
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 1"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "New"
        Me.BarSubItem1.Id = 0
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(456, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = " Existing Trojan Ports"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(16, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(456, 23)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = " Associated Trojans for Selected Port"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvNames
        '
        Me.lvNames.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvNames.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colTrojan, Me.colId})
        Me.lvNames.FullRowSelect = True
        Me.lvNames.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvNames.HideSelection = False
        Me.lvNames.Location = New System.Drawing.Point(16, 129)
        Me.lvNames.Name = "lvNames"
        Me.lvNames.Size = New System.Drawing.Size(456, 168)
        Me.lvNames.TabIndex = 7
        Me.lvNames.View = System.Windows.Forms.View.Details
        '
        'colTrojan
        '
        Me.colTrojan.Text = "Name"
        Me.colTrojan.Width = 438
        '
        'colId
        '
        Me.colId.Text = ""
        Me.colId.Width = 0
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 305)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Trojan Name:"
        '
        'tName
        '
        Me.tName.EditValue = ""
        Me.tName.Location = New System.Drawing.Point(104, 305)
        Me.tName.Name = "tName"
        Me.tName.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.tName.Size = New System.Drawing.Size(216, 22)
        Me.tName.TabIndex = 9
        '
        'btnNew
        '
        Me.btnNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNew.Location = New System.Drawing.Point(328, 305)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(64, 23)
        Me.btnNew.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnNew.TabIndex = 10
        Me.btnNew.Tag = "NEW"
        Me.btnNew.Text = "New"
        '
        'btnDelete
        '
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(395, 305)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(64, 23)
        Me.btnDelete.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnDelete.TabIndex = 11
        Me.btnDelete.Tag = ""
        Me.btnDelete.Text = "Delete"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(16, 337)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(456, 23)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = " Information for Selected Trojan Name"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'meInfo
        '
        Me.meInfo.Location = New System.Drawing.Point(16, 361)
        Me.meInfo.Name = "meInfo"
        Me.meInfo.Size = New System.Drawing.Size(456, 128)
        Me.meInfo.TabIndex = 13
        Me.meInfo.Text = ""
        '
        'btnSave
        '
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(376, 497)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 23)
        Me.btnSave.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnSave.TabIndex = 16
        Me.btnSave.Tag = "SAVE"
        Me.btnSave.Text = "Save Info"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 23)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Select Port #:"
        '
        'sePort
        '
        Me.sePort.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sePort.Location = New System.Drawing.Point(128, 64)
        Me.sePort.Name = "sePort"
        Me.sePort.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.sePort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.sePort.Properties.MaxValue = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.sePort.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.sePort.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.SystemColors.ControlDark)
        Me.sePort.Properties.UseCtrlIncrement = False
        Me.sePort.Size = New System.Drawing.Size(75, 22)
        Me.sePort.TabIndex = 18
        '
        'pnlAddNew
        '
        Me.pnlAddNew.BackColor = System.Drawing.Color.LightYellow
        Me.pnlAddNew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAddNew.Controls.Add(Me.lnkAddPort)
        Me.pnlAddNew.Controls.Add(Me.Label5)
        Me.pnlAddNew.Location = New System.Drawing.Point(208, 59)
        Me.pnlAddNew.Name = "pnlAddNew"
        Me.pnlAddNew.Size = New System.Drawing.Size(264, 32)
        Me.pnlAddNew.TabIndex = 19
        Me.pnlAddNew.Visible = False
        '
        'lnkAddPort
        '
        Me.lnkAddPort.Location = New System.Drawing.Point(144, 6)
        Me.lnkAddPort.Name = "lnkAddPort"
        Me.lnkAddPort.TabIndex = 1
        Me.lnkAddPort.TabStop = True
        Me.lnkAddPort.Text = "Add New Port"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 23)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Port does not exist."
        '
        'TorjanPortEditor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(490, 528)
        Me.Controls.Add(Me.pnlAddNew)
        Me.Controls.Add(Me.sePort)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.meInfo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.tName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lvNames)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "TorjanPortEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Trojan Port Editor"
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sePort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddNew.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
