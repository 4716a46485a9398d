Partial Public Class PluginPageForm

#Region " Windows Form Designer generated code "

	'UserControl overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	Public WithEvents pnlHeader As System.Windows.Forms.Panel

	Public WithEvents lPluginTitle As System.Windows.Forms.Label
	Public WithEvents picPluginGraphic As System.Windows.Forms.PictureBox
	Public WithEvents baseBarManager As DevExpress.XtraBars.BarManager
	Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
	Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
	Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
	Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
	Public WithEvents pnlPage As System.Windows.Forms.Panel
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PluginPageForm))
		Me.pnlHeader = New System.Windows.Forms.Panel()
		Me.lPluginTitle = New System.Windows.Forms.Label()
		Me.picPluginGraphic = New System.Windows.Forms.PictureBox()
		Me.baseBarManager = New DevExpress.XtraBars.BarManager()
		Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
		Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
		Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
		Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
		Me.pnlPage = New System.Windows.Forms.Panel()
		Me.pnlHeader.SuspendLayout()
		CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'pnlHeader
		'
		Me.pnlHeader.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.pnlHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pnlHeader.Controls.Add(Me.lPluginTitle)
		Me.pnlHeader.Controls.Add(Me.picPluginGraphic)
		Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnlHeader.DockPadding.All = 4
		Me.pnlHeader.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
		Me.pnlHeader.Name = "pnlHeader"
		Me.pnlHeader.Size = New System.Drawing.Size(538, 40)
		Me.pnlHeader.TabIndex = 37
		'
		'lPluginTitle
		'
		Me.lPluginTitle.Dock = System.Windows.Forms.DockStyle.Top
		Me.lPluginTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lPluginTitle.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.lPluginTitle.Location = New System.Drawing.Point(36, 4)
		Me.lPluginTitle.Name = "lPluginTitle"
		Me.lPluginTitle.Size = New System.Drawing.Size(496, 32)
		Me.lPluginTitle.TabIndex = 1
		Me.lPluginTitle.Text = "Plugin Page Title"
		Me.lPluginTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'picPluginGraphic
		'
		Me.picPluginGraphic.Dock = System.Windows.Forms.DockStyle.Left
		Me.picPluginGraphic.Image = CType(resources.GetObject("picPluginGraphic.Image"), System.Drawing.Image)
		Me.picPluginGraphic.Location = New System.Drawing.Point(4, 4)
		Me.picPluginGraphic.Name = "picPluginGraphic"
		Me.picPluginGraphic.Size = New System.Drawing.Size(32, 32)
		Me.picPluginGraphic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picPluginGraphic.TabIndex = 0
		Me.picPluginGraphic.TabStop = False
		'
		'baseBarManager
		'
		Me.baseBarManager.DockControls.Add(Me.barDockControlTop)
		Me.baseBarManager.DockControls.Add(Me.barDockControlBottom)
		Me.baseBarManager.DockControls.Add(Me.barDockControlLeft)
		Me.baseBarManager.DockControls.Add(Me.barDockControlRight)
		Me.baseBarManager.DockWindowTabFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.baseBarManager.Form = Me
		Me.baseBarManager.MaxItemId = 0
		'
		'pnlPage
		'
		Me.pnlPage.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlPage.Location = New System.Drawing.Point(0, 40)
		Me.pnlPage.Name = "pnlPage"
		Me.pnlPage.Size = New System.Drawing.Size(538, 477)
		Me.pnlPage.TabIndex = 38
		'
		'PluginPageForm
		'
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.Controls.Add(Me.pnlPage)
		Me.Controls.Add(Me.pnlHeader)
		Me.Controls.Add(Me.barDockControlLeft)
		Me.Controls.Add(Me.barDockControlRight)
		Me.Controls.Add(Me.barDockControlBottom)
		Me.Controls.Add(Me.barDockControlTop)
		Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Name = "PluginPageForm"
		Me.Size = New System.Drawing.Size(538, 517)
		Me.pnlHeader.ResumeLayout(False)
		CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
