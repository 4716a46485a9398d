Partial Class AboutBoss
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

    Friend WithEvents imlTree As System.Windows.Forms.ImageList
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lVersion As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlBackup As System.Windows.Forms.Panel
    Friend WithEvents lnkSite As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlFreeware As System.Windows.Forms.Panel
    Friend WithEvents tvCredits As System.Windows.Forms.TreeView
    Friend WithEvents pnlCommercial As System.Windows.Forms.Panel
    Friend WithEvents lnkProject As System.Windows.Forms.LinkLabel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelGradient5 As LabelGradient.LabelGradient
    Friend WithEvents lnkPlugins As System.Windows.Forms.LinkLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelGradient3 As LabelGradient.LabelGradient
    Friend WithEvents lnkNevron As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDevExpress As System.Windows.Forms.LinkLabel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LabelGradient4 As LabelGradient.LabelGradient
    Friend WithEvents pnlCredits As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LabelGradient2 As LabelGradient.LabelGradient
    Friend WithEvents pnlDev As System.Windows.Forms.Panel
    Friend WithEvents LabelGradient1 As LabelGradient.LabelGradient

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AboutBoss))
        Me.imlTree = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lVersion = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlBackup = New System.Windows.Forms.Panel
        Me.lnkSite = New System.Windows.Forms.LinkLabel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.pnlFreeware = New System.Windows.Forms.Panel
        Me.lnkProject = New System.Windows.Forms.LinkLabel
        Me.Label12 = New System.Windows.Forms.Label
        Me.LabelGradient5 = New LabelGradient.LabelGradient
        Me.lnkPlugins = New System.Windows.Forms.LinkLabel
        Me.tvCredits = New System.Windows.Forms.TreeView
        Me.pnlDev = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.LabelGradient3 = New LabelGradient.LabelGradient
        Me.pnlCommercial = New System.Windows.Forms.Panel
        Me.lnkNevron = New System.Windows.Forms.LinkLabel
        Me.lnkDevExpress = New System.Windows.Forms.LinkLabel
        Me.Label13 = New System.Windows.Forms.Label
        Me.LabelGradient4 = New LabelGradient.LabelGradient
        Me.pnlCredits = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.LabelGradient2 = New LabelGradient.LabelGradient
        Me.LabelGradient1 = New LabelGradient.LabelGradient
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlBackup.SuspendLayout()
        Me.pnlFreeware.SuspendLayout()
        Me.pnlDev.SuspendLayout()
        Me.pnlCommercial.SuspendLayout()
        Me.pnlCredits.SuspendLayout()
        Me.SuspendLayout()
        '
        'imlTree
        '
        Me.imlTree.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlTree.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlTree.ImageStream = CType(resources.GetObject("imlTree.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTree.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.pnlDev)
        Me.Panel1.Controls.Add(Me.pnlFreeware)
        Me.Panel1.Controls.Add(Me.pnlCommercial)
        Me.Panel1.Controls.Add(Me.pnlCredits)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.pnlBackup)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.tvCredits)
        Me.Panel1.Controls.Add(Me.LabelGradient1)
        Me.Panel1.Location = New System.Drawing.Point(6, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(519, 495)
        Me.Panel1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(85, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(411, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "About This Section"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.DockPadding.Bottom = 5
        Me.Panel2.DockPadding.Left = 35
        Me.Panel2.DockPadding.Right = 32
        Me.Panel2.DockPadding.Top = 5
        Me.Panel2.Location = New System.Drawing.Point(2, 448)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(512, 45)
        Me.Panel2.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(35, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(445, 35)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "CalsaRel BOSS is copyright 2005 by CalsaRel and ALL RIGHTS ARE RESERVED. CalsaRel " & _
            "BOSS is copyright protected by Canadian and International copyright laws and any" & _
            " infringement of these laws will result in criminal prosecution."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(104, 94)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(120, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(368, 64)
        Me.Label14.TabIndex = 66
        Me.Label14.Text = "While developing BOSS Professional has been a labour of love; and massive caffie" & _
            "ne ingestion, it has not been done by one person alone. Here is where we give cr" & _
            "edit where credit is due."
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.LightYellow
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lVersion)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.DockPadding.Bottom = 2
        Me.Panel3.DockPadding.Left = 5
        Me.Panel3.DockPadding.Top = 2
        Me.Panel3.Location = New System.Drawing.Point(16, 363)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(344, 32)
        Me.Panel3.TabIndex = 27
        '
        'lVersion
        '
        Me.lVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lVersion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lVersion.ForeColor = System.Drawing.Color.DarkBlue
        Me.lVersion.Location = New System.Drawing.Point(184, 2)
        Me.lVersion.Name = "lVersion"
        Me.lVersion.Size = New System.Drawing.Size(158, 26)
        Me.lVersion.TabIndex = 1
        Me.lVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Image = CType(resources.GetObject("Label2.Image"), System.Drawing.Image)
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(5, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(179, 26)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "        Professional Version:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlBackup
        '
        Me.pnlBackup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBackup.BackColor = System.Drawing.Color.LightYellow
        Me.pnlBackup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBackup.Controls.Add(Me.lnkSite)
        Me.pnlBackup.Controls.Add(Me.PictureBox2)
        Me.pnlBackup.Location = New System.Drawing.Point(16, 400)
        Me.pnlBackup.Name = "pnlBackup"
        Me.pnlBackup.Size = New System.Drawing.Size(344, 40)
        Me.pnlBackup.TabIndex = 41
        '
        'lnkSite
        '
        Me.lnkSite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkSite.LinkArea = New System.Windows.Forms.LinkArea(53, 69)
        Me.lnkSite.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkSite.Location = New System.Drawing.Point(40, 3)
        Me.lnkSite.Name = "lnkSite"
        Me.lnkSite.Size = New System.Drawing.Size(296, 32)
        Me.lnkSite.TabIndex = 1
        Me.lnkSite.TabStop = True
        Me.lnkSite.Text = "Need some help with BOSS Professional? Check out our support forums."
        Me.lnkSite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(368, 368)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(136, 72)
        Me.PictureBox3.TabIndex = 38
        Me.PictureBox3.TabStop = False
        '
        'pnlFreeware
        '
        Me.pnlFreeware.Controls.Add(Me.lnkProject)
        Me.pnlFreeware.Controls.Add(Me.Label12)
        Me.pnlFreeware.Controls.Add(Me.LabelGradient5)
        Me.pnlFreeware.Controls.Add(Me.lnkPlugins)
        Me.pnlFreeware.Location = New System.Drawing.Point(224, 136)
        Me.pnlFreeware.Name = "pnlFreeware"
        Me.pnlFreeware.Size = New System.Drawing.Size(280, 216)
        Me.pnlFreeware.TabIndex = 65
        Me.pnlFreeware.Visible = False
        '
        'lnkProject
        '
        Me.lnkProject.LinkArea = New System.Windows.Forms.LinkArea(61, 12)
        Me.lnkProject.Location = New System.Drawing.Point(5, 156)
        Me.lnkProject.Name = "lnkProject"
        Me.lnkProject.Size = New System.Drawing.Size(271, 52)
        Me.lnkProject.TabIndex = 61
        Me.lnkProject.TabStop = True
        Me.lnkProject.Text = "Another indesipensible resource for developers has to be the Code Project website" & _
            ". "
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(4, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(272, 55)
        Me.Label12.TabIndex = 60
        Me.Label12.Text = "More times than not developers will look to outside sources for good freeware (pu" & _
            "blic domain) components and code to help them. "
        '
        'LabelGradient5
        '
        Me.LabelGradient5.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient5.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelGradient5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient5.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient5.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient5.Image = CType(resources.GetObject("LabelGradient5.Image"), System.Drawing.Image)
        Me.LabelGradient5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient5.Location = New System.Drawing.Point(0, 0)
        Me.LabelGradient5.Name = "LabelGradient5"
        Me.LabelGradient5.Size = New System.Drawing.Size(280, 23)
        Me.LabelGradient5.TabIndex = 59
        Me.LabelGradient5.Text = "       Public Domain Stuff"
        Me.LabelGradient5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkPlugins
        '
        Me.lnkPlugins.LinkArea = New System.Windows.Forms.LinkArea(42, 17)
        Me.lnkPlugins.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkPlugins.Location = New System.Drawing.Point(4, 86)
        Me.lnkPlugins.Name = "lnkPlugins"
        Me.lnkPlugins.Size = New System.Drawing.Size(272, 64)
        Me.lnkPlugins.TabIndex = 40
        Me.lnkPlugins.TabStop = True
        Me.lnkPlugins.Text = "CalsaRel would like to thank the folks at Morrison Schwartz for making their excel" & _
            "lent plugin architecture for .NET developers freely available."
        '
        'tvCredits
        '
        Me.tvCredits.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvCredits.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tvCredits.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvCredits.ImageList = Me.imlTree
        Me.tvCredits.Location = New System.Drawing.Point(24, 144)
        Me.tvCredits.Name = "tvCredits"
        Me.tvCredits.ShowLines = False
        Me.tvCredits.ShowPlusMinus = False
        Me.tvCredits.ShowRootLines = False
        Me.tvCredits.Size = New System.Drawing.Size(192, 208)
        Me.tvCredits.TabIndex = 59
        '
        'pnlDev
        '
        Me.pnlDev.AutoScroll = True
        Me.pnlDev.Controls.Add(Me.Label11)
        Me.pnlDev.Controls.Add(Me.Label10)
        Me.pnlDev.Controls.Add(Me.Label9)
        Me.pnlDev.Controls.Add(Me.Label8)
        Me.pnlDev.Controls.Add(Me.Label7)
        Me.pnlDev.Controls.Add(Me.Label5)
        Me.pnlDev.Controls.Add(Me.Label6)
        Me.pnlDev.Controls.Add(Me.LabelGradient3)
        Me.pnlDev.DockPadding.Bottom = 10
        Me.pnlDev.Location = New System.Drawing.Point(224, 136)
        Me.pnlDev.Name = "pnlDev"
        Me.pnlDev.Size = New System.Drawing.Size(280, 216)
        Me.pnlDev.TabIndex = 63
        Me.pnlDev.Visible = False
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(4, 256)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(252, 23)
        Me.Label11.TabIndex = 66
        Me.Label11.Text = "A heartfelt thanks goes out to all of them."
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(31, 221)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(196, 23)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "Glen"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(32, 196)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(196, 23)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "Ray (aka CalmHiker)"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(32, 172)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(196, 23)
        Me.Label8.TabIndex = 63
        Me.Label8.Text = "Ned (aka MrPebble)"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(32, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(196, 23)
        Me.Label7.TabIndex = 62
        Me.Label7.Text = "Sam (aka quillo)"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(32, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(196, 23)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Tom (aka BlueHeron)"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(248, 92)
        Me.Label6.TabIndex = 60
        Me.Label6.Text = "While there is currently only one person doing the actual code (Alex Marlow) he" & _
            " couldn't do it without a good team of testers following behind him and pointing" & _
            " out his mistakes. These folks are as follows:"
        '
        'LabelGradient3
        '
        Me.LabelGradient3.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelGradient3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient3.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient3.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient3.Image = CType(resources.GetObject("LabelGradient3.Image"), System.Drawing.Image)
        Me.LabelGradient3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient3.Location = New System.Drawing.Point(0, 0)
        Me.LabelGradient3.Name = "LabelGradient3"
        Me.LabelGradient3.Size = New System.Drawing.Size(264, 23)
        Me.LabelGradient3.TabIndex = 59
        Me.LabelGradient3.Text = "       BOSS Professional Dev Team"
        Me.LabelGradient3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlCommercial
        '
        Me.pnlCommercial.Controls.Add(Me.lnkNevron)
        Me.pnlCommercial.Controls.Add(Me.lnkDevExpress)
        Me.pnlCommercial.Controls.Add(Me.Label13)
        Me.pnlCommercial.Controls.Add(Me.LabelGradient4)
        Me.pnlCommercial.Location = New System.Drawing.Point(224, 136)
        Me.pnlCommercial.Name = "pnlCommercial"
        Me.pnlCommercial.Size = New System.Drawing.Size(280, 216)
        Me.pnlCommercial.TabIndex = 64
        Me.pnlCommercial.Visible = False
        '
        'lnkNevron
        '
        Me.lnkNevron.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkNevron.Location = New System.Drawing.Point(48, 176)
        Me.lnkNevron.Name = "lnkNevron"
        Me.lnkNevron.Size = New System.Drawing.Size(176, 23)
        Me.lnkNevron.TabIndex = 62
        Me.lnkNevron.TabStop = True
        Me.lnkNevron.Text = "Nevron Charting Component"
        '
        'lnkDevExpress
        '
        Me.lnkDevExpress.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkDevExpress.Location = New System.Drawing.Point(56, 148)
        Me.lnkDevExpress.Name = "lnkDevExpress"
        Me.lnkDevExpress.Size = New System.Drawing.Size(160, 23)
        Me.lnkDevExpress.TabIndex = 61
        Me.lnkDevExpress.TabStop = True
        Me.lnkDevExpress.Text = "DevExpress Components"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(9, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(266, 115)
        Me.Label13.TabIndex = 60
        Me.Label13.Text = "A developer could drive themselves crazy if they had to code all the components u" & _
            "sed in an application. This is where 3rd part components come in. With BOSS we u" & _
            "se two packages from the companies listed below and if you are a developer for ." & _
            "NET we heartily recommend these companies."
        '
        'LabelGradient4
        '
        Me.LabelGradient4.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient4.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelGradient4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient4.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient4.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient4.Image = CType(resources.GetObject("LabelGradient4.Image"), System.Drawing.Image)
        Me.LabelGradient4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient4.Location = New System.Drawing.Point(0, 0)
        Me.LabelGradient4.Name = "LabelGradient4"
        Me.LabelGradient4.Size = New System.Drawing.Size(280, 23)
        Me.LabelGradient4.TabIndex = 59
        Me.LabelGradient4.Text = "       Commercial Components in BOSS"
        Me.LabelGradient4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlCredits
        '
        Me.pnlCredits.Controls.Add(Me.Label3)
        Me.pnlCredits.Controls.Add(Me.Label15)
        Me.pnlCredits.Controls.Add(Me.LabelGradient2)
        Me.pnlCredits.Location = New System.Drawing.Point(224, 136)
        Me.pnlCredits.Name = "pnlCredits"
        Me.pnlCredits.Size = New System.Drawing.Size(280, 216)
        Me.pnlCredits.TabIndex = 62
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(264, 88)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "So we have set this page aside to provide some info about the people; and componen" & _
            "t companies we believe have been instrumental in the development and future succ" & _
            "ess of this software."
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 29)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(272, 80)
        Me.Label15.TabIndex = 60
        Me.Label15.Text = "Developing software is much more than just the developer and their IV drip of caff" & _
            "iene; and CalsaRel believes that everyone that is involved with the development " & _
            "of BOSS deserves some recognition."
        '
        'LabelGradient2
        '
        Me.LabelGradient2.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelGradient2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient2.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient2.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient2.Image = CType(resources.GetObject("LabelGradient2.Image"), System.Drawing.Image)
        Me.LabelGradient2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient2.Location = New System.Drawing.Point(0, 0)
        Me.LabelGradient2.Name = "LabelGradient2"
        Me.LabelGradient2.Size = New System.Drawing.Size(280, 23)
        Me.LabelGradient2.TabIndex = 59
        Me.LabelGradient2.Text = "       BOSS Professional Credits"
        Me.LabelGradient2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelGradient1
        '
        Me.LabelGradient1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelGradient1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient1.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient1.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient1.Image = CType(resources.GetObject("LabelGradient1.Image"), System.Drawing.Image)
        Me.LabelGradient1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient1.Location = New System.Drawing.Point(18, 112)
        Me.LabelGradient1.Name = "LabelGradient1"
        Me.LabelGradient1.Size = New System.Drawing.Size(485, 23)
        Me.LabelGradient1.TabIndex = 58
        Me.LabelGradient1.Text = "       Program Credits"
        Me.LabelGradient1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AboutBoss
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(530, 507)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutBoss"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AboutBoss"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlBackup.ResumeLayout(False)
        Me.pnlFreeware.ResumeLayout(False)
        Me.pnlDev.ResumeLayout(False)
        Me.pnlCommercial.ResumeLayout(False)
        Me.pnlCredits.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
