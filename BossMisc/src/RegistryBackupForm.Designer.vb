Partial Public Class RegistryBackupForm
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

#Region "FormDesigner"
    ' Visual Studio .NET requires this call
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RegistryBackupForm))
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkConfig = New DevExpress.XtraEditors.CheckEdit
        Me.chkUsers = New DevExpress.XtraEditors.CheckEdit
        Me.chkCurrent = New DevExpress.XtraEditors.CheckEdit
        Me.chkMachine = New DevExpress.XtraEditors.CheckEdit
        Me.chkRoot = New DevExpress.XtraEditors.CheckEdit
        Me.pBar = New DevExpress.XtraEditors.ProgressBarControl
        Me.lKey = New System.Windows.Forms.Label
        Me.chkArchive = New DevExpress.XtraEditors.CheckEdit
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.btnBackup = New DevExpress.XtraEditors.SimpleButton
        Me.lStatus = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pnlBase.SuspendLayout()
        CType(Me.chkConfig.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkUsers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCurrent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMachine.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkRoot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkArchive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.LightYellow
        Me.pnlBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBase.Controls.Add(Me.Label2)
        Me.pnlBase.Controls.Add(Me.chkConfig)
        Me.pnlBase.Controls.Add(Me.chkUsers)
        Me.pnlBase.Controls.Add(Me.chkCurrent)
        Me.pnlBase.Controls.Add(Me.chkMachine)
        Me.pnlBase.Controls.Add(Me.chkRoot)
        Me.pnlBase.Controls.Add(Me.pBar)
        Me.pnlBase.Controls.Add(Me.lKey)
        Me.pnlBase.Controls.Add(Me.chkArchive)
        Me.pnlBase.Controls.Add(Me.btnCancel)
        Me.pnlBase.Controls.Add(Me.btnBackup)
        Me.pnlBase.Controls.Add(Me.lStatus)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Controls.Add(Me.PictureBox1)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(376, 336)
        Me.pnlBase.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(64, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(272, 23)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Select Which part of registry to backup"
        '
        'chkConfig
        '
        Me.chkConfig.Location = New System.Drawing.Point(66, 160)
        Me.chkConfig.Name = "chkConfig"
        Me.chkConfig.Properties.Caption = "Currrent Config (HKEY_CURRENT_CONFIG)"
        Me.chkConfig.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.LightYellow, System.Drawing.SystemColors.ControlText)
        Me.chkConfig.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                    Or DevExpress.Utils.StyleOptions.UseForeColor), DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.LightYellow, System.Drawing.SystemColors.ControlDark)
        Me.chkConfig.Size = New System.Drawing.Size(302, 22)
        Me.chkConfig.TabIndex = 12
        '
        'chkUsers
        '
        Me.chkUsers.Location = New System.Drawing.Point(66, 136)
        Me.chkUsers.Name = "chkUsers"
        Me.chkUsers.Properties.Caption = "Users (HKEY_USERS)"
        Me.chkUsers.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.LightYellow, System.Drawing.SystemColors.ControlText)
        Me.chkUsers.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                    Or DevExpress.Utils.StyleOptions.UseForeColor), DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.LightYellow, System.Drawing.SystemColors.ControlDark)
        Me.chkUsers.Size = New System.Drawing.Size(232, 22)
        Me.chkUsers.TabIndex = 11
        '
        'chkCurrent
        '
        Me.chkCurrent.EditValue = True
        Me.chkCurrent.Location = New System.Drawing.Point(66, 112)
        Me.chkCurrent.Name = "chkCurrent"
        Me.chkCurrent.Properties.Caption = "Current User (HKEY_CURRENT_USER)"
        Me.chkCurrent.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.LightYellow, System.Drawing.SystemColors.ControlText)
        Me.chkCurrent.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                    Or DevExpress.Utils.StyleOptions.UseForeColor), DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.LightYellow, System.Drawing.SystemColors.ControlDark)
        Me.chkCurrent.Size = New System.Drawing.Size(270, 22)
        Me.chkCurrent.TabIndex = 10
        '
        'chkMachine
        '
        Me.chkMachine.Location = New System.Drawing.Point(66, 88)
        Me.chkMachine.Name = "chkMachine"
        Me.chkMachine.Properties.Caption = "Local Machine (HKEY_LOCAL_MACHINE)"
        Me.chkMachine.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.LightYellow, System.Drawing.SystemColors.ControlText)
        Me.chkMachine.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                    Or DevExpress.Utils.StyleOptions.UseForeColor), DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.LightYellow, System.Drawing.SystemColors.ControlDark)
        Me.chkMachine.Size = New System.Drawing.Size(288, 22)
        Me.chkMachine.TabIndex = 9
        '
        'chkRoot
        '
        Me.chkRoot.Location = New System.Drawing.Point(66, 64)
        Me.chkRoot.Name = "chkRoot"
        Me.chkRoot.Properties.Caption = "Root Classes (HK_CLASSES_ROOT)"
        Me.chkRoot.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.LightYellow, System.Drawing.SystemColors.ControlText)
        Me.chkRoot.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                    Or DevExpress.Utils.StyleOptions.UseForeColor), DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.LightYellow, System.Drawing.SystemColors.ControlDark)
        Me.chkRoot.Size = New System.Drawing.Size(256, 22)
        Me.chkRoot.TabIndex = 8
        '
        'pBar
        '
        Me.pBar.Location = New System.Drawing.Point(120, 248)
        Me.pBar.Name = "pBar"
        Me.pBar.Size = New System.Drawing.Size(184, 12)
        Me.pBar.TabIndex = 7
        Me.pBar.TabStop = False
        Me.pBar.Visible = False
        '
        'lKey
        '
        Me.lKey.Location = New System.Drawing.Point(72, 248)
        Me.lKey.Name = "lKey"
        Me.lKey.Size = New System.Drawing.Size(48, 23)
        Me.lKey.TabIndex = 6
        Me.lKey.Text = "HKLM"
        Me.lKey.Visible = False
        '
        'chkArchive
        '
        Me.chkArchive.Location = New System.Drawing.Point(88, 184)
        Me.chkArchive.Name = "chkArchive"
        Me.chkArchive.Properties.Caption = "Archive backup registry files"
        Me.chkArchive.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.LightYellow, System.Drawing.SystemColors.ControlText)
        Me.chkArchive.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                    Or DevExpress.Utils.StyleOptions.UseForeColor), DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.LightYellow, System.Drawing.SystemColors.ControlDark)
        Me.chkArchive.Size = New System.Drawing.Size(232, 22)
        Me.chkArchive.TabIndex = 5
        Me.chkArchive.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(192, 272)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 23)
        Me.btnCancel.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'btnBackup
        '
        Me.btnBackup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBackup.Location = New System.Drawing.Point(112, 272)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(72, 23)
        Me.btnBackup.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnBackup.TabIndex = 3
        Me.btnBackup.Text = "Back-up"
        '
        'lStatus
        '
        Me.lStatus.Location = New System.Drawing.Point(64, 216)
        Me.lStatus.Name = "lStatus"
        Me.lStatus.Size = New System.Drawing.Size(272, 23)
        Me.lStatus.TabIndex = 2
        Me.lStatus.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(58, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "WinExtra BOSS - Registry Backup"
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
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(((((((((((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                    Or DevExpress.Utils.StyleOptions.UseDrawEndEllipsis) _
                    Or DevExpress.Utils.StyleOptions.UseDrawFocusRect) _
                    Or DevExpress.Utils.StyleOptions.UseFont) _
                    Or DevExpress.Utils.StyleOptions.UseForeColor) _
                    Or DevExpress.Utils.StyleOptions.UseHorzAlignment) _
                    Or DevExpress.Utils.StyleOptions.UseImage) _
                    Or DevExpress.Utils.StyleOptions.UseWordWrap) _
                    Or DevExpress.Utils.StyleOptions.UseVertAlignment)), DevExpress.Utils.StyleOptions), True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'RegistryBackupForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(376, 336)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBase)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegistryBackupForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "WinExtra BOSS - Registry Backup"
        Me.pnlBase.ResumeLayout(False)
        CType(Me.chkConfig.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUsers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCurrent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMachine.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkRoot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkArchive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lStatus As System.Windows.Forms.Label
    Friend WithEvents btnBackup As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkArchive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lKey As System.Windows.Forms.Label
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents pBar As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkConfig As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkUsers As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkCurrent As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkMachine As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkRoot As DevExpress.XtraEditors.CheckEdit
End Class
