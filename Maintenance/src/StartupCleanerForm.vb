' Partial Windows Forms class for a plugin page, built on PluginPageForm, that declares the page's
' controls and the state its other members share. Its text edits show details of a startup entry:
' registry location, shortcut target, arguments, icon and hotkey, and file size, dates, version
' and company, arranged on link, registry, options and help tabs. Class-level VistaDB database and
' table handles and Xceed Zip state are kept here so every member of the partial class can reach
' them. The constructor builds the controls, and Dispose releases the components container before
' handing cleanup to the base form.
Imports DevExpress.XtraEditors
Imports VistaDB
Imports BossMisc
Imports Boss
Imports Xceed.FileSystem
Imports Xceed.Compression
Imports Xceed.Zip
Imports System.ComponentModel

Partial Public Class StartupCleanerForm
    Inherits PluginPageForm

#Region "Controls"
    ''' <summary>
    ''' Declaring the controls WithEvents lets Handles clauses elsewhere in the partial class bind
    ''' to their events, and the handlers rebind automatically if a control field is reassigned.
    ''' </summary>
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents teRegName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelGradient4 As LabelGradient.LabelGradient
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LabelGradient2 As LabelGradient.LabelGradient
    Friend WithEvents teLinkTarget As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teWorkingFolder As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teIconPath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents teHotKey As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents pnlInfo As System.Windows.Forms.Panel
    Friend WithEvents tbcBase As System.Windows.Forms.TabControl
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents pnlRegInfo As System.Windows.Forms.Panel
    Friend WithEvents pnlStartInfo As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents teRegRoot As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teRegPath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teRegFileName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teFileName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teFilePath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teFileSize As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teDateCreated As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teLastWrite As DevExpress.XtraEditors.TextEdit
    Friend WithEvents tpOptions As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents mHelp As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents teLastAccess As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teVersion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents teCompany As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents StartupCleanerStatusbar As DevExpress.XtraBars.Bar
    Friend WithEvents StartupCleanreToolbar As DevExpress.XtraBars.Bar
    Friend WithEvents tpLink As System.Windows.Forms.TabPage
    Friend WithEvents tpRegistry As System.Windows.Forms.TabPage
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents teLinkFileVersion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teLinkCompany As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teLinkLastAccess As DevExpress.XtraEditors.TextEdit
    Friend WithEvents imlList As System.Windows.Forms.ImageList
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LabelGradient3 As LabelGradient.LabelGradient
    Friend WithEvents teLinkLastWrite As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents teLinkDateCreated As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teLinkFileSize As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teLinkFilePath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teLinkFileName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents teLinkArguments As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tpHelp As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents statusInfo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents iml16 As System.Windows.Forms.ImageList
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents tbcInfo As System.Windows.Forms.TabControl
#End Region

#Region "Fields"

    ''' <summary>
    ''' The database and table handles start as Nothing and stay that way until some method of the
    ''' class assigns them, so any code that reads them must expect Nothing.
    ''' </summary>
    Private db As VistaDBDatabase
    Private table As VistaDBTable
#End Region

#Region "Components"
    ''' <summary>
    ''' The components container may never be assigned, which is why Dispose checks it for Nothing
    ''' before disposing it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
#End Region

#Region "Compression code"
    ''' <summary>
    ''' Because this field is WithEvents and created by its initializer, a ZipEvents object exists
    ''' for each form instance before the constructor body runs, so Handles clauses on its events
    ''' can be wired without further setup.
    ''' </summary>
    Private WithEvents m_events As New Xceed.Zip.ZipEvents
    ''' <summary>
    ''' The retry counter starts at zero for each new form instance.
    ''' </summary>
    Private m_RetryCounter As Integer = 0
    ''' <summary>
    ''' Deflated is the compression method used unless other code replaces this value.
    ''' </summary>
    Private m_method As Xceed.Compression.CompressionMethod = Xceed.Compression.CompressionMethod.Deflated
    ''' <summary>
    ''' The archive root is Nothing until some method of the class assigns an archive.
    ''' </summary>
    Private m_zipRoot As Xceed.Zip.ZipArchive
#End Region

#Region "Form Handles"

    ''' <summary>
    ''' In VB, MyBase.New runs first, then the field initializers such as the ZipEvents instance,
    ''' and only after that InitializeComponent, so the controls exist only once the constructor has
    ''' finished.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Managed resources are released only when disposing is True, which is the explicit Dispose
    ''' path; on the finalizer path they are left alone, because they may already have been
    ''' collected. MyBase.Dispose is called in both cases so the base form always performs its own
    ''' cleanup.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

End Class
