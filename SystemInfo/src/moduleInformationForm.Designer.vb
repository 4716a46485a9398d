<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class moduleInformationForm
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
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tModComments As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tModCopyright As System.Windows.Forms.TextBox
    Friend WithEvents lModProductVersion As System.Windows.Forms.Label
    Friend WithEvents lModDebugVersion As System.Windows.Forms.Label
    Friend WithEvents lModInternalName As System.Windows.Forms.Label
    Friend WithEvents lModCompany As System.Windows.Forms.Label
    Friend WithEvents lModVersion As System.Windows.Forms.Label
    Friend WithEvents lModOriginalName As System.Windows.Forms.Label
    Friend WithEvents lModFileName As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents pnlButtonBar As System.Windows.Forms.Panel
    Friend WithEvents btnExport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cbExport As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(moduleInformationForm))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton
        Me.tModComments = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.tModCopyright = New System.Windows.Forms.TextBox
        Me.lModProductVersion = New System.Windows.Forms.Label
        Me.lModDebugVersion = New System.Windows.Forms.Label
        Me.lModInternalName = New System.Windows.Forms.Label
        Me.lModCompany = New System.Windows.Forms.Label
        Me.lModVersion = New System.Windows.Forms.Label
        Me.lModOriginalName = New System.Windows.Forms.Label
        Me.lModFileName = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.pnlButtonBar = New System.Windows.Forms.Panel
        Me.btnExport = New DevExpress.XtraEditors.SimpleButton
        Me.cbExport = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.pnlButtonBar.SuspendLayout()
        CType(Me.cbExport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(530, 64)
        Me.Panel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.Location = New System.Drawing.Point(440, 443)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnClose.TabIndex = 36
        Me.btnClose.Text = "Close"
        '
        'tModComments
        '
        Me.tModComments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tModComments.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tModComments.Location = New System.Drawing.Point(112, 376)
        Me.tModComments.Multiline = True
        Me.tModComments.Name = "tModComments"
        Me.tModComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tModComments.Size = New System.Drawing.Size(408, 56)
        Me.tModComments.TabIndex = 35
        Me.tModComments.TabStop = False
        Me.tModComments.Text = ""
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 379)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Comments:"
        '
        'tModCopyright
        '
        Me.tModCopyright.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tModCopyright.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tModCopyright.Location = New System.Drawing.Point(112, 320)
        Me.tModCopyright.Multiline = True
        Me.tModCopyright.Name = "tModCopyright"
        Me.tModCopyright.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tModCopyright.Size = New System.Drawing.Size(408, 48)
        Me.tModCopyright.TabIndex = 33
        Me.tModCopyright.TabStop = False
        Me.tModCopyright.Text = ""
        '
        'lModProductVersion
        '
        Me.lModProductVersion.BackColor = System.Drawing.Color.Transparent
        Me.lModProductVersion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lModProductVersion.Location = New System.Drawing.Point(112, 288)
        Me.lModProductVersion.Name = "lModProductVersion"
        Me.lModProductVersion.Size = New System.Drawing.Size(168, 23)
        Me.lModProductVersion.TabIndex = 32
        '
        'lModDebugVersion
        '
        Me.lModDebugVersion.BackColor = System.Drawing.Color.Transparent
        Me.lModDebugVersion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lModDebugVersion.Location = New System.Drawing.Point(112, 256)
        Me.lModDebugVersion.Name = "lModDebugVersion"
        Me.lModDebugVersion.Size = New System.Drawing.Size(168, 23)
        Me.lModDebugVersion.TabIndex = 31
        '
        'lModInternalName
        '
        Me.lModInternalName.BackColor = System.Drawing.Color.Transparent
        Me.lModInternalName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lModInternalName.Location = New System.Drawing.Point(112, 224)
        Me.lModInternalName.Name = "lModInternalName"
        Me.lModInternalName.Size = New System.Drawing.Size(168, 23)
        Me.lModInternalName.TabIndex = 30
        '
        'lModCompany
        '
        Me.lModCompany.BackColor = System.Drawing.Color.Transparent
        Me.lModCompany.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lModCompany.Location = New System.Drawing.Point(112, 163)
        Me.lModCompany.Name = "lModCompany"
        Me.lModCompany.Size = New System.Drawing.Size(392, 48)
        Me.lModCompany.TabIndex = 29
        '
        'lModVersion
        '
        Me.lModVersion.BackColor = System.Drawing.Color.Transparent
        Me.lModVersion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lModVersion.Location = New System.Drawing.Point(112, 104)
        Me.lModVersion.Name = "lModVersion"
        Me.lModVersion.Size = New System.Drawing.Size(408, 23)
        Me.lModVersion.TabIndex = 28
        '
        'lModOriginalName
        '
        Me.lModOriginalName.BackColor = System.Drawing.Color.Transparent
        Me.lModOriginalName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lModOriginalName.Location = New System.Drawing.Point(112, 131)
        Me.lModOriginalName.Name = "lModOriginalName"
        Me.lModOriginalName.Size = New System.Drawing.Size(408, 23)
        Me.lModOriginalName.TabIndex = 27
        '
        'lModFileName
        '
        Me.lModFileName.BackColor = System.Drawing.Color.Transparent
        Me.lModFileName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lModFileName.Location = New System.Drawing.Point(112, 72)
        Me.lModFileName.Name = "lModFileName"
        Me.lModFileName.Size = New System.Drawing.Size(408, 23)
        Me.lModFileName.TabIndex = 26
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 320)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Copyright:"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 288)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 23)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Product Version:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 256)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 23)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Debug Version:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 224)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 23)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Internal Name:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 163)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 23)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Company:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 23)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Version:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 131)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 23)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Original Name:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 23)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "File Name:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(64, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(208, 23)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Module Information"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(72, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(280, 23)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Available information for the selected module."
        '
        'pnlButtonBar
        '
        Me.pnlButtonBar.Controls.Add(Me.btnExport)
        Me.pnlButtonBar.Controls.Add(Me.cbExport)
        Me.pnlButtonBar.Controls.Add(Me.Label11)
        Me.pnlButtonBar.Location = New System.Drawing.Point(254, 442)
        Me.pnlButtonBar.Name = "pnlButtonBar"
        Me.pnlButtonBar.Size = New System.Drawing.Size(184, 24)
        Me.pnlButtonBar.TabIndex = 75
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExport.Image = CType(resources.GetObject("btnExport.Image"), System.Drawing.Image)
        Me.btnExport.Location = New System.Drawing.Point(150, 2)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(32, 23)
        Me.btnExport.TabIndex = 4
        Me.btnExport.ToolTip = "Export information"
        '
        'cbExport
        '
        Me.cbExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbExport.EditValue = "Text"
        Me.cbExport.Location = New System.Drawing.Point(83, 2)
        Me.cbExport.Name = "cbExport"
        Me.cbExport.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cbExport.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbExport.Properties.Items.AddRange(New Object() {"Text", "Clipboard"})
        Me.cbExport.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.cbExport.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                    Or DevExpress.Utils.StyleOptions.UseForeColor), DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.SystemColors.ControlDarkDark)
        Me.cbExport.Size = New System.Drawing.Size(64, 22)
        Me.cbExport.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.Location = New System.Drawing.Point(15, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 23)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Export To:"
        '
        'moduleInformationForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(530, 480)
        Me.Controls.Add(Me.pnlButtonBar)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tModComments)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.tModCopyright)
        Me.Controls.Add(Me.lModProductVersion)
        Me.Controls.Add(Me.lModDebugVersion)
        Me.Controls.Add(Me.lModInternalName)
        Me.Controls.Add(Me.lModCompany)
        Me.Controls.Add(Me.lModVersion)
        Me.Controls.Add(Me.lModOriginalName)
        Me.Controls.Add(Me.lModFileName)
        Me.Controls.Add(Me.Label8)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "moduleInformationForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Module Information"
        Me.Panel2.ResumeLayout(False)
        Me.pnlButtonBar.ResumeLayout(False)
        CType(Me.cbExport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
