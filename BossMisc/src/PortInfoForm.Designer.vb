Partial Class PortInfoForm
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
    Friend WithEvents pnlAddNew As System.Windows.Forms.Panel
    Friend WithEvents lnkAddPort As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents sePort As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnNew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lvNames As System.Windows.Forms.ListView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents colDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents colProtocol As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkTcp As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkUdp As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tKeyword As DevExpress.XtraEditors.TextEdit
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PortInfoForm))
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pnlAddNew = New System.Windows.Forms.Panel
        Me.lnkAddPort = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.sePort = New DevExpress.XtraEditors.SpinEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.btnNew = New DevExpress.XtraEditors.SimpleButton
        Me.tName = New DevExpress.XtraEditors.TextEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.lvNames = New System.Windows.Forms.ListView
        Me.colDescription = New System.Windows.Forms.ColumnHeader
        Me.colProtocol = New System.Windows.Forms.ColumnHeader
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkTcp = New DevExpress.XtraEditors.CheckEdit
        Me.chkUdp = New DevExpress.XtraEditors.CheckEdit
        Me.Label4 = New System.Windows.Forms.Label
        Me.tKeyword = New DevExpress.XtraEditors.TextEdit
        Me.pnlAddNew.SuspendLayout()
        CType(Me.sePort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTcp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkUdp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tKeyword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTipController
        '
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style")
        '
        'pnlAddNew
        '
        Me.pnlAddNew.BackColor = System.Drawing.Color.LightYellow
        Me.pnlAddNew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAddNew.Controls.Add(Me.lnkAddPort)
        Me.pnlAddNew.Controls.Add(Me.Label5)
        Me.pnlAddNew.Location = New System.Drawing.Point(202, 32)
        Me.pnlAddNew.Name = "pnlAddNew"
        Me.pnlAddNew.Size = New System.Drawing.Size(264, 32)
        Me.pnlAddNew.TabIndex = 23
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
        'sePort
        '
        Me.sePort.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.sePort.Location = New System.Drawing.Point(122, 38)
        Me.sePort.Name = "sePort"
        Me.sePort.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.sePort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.sePort.Properties.MaxValue = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.sePort.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.UseFont, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.sePort.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.UseFont Or DevExpress.Utils.StyleOptions.UseForeColor Or DevExpress.Utils.StyleOptions.UseBackColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.SystemColors.ControlDark)
        Me.sePort.Properties.UseCtrlIncrement = False
        Me.sePort.Size = New System.Drawing.Size(75, 22)
        Me.sePort.TabIndex = 22
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(18, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 23)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Select Port #:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(10, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(592, 23)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = " Available Ports"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDelete
        '
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(540, 299)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(64, 23)
        Me.btnDelete.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.UseFont, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnDelete.TabIndex = 29
        Me.btnDelete.Tag = ""
        Me.btnDelete.Text = "Delete"
        '
        'btnNew
        '
        Me.btnNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNew.Enabled = False
        Me.btnNew.Location = New System.Drawing.Point(472, 299)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(64, 23)
        Me.btnNew.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.UseFont, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnNew.TabIndex = 28
        Me.btnNew.Tag = "NEW"
        Me.btnNew.Text = "New"
        '
        'tName
        '
        Me.tName.EditValue = ""
        Me.tName.Location = New System.Drawing.Point(48, 272)
        Me.tName.Name = "tName"
        Me.tName.Properties.MaxLength = 125
        Me.tName.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.UseFont, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.tName.Size = New System.Drawing.Size(552, 22)
        Me.tName.TabIndex = 27
        Me.tName.ToolTip = "This is the User Description fiels (125 max characters)"
        Me.tName.ToolTipController = Me.ToolTipController
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 272)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 23)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "User:"
        '
        'lvNames
        '
        Me.lvNames.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvNames.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDescription, Me.colProtocol})
        Me.lvNames.FullRowSelect = True
        Me.lvNames.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvNames.HideSelection = False
        Me.lvNames.Location = New System.Drawing.Point(10, 96)
        Me.lvNames.Name = "lvNames"
        Me.lvNames.Size = New System.Drawing.Size(592, 168)
        Me.lvNames.TabIndex = 25
        Me.lvNames.View = System.Windows.Forms.View.Details
        '
        'colDescription
        '
        Me.colDescription.Text = "User Description"
        Me.colDescription.Width = 504
        '
        'colProtocol
        '
        Me.colProtocol.Text = "Protocol"
        Me.colProtocol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colProtocol.Width = 65
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(10, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(592, 23)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = " Known Users of Selected Port"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkTcp
        '
        Me.chkTcp.Location = New System.Drawing.Point(88, 296)
        Me.chkTcp.Name = "chkTcp"
        Me.chkTcp.Properties.Caption = "TCP"
        Me.chkTcp.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.UseFont, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.chkTcp.Size = New System.Drawing.Size(56, 22)
        Me.chkTcp.TabIndex = 30
        '
        'chkUdp
        '
        Me.chkUdp.Location = New System.Drawing.Point(144, 296)
        Me.chkUdp.Name = "chkUdp"
        Me.chkUdp.Properties.Caption = "UDP"
        Me.chkUdp.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.UseFont, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.chkUdp.Size = New System.Drawing.Size(56, 22)
        Me.chkUdp.TabIndex = 31
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(208, 299)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 23)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Keyword:"
        '
        'tKeyword
        '
        Me.tKeyword.EditValue = ""
        Me.tKeyword.Location = New System.Drawing.Point(272, 299)
        Me.tKeyword.Name = "tKeyword"
        Me.tKeyword.Properties.MaxLength = 80
        Me.tKeyword.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.UseFont, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.tKeyword.Size = New System.Drawing.Size(192, 22)
        Me.tKeyword.TabIndex = 33
        Me.tKeyword.ToolTip = "Single keyword field (80 max charaters)"
        Me.tKeyword.ToolTipController = Me.ToolTipController
        '
        'PortInfoForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(616, 334)
        Me.Controls.Add(Me.tKeyword)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkUdp)
        Me.Controls.Add(Me.chkTcp)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.tName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lvNames)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pnlAddNew)
        Me.Controls.Add(Me.sePort)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "PortInfoForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Port Information Editor"
        Me.pnlAddNew.ResumeLayout(False)
        CType(Me.sePort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTcp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUdp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tKeyword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
