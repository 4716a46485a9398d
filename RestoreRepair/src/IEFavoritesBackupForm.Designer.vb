Partial Class IEFavoritesBackupForm
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents btnBackup As DevExpress.XtraEditors.SimpleButton
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents beBrowse As DevExpress.XtraEditors.ButtonEdit
	Friend WithEvents btnRestore As DevExpress.XtraEditors.SimpleButton
	Friend WithEvents tArchiveName As DevExpress.XtraEditors.TextEdit
	Friend WithEvents tPassword As DevExpress.XtraEditors.TextEdit
	Friend WithEvents tRestorePassword As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
	Friend WithEvents LabelGradient3 As LabelGradient.LabelGradient
	Friend WithEvents LabelGradient1 As LabelGradient.LabelGradient
	Friend WithEvents tpBackup As System.Windows.Forms.TabPage
	Friend WithEvents tpRestore As System.Windows.Forms.TabPage
	Friend WithEvents favoritesStatusbar As DevExpress.XtraBars.Bar
	Friend WithEvents tbcFavorites As System.Windows.Forms.TabControl
	Friend WithEvents statusInfo As DevExpress.XtraBars.BarStaticItem
	Friend WithEvents barProgress As DevExpress.XtraBars.BarEditItem
    Friend WithEvents pBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents iml16 As System.Windows.Forms.ImageList

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.tbcFavorites = New System.Windows.Forms.TabControl
		Me.tpBackup = New System.Windows.Forms.TabPage
		Me.tpRestore = New System.Windows.Forms.TabPage
		Me.LabelGradient1 = New LabelGradient.LabelGradient
		Me.LabelGradient3 = New LabelGradient.LabelGradient
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.tArchiveName = New DevExpress.XtraEditors.TextEdit
		Me.tPassword = New DevExpress.XtraEditors.TextEdit
		Me.btnBackup = New DevExpress.XtraEditors.SimpleButton
		Me.beBrowse = New DevExpress.XtraEditors.ButtonEdit
		Me.tRestorePassword = New DevExpress.XtraEditors.TextEdit
		Me.btnRestore = New DevExpress.XtraEditors.SimpleButton
		Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
		Me.iml16 = New System.Windows.Forms.ImageList(Me.components)
		Me.favoritesStatusbar = New DevExpress.XtraBars.Bar
		Me.statusInfo = New DevExpress.XtraBars.BarStaticItem
		Me.barProgress = New DevExpress.XtraBars.BarEditItem
		Me.pBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
		CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlPage.SuspendLayout()
		Me.tbcFavorites.SuspendLayout()
		Me.tpBackup.SuspendLayout()
		Me.tpRestore.SuspendLayout()
		CType(Me.pBar, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'baseBarManager
		'
		Me.baseBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.favoritesStatusbar})
		Me.baseBarManager.Images = Me.iml16
		Me.baseBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.statusInfo, Me.barProgress})
		Me.baseBarManager.MaxItemId = 2
		Me.baseBarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.pBar})
		Me.baseBarManager.StatusBar = Me.favoritesStatusbar
		Me.baseBarManager.ToolTipController = Me.ToolTipController
		'
		'lPluginTitle
		'
		Me.lPluginTitle.Text = "IE Favorites Backup/Restore"
		'
		'pnlPage
		'
		Me.pnlPage.Controls.Add(Me.tbcFavorites)
		Me.pnlPage.DockPadding.All = 3
		'
		'tbcFavorites
		'
		Me.tbcFavorites.Controls.Add(Me.tpBackup)
		Me.tbcFavorites.Controls.Add(Me.tpRestore)
		Me.tbcFavorites.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tbcFavorites.Name = "tbcFavorites"
		Me.tbcFavorites.TabIndex = 0
		'
		'tpBackup
		'
		Me.tpBackup.Controls.Add(Me.btnBackup)
		Me.tpBackup.Controls.Add(Me.tPassword)
		Me.tpBackup.Controls.Add(Me.Label5)
		Me.tpBackup.Controls.Add(Me.tArchiveName)
		Me.tpBackup.Controls.Add(Me.Label4)
		Me.tpBackup.Controls.Add(Me.Label9)
		Me.tpBackup.Controls.Add(Me.LabelGradient1)
		Me.tpBackup.Name = "tpBackup"
		Me.tpBackup.Text = "Backup"
		'
		'tpRestore
		'
		Me.tpRestore.Controls.Add(Me.btnRestore)
		Me.tpRestore.Controls.Add(Me.tRestorePassword)
		Me.tpRestore.Controls.Add(Me.Label11)
		Me.tpRestore.Controls.Add(Me.beBrowse)
		Me.tpRestore.Controls.Add(Me.Label10)
		Me.tpRestore.Controls.Add(Me.Label12)
		Me.tpRestore.Controls.Add(Me.LabelGradient3)
		Me.tpRestore.Name = "tpRestore"
		Me.tpRestore.Text = "Restore"
		'
		'LabelGradient1
		'
		Me.LabelGradient1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
		Me.LabelGradient1.Dock = System.Windows.Forms.DockStyle.Top
		Me.LabelGradient1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelGradient1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.LabelGradient1.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
		Me.LabelGradient1.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
		Me.LabelGradient1.Name = "LabelGradient1"
		Me.LabelGradient1.Size = New System.Drawing.Size(520, 23)
		Me.LabelGradient1.Text = "Back up Internet Explorer Favorites"
		Me.LabelGradient1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label9
		'
		Me.Label9.Location = New System.Drawing.Point(8, 32)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(500, 36)
		Me.Label9.Text = "Your Favorites are saved to a backup file under the program's archives folder. A password is optional."
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(8, 80)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(120, 20)
		Me.Label4.Text = "Backup name:"
		'
		'tArchiveName
		'
		Me.tArchiveName.Location = New System.Drawing.Point(130, 78)
		Me.tArchiveName.Name = "tArchiveName"
		Me.tArchiveName.Size = New System.Drawing.Size(370, 22)
		Me.tArchiveName.TabIndex = 1
		'
		'Label5
		'
		Me.Label5.Location = New System.Drawing.Point(8, 112)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(120, 20)
		Me.Label5.Text = "Password:"
		'
		'tPassword
		'
		Me.tPassword.Location = New System.Drawing.Point(130, 110)
		Me.tPassword.Name = "tPassword"
		Me.tPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.tPassword.Size = New System.Drawing.Size(200, 22)
		Me.tPassword.TabIndex = 2
		'
		'btnBackup
		'
		Me.btnBackup.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnBackup.Location = New System.Drawing.Point(130, 146)
		Me.btnBackup.Name = "btnBackup"
		Me.btnBackup.Size = New System.Drawing.Size(100, 23)
		Me.btnBackup.TabIndex = 3
		Me.btnBackup.Text = "Backup"
		'
		'LabelGradient3
		'
		Me.LabelGradient3.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
		Me.LabelGradient3.Dock = System.Windows.Forms.DockStyle.Top
		Me.LabelGradient3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelGradient3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.LabelGradient3.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
		Me.LabelGradient3.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
		Me.LabelGradient3.Name = "LabelGradient3"
		Me.LabelGradient3.Size = New System.Drawing.Size(520, 23)
		Me.LabelGradient3.Text = "Restore Internet Explorer Favorites"
		Me.LabelGradient3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label12
		'
		Me.Label12.Location = New System.Drawing.Point(8, 32)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(500, 36)
		Me.Label12.Text = "Choose a backup file and type its password, if it has one. Its Favorites are put back in your Favorites folder."
		'
		'Label10
		'
		Me.Label10.Location = New System.Drawing.Point(8, 80)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(120, 20)
		Me.Label10.Text = "Backup file:"
		'
		'beBrowse
		'
		Me.beBrowse.Location = New System.Drawing.Point(130, 78)
		Me.beBrowse.Name = "beBrowse"
		Me.beBrowse.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
		Me.beBrowse.Size = New System.Drawing.Size(370, 22)
		Me.beBrowse.TabIndex = 1
		'
		'Label11
		'
		Me.Label11.Location = New System.Drawing.Point(8, 112)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(120, 20)
		Me.Label11.Text = "Password:"
		'
		'tRestorePassword
		'
		Me.tRestorePassword.Location = New System.Drawing.Point(130, 110)
		Me.tRestorePassword.Name = "tRestorePassword"
		Me.tRestorePassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.tRestorePassword.Size = New System.Drawing.Size(200, 22)
		Me.tRestorePassword.TabIndex = 2
		'
		'btnRestore
		'
		Me.btnRestore.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btnRestore.Enabled = False
		Me.btnRestore.Location = New System.Drawing.Point(130, 146)
		Me.btnRestore.Name = "btnRestore"
		Me.btnRestore.Size = New System.Drawing.Size(100, 23)
		Me.btnRestore.TabIndex = 3
		Me.btnRestore.Text = "Restore"
		'
		'ToolTipController
		'
		Me.ToolTipController.Rounded = True
		Me.ToolTipController.ShowBeak = True
		'
		'iml16
		'
		Me.iml16.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
		Me.iml16.ImageSize = New System.Drawing.Size(16, 16)
		'
		'favoritesStatusbar
		'
		Me.favoritesStatusbar.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.favoritesStatusbar.Appearance.Options.UseFont = True
		Me.favoritesStatusbar.BarName = "Favorites Statusbar"
		Me.favoritesStatusbar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
		Me.favoritesStatusbar.DockCol = 0
		Me.favoritesStatusbar.DockRow = 0
		Me.favoritesStatusbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
		Me.favoritesStatusbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.statusInfo), New DevExpress.XtraBars.LinkPersistInfo(Me.barProgress)})
		Me.favoritesStatusbar.OptionsBar.AllowQuickCustomization = False
		Me.favoritesStatusbar.OptionsBar.DrawDragBorder = False
		Me.favoritesStatusbar.OptionsBar.UseWholeRow = True
		Me.favoritesStatusbar.Text = "Favorites Statusbar"
		'
		'statusInfo
		'
		Me.statusInfo.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
		Me.statusInfo.Border = DevExpress.XtraEditors.Controls.BorderStyles.Simple
		Me.statusInfo.Id = 0
		Me.statusInfo.Name = "statusInfo"
		Me.statusInfo.TextAlignment = System.Drawing.StringAlignment.Near
		'
		'barProgress
		'
		Me.barProgress.Border = DevExpress.XtraEditors.Controls.BorderStyles.Simple
		Me.barProgress.Caption = "Progress:"
		Me.barProgress.Edit = Me.pBar
		Me.barProgress.Id = 1
		Me.barProgress.Name = "barProgress"
		Me.barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
		Me.barProgress.Width = 120
		'
		'pBar
		'
		Me.pBar.Name = "pBar"
		'
		'IEFavoritesBackupForm
		'
		Me.Name = "IEFavoritesBackupForm"
		CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlPage.ResumeLayout(False)
		Me.tbcFavorites.ResumeLayout(False)
		Me.tpBackup.ResumeLayout(False)
		Me.tpRestore.ResumeLayout(False)
		CType(Me.pBar, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
