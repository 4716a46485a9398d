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
#End Region
End Class
