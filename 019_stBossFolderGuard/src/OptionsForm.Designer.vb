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
End Class
