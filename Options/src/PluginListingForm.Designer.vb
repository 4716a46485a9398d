Imports BossMisc

Partial Class PluginListingForm
  Inherits PluginPageForm
  Friend WithEvents lvListing As System.Windows.Forms.ListView
  Friend WithEvents colName As System.Windows.Forms.ColumnHeader
  Friend WithEvents colVer As System.Windows.Forms.ColumnHeader
  Friend WithEvents Label1 As System.Windows.Forms.Label
#Region " Windows Form Designer generated code "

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
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.lvListing = New System.Windows.Forms.ListView()
    Me.colName = New System.Windows.Forms.ColumnHeader()
    Me.colVer = New System.Windows.Forms.ColumnHeader()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.pnlPage.SuspendLayout()
    CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlHeader.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnlPage
    '
    Me.pnlPage.Controls.Add(Me.Label1)
    Me.pnlPage.Controls.Add(Me.lvListing)
    Me.pnlPage.DockPadding.All = CType(3, Short)
    Me.pnlPage.Location = New System.Drawing.Point(0, 60)
    Me.pnlPage.Name = "pnlPage"
    Me.pnlPage.Size = New System.Drawing.Size(538, 437)
    '
    'lPluginTitle
    '
    Me.lPluginTitle.Name = "lPluginTitle"
    Me.lPluginTitle.Text = "Available BOSS Pro Plugins"
    '
    'picPluginGraphic
    '
    Me.picPluginGraphic.Name = "picPluginGraphic"
    '
    'pnlHeader
    '
    Me.pnlHeader.DockPadding.All = CType(4, Short)
    Me.pnlHeader.Location = New System.Drawing.Point(0, 20)
    Me.pnlHeader.Name = "pnlHeader"
    '
    'lvListing
    '
    Me.lvListing.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
          Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lvListing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.lvListing.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colVer})
    Me.lvListing.FullRowSelect = True
    Me.lvListing.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.lvListing.Location = New System.Drawing.Point(16, 48)
    Me.lvListing.Name = "lvListing"
    Me.lvListing.Size = New System.Drawing.Size(504, 364)
    Me.lvListing.TabIndex = 7
    Me.lvListing.View = System.Windows.Forms.View.Details
    '
    'colName
    '
    Me.colName.Text = "Plug-in File"
    Me.colName.Width = 262
    '
    'colVer
    '
    Me.colVer.Text = "Version"
    Me.colVer.Width = 197
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(16, 4)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(512, 40)
    Me.Label1.TabIndex = 8
    Me.Label1.Text = "All the pages available with CalsaRel BOSS Professional are provided via plugins." & _
        " This page provides a current listing of those plugins and their version informa" & _
        "tion."
    '
    'PluginListingForm
    '
    Me.Name = "PluginListingForm"
    Me.pnlPage.ResumeLayout(False)
    CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlHeader.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

#End Region
End Class
