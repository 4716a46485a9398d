<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TweakEditorForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents BarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents cboSectionName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboPageName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lvTitle As System.Windows.Forms.ListView
    Friend WithEvents colID As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents teTitle As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents meInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSaveItem As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEditItem As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnNew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents mNewItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mNewSection As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mNewPage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mEditItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mEditSection As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mEditPage As DevExpress.XtraBars.BarButtonItem
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TweakEditorForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.BarManager = New DevExpress.XtraBars.BarManager
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.mNewItem = New DevExpress.XtraBars.BarSubItem
        Me.mNewSection = New DevExpress.XtraBars.BarButtonItem
        Me.mNewPage = New DevExpress.XtraBars.BarButtonItem
        Me.mEditItem = New DevExpress.XtraBars.BarSubItem
        Me.mEditSection = New DevExpress.XtraBars.BarButtonItem
        Me.mEditPage = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.cboSectionName = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cboPageName = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.lvTitle = New System.Windows.Forms.ListView
        Me.colID = New System.Windows.Forms.ColumnHeader
        Me.colTitle = New System.Windows.Forms.ColumnHeader
        Me.Label10 = New System.Windows.Forms.Label
        Me.teTitle = New DevExpress.XtraEditors.TextEdit
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.meInfo = New System.Windows.Forms.RichTextBox
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton
        Me.btnSaveItem = New DevExpress.XtraEditors.SimpleButton
        Me.btnEditItem = New DevExpress.XtraEditors.SimpleButton
        Me.btnNew = New DevExpress.XtraEditors.SimpleButton
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSectionName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPageName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teTitle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tweak Section"
        '
        'BarManager
        '
        Me.BarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.Form = Me
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mNewItem, Me.mNewSection, Me.mNewPage, Me.mEditItem, Me.mEditSection, Me.mEditPage})
        Me.BarManager.MainMenu = Me.Bar1
        Me.BarManager.MaxItemId = 6
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mNewItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mEditItem)})
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 1"
        '
        'mNewItem
        '
        Me.mNewItem.Caption = "New"
        Me.mNewItem.Id = 0
        Me.mNewItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mNewSection), New DevExpress.XtraBars.LinkPersistInfo(Me.mNewPage)})
        Me.mNewItem.Name = "mNewItem"
        '
        'mNewSection
        '
        Me.mNewSection.Caption = "New Tweak Section"
        Me.mNewSection.Id = 1
        Me.mNewSection.Name = "mNewSection"
        '
        'mNewPage
        '
        Me.mNewPage.Caption = "New Page"
        Me.mNewPage.Id = 2
        Me.mNewPage.Name = "mNewPage"
        '
        'mEditItem
        '
        Me.mEditItem.Caption = "Edit"
        Me.mEditItem.Id = 3
        Me.mEditItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mEditSection), New DevExpress.XtraBars.LinkPersistInfo(Me.mEditPage)})
        Me.mEditItem.Name = "mEditItem"
        Me.mEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mEditSection
        '
        Me.mEditSection.Caption = "Edit Tweak Section Name"
        Me.mEditSection.Id = 4
        Me.mEditSection.Name = "mEditSection"
        '
        'mEditPage
        '
        Me.mEditPage.Caption = "Edit Page Name"
        Me.mEditPage.Id = 5
        Me.mEditPage.Name = "mEditPage"
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(1023, DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'cboSectionName
        '
        Me.cboSectionName.EditValue = ""
        Me.cboSectionName.Location = New System.Drawing.Point(111, 28)
        Me.cboSectionName.Name = "cboSectionName"
        Me.cboSectionName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cboSectionName.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(1, DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.WindowText)
        Me.cboSectionName.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(35, DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.SystemColors.ControlDark)
        Me.cboSectionName.Size = New System.Drawing.Size(209, 22)
        Me.cboSectionName.TabIndex = 5
        '
        'cboPageName
        '
        Me.cboPageName.EditValue = ""
        Me.cboPageName.Location = New System.Drawing.Point(424, 28)
        Me.cboPageName.Name = "cboPageName"
        Me.cboPageName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cboPageName.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(1, DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.WindowText)
        Me.cboPageName.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(35, DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.SystemColors.ControlDark)
        Me.cboPageName.Size = New System.Drawing.Size(209, 22)
        Me.cboPageName.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(344, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Page Name"
        '
        'lvTitle
        '
        Me.lvTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvTitle.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colID, Me.colTitle})
        Me.lvTitle.FullRowSelect = True
        Me.lvTitle.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvTitle.Location = New System.Drawing.Point(111, 62)
        Me.lvTitle.Name = "lvTitle"
        Me.lvTitle.Size = New System.Drawing.Size(521, 168)
        Me.lvTitle.TabIndex = 24
        Me.lvTitle.View = System.Windows.Forms.View.Details
        '
        'colID
        '
        Me.colID.Text = "ID"
        '
        'colTitle
        '
        Me.colTitle.Text = "Title"
        Me.colTitle.Width = 431
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 24)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Item List:"
        '
        'teTitle
        '
        Me.teTitle.EditValue = ""
        Me.teTitle.Location = New System.Drawing.Point(72, 270)
        Me.teTitle.Name = "teTitle"
        Me.teTitle.Properties.Enabled = False
        Me.teTitle.Properties.MaxLength = 125
        Me.teTitle.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(1, DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teTitle.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(35, DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.SystemColors.ControlDark)
        Me.teTitle.Size = New System.Drawing.Size(560, 22)
        Me.teTitle.TabIndex = 29
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 270)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 23)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Title"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 302)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 23)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Info"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(112, 254)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(520, 3)
        Me.Label3.TabIndex = 26
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 246)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 23)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Item Information"
        '
        'meInfo
        '
        Me.meInfo.Location = New System.Drawing.Point(72, 302)
        Me.meInfo.Name = "meInfo"
        Me.meInfo.Size = New System.Drawing.Size(560, 232)
        Me.meInfo.TabIndex = 30
        Me.meInfo.Text = ""
        '
        'btnExit
        '
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.Location = New System.Drawing.Point(544, 548)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(88, 23)
        Me.btnExit.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(1, DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnExit.TabIndex = 34
        Me.btnExit.Text = "Exit"
        '
        'btnSaveItem
        '
        Me.btnSaveItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSaveItem.Enabled = False
        Me.btnSaveItem.Location = New System.Drawing.Point(448, 548)
        Me.btnSaveItem.Name = "btnSaveItem"
        Me.btnSaveItem.Size = New System.Drawing.Size(88, 23)
        Me.btnSaveItem.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(1, DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnSaveItem.TabIndex = 33
        Me.btnSaveItem.Text = "Save Item"
        '
        'btnEditItem
        '
        Me.btnEditItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEditItem.Enabled = False
        Me.btnEditItem.Location = New System.Drawing.Point(352, 548)
        Me.btnEditItem.Name = "btnEditItem"
        Me.btnEditItem.Size = New System.Drawing.Size(88, 23)
        Me.btnEditItem.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(1, DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnEditItem.TabIndex = 32
        Me.btnEditItem.Text = "Edit Item"
        '
        'btnNew
        '
        Me.btnNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNew.Location = New System.Drawing.Point(256, 548)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(88, 23)
        Me.btnNew.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(1, DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnNew.TabIndex = 31
        Me.btnNew.Text = "New Item"
        '
        'TweakEditorForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(648, 582)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSaveItem)
        Me.Controls.Add(Me.btnEditItem)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.meInfo)
        Me.Controls.Add(Me.teTitle)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lvTitle)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboPageName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboSectionName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "TweakEditorForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tweak Information Editor"
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSectionName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPageName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teTitle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
