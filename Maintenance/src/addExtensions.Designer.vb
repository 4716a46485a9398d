Partial Class addExtensions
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
	Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents teExtension As DevExpress.XtraEditors.TextEdit
	Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstExtensions As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents btnDeleteExt As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAddExt As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(addExtensions))
        Me.Label7 = New System.Windows.Forms.Label
        Me.teExtension = New DevExpress.XtraEditors.TextEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstExtensions = New DevExpress.XtraEditors.ListBoxControl
        Me.btnDeleteExt = New DevExpress.XtraEditors.SimpleButton
        Me.btnAddExt = New DevExpress.XtraEditors.SimpleButton
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton
        CType(Me.teExtension.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstExtensions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(152, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Extension"
        '
        'teExtension
        '
        Me.teExtension.EditValue = ""
        Me.teExtension.Location = New System.Drawing.Point(224, 32)
        Me.teExtension.Name = "teExtension"
        Me.teExtension.Properties.MaxLength = 25
        Me.teExtension.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.teExtension.Size = New System.Drawing.Size(208, 22)
        Me.teExtension.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Extensions"
        '
        'lstExtensions
        '
        Me.lstExtensions.ItemHeight = 18
        Me.lstExtensions.Location = New System.Drawing.Point(8, 32)
        Me.lstExtensions.Name = "lstExtensions"
        Me.lstExtensions.Size = New System.Drawing.Size(136, 120)
        Me.lstExtensions.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(1023, DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Near, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.lstExtensions.TabIndex = 9
        '
        'btnDeleteExt
        '
        Me.btnDeleteExt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeleteExt.Enabled = False
        Me.btnDeleteExt.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.btnDeleteExt.Location = New System.Drawing.Point(368, 56)
        Me.btnDeleteExt.Name = "btnDeleteExt"
        Me.btnDeleteExt.Size = New System.Drawing.Size(64, 23)
        Me.btnDeleteExt.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.ControlText)
        Me.btnDeleteExt.TabIndex = 12
        Me.btnDeleteExt.Text = "Delete"
        '
        'btnAddExt
        '
        Me.btnAddExt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddExt.Enabled = False
        Me.btnAddExt.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.btnAddExt.Location = New System.Drawing.Point(304, 56)
        Me.btnAddExt.Name = "btnAddExt"
        Me.btnAddExt.Size = New System.Drawing.Size(64, 23)
        Me.btnAddExt.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.ControlText)
        Me.btnAddExt.TabIndex = 13
        Me.btnAddExt.Text = "Add"
        '
        'btnClose
        '
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.btnClose.Location = New System.Drawing.Point(368, 128)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(64, 23)
        Me.btnClose.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.ControlText)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "Close"
        '
        'addExtensions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(442, 160)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.teExtension)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstExtensions)
        Me.Controls.Add(Me.btnDeleteExt)
        Me.Controls.Add(Me.btnAddExt)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "addExtensions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "File Cleanup Extensions"
        CType(Me.teExtension.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstExtensions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
