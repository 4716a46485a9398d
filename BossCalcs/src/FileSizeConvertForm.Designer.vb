Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports BossMisc
Partial Class FileSizeConvertForm
    Inherits BossMisc.PluginPageForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents sesize As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents cbFrom As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cbTo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents tResult As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnConvert As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bDecimal As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bZero As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bOne As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bTwo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bThree As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bFour As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bFive As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bSix As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bSeven As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bEight As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bNine As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents tPaper As DevExpress.XtraEditors.MemoEdit

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FileSizeConvertForm))
        Me.Label2 = New System.Windows.Forms.Label
        Me.sesize = New DevExpress.XtraEditors.SpinEdit
        Me.cbFrom = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbTo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.bDecimal = New DevExpress.XtraEditors.SimpleButton
        Me.bZero = New DevExpress.XtraEditors.SimpleButton
        Me.bOne = New DevExpress.XtraEditors.SimpleButton
        Me.bTwo = New DevExpress.XtraEditors.SimpleButton
        Me.bThree = New DevExpress.XtraEditors.SimpleButton
        Me.bFour = New DevExpress.XtraEditors.SimpleButton
        Me.bFive = New DevExpress.XtraEditors.SimpleButton
        Me.bSix = New DevExpress.XtraEditors.SimpleButton
        Me.bSeven = New DevExpress.XtraEditors.SimpleButton
        Me.bEight = New DevExpress.XtraEditors.SimpleButton
        Me.bNine = New DevExpress.XtraEditors.SimpleButton
        Me.bClear = New DevExpress.XtraEditors.SimpleButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.tResult = New DevExpress.XtraEditors.TextEdit
        Me.btnConvert = New DevExpress.XtraEditors.SimpleButton
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.tPaper = New DevExpress.XtraEditors.MemoEdit
        Me.pnlHeader.SuspendLayout()
        Me.pnlPage.SuspendLayout()
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sesize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tResult.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tPaper.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.DockPadding.All = 4
        Me.pnlHeader.Name = "pnlHeader"
        '
        'picPluginGraphic
        '
        Me.picPluginGraphic.Image = CType(resources.GetObject("picPluginGraphic.Image"), System.Drawing.Image)
        Me.picPluginGraphic.Name = "picPluginGraphic"
        '
        'pnlPage
        '
        Me.pnlPage.Controls.Add(Me.tPaper)
        Me.pnlPage.Controls.Add(Me.btnConvert)
        Me.pnlPage.Controls.Add(Me.tResult)
        Me.pnlPage.Controls.Add(Me.Label4)
        Me.pnlPage.Controls.Add(Me.bClear)
        Me.pnlPage.Controls.Add(Me.bNine)
        Me.pnlPage.Controls.Add(Me.bEight)
        Me.pnlPage.Controls.Add(Me.bSeven)
        Me.pnlPage.Controls.Add(Me.bSix)
        Me.pnlPage.Controls.Add(Me.bFive)
        Me.pnlPage.Controls.Add(Me.bFour)
        Me.pnlPage.Controls.Add(Me.bThree)
        Me.pnlPage.Controls.Add(Me.bTwo)
        Me.pnlPage.Controls.Add(Me.bOne)
        Me.pnlPage.Controls.Add(Me.bZero)
        Me.pnlPage.Controls.Add(Me.bDecimal)
        Me.pnlPage.Controls.Add(Me.PictureBox1)
        Me.pnlPage.Controls.Add(Me.cbTo)
        Me.pnlPage.Controls.Add(Me.Label3)
        Me.pnlPage.Controls.Add(Me.cbFrom)
        Me.pnlPage.Controls.Add(Me.sesize)
        Me.pnlPage.Controls.Add(Me.Label2)
        Me.pnlPage.DockPadding.All = 3
        Me.pnlPage.Name = "pnlPage"
        '
        'lPluginTitle
        '
        Me.lPluginTitle.Name = "lPluginTitle"
        Me.lPluginTitle.Text = "File Size Converter"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(31, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 23)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Convert:"
        '
        'sesize
        '
        Me.sesize.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sesize.Location = New System.Drawing.Point(87, 16)
        Me.sesize.Name = "sesize"
        Me.sesize.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.sesize.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.sesize.Properties.MaxValue = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.sesize.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.sesize.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.sesize.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                        Or DevExpress.Utils.StyleOptions.UseForeColor), DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.WhiteSmoke)
        Me.sesize.Properties.UseCtrlIncrement = False
        Me.sesize.Size = New System.Drawing.Size(72, 22)
        Me.sesize.TabIndex = 6
        '
        'cbFrom
        '
        Me.cbFrom.EditValue = "Byte"
        Me.cbFrom.Location = New System.Drawing.Point(167, 16)
        Me.cbFrom.Name = "cbFrom"
        Me.cbFrom.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cbFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbFrom.Properties.Items.AddRange(New Object() {"Byte", "Kilobyte (KB)", "Megabyte (MB)", "Gigabyte (GB)", "Terabyte (TB)", "Petabyte (PB)"})
        Me.cbFrom.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.cbFrom.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                        Or DevExpress.Utils.StyleOptions.UseForeColor), DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.SystemColors.ControlDark)
        Me.cbFrom.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbFrom.Size = New System.Drawing.Size(130, 22)
        Me.cbFrom.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(298, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 23)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "To"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbTo
        '
        Me.cbTo.EditValue = "Byte"
        Me.cbTo.Location = New System.Drawing.Point(359, 16)
        Me.cbTo.Name = "cbTo"
        Me.cbTo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.cbTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbTo.Properties.Items.AddRange(New Object() {"Byte", "Kilobyte (KB)", "Megabyte (MB)", "Gigabyte (GB)", "Terabyte (TB)", "Petabyte (PB)"})
        Me.cbTo.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.cbTo.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                        Or DevExpress.Utils.StyleOptions.UseForeColor), DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.SystemColors.ControlDark)
        Me.cbTo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbTo.Size = New System.Drawing.Size(130, 22)
        Me.cbTo.TabIndex = 9
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(39, 112)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'bDecimal
        '
        Me.bDecimal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bDecimal.Location = New System.Drawing.Point(127, 208)
        Me.bDecimal.Name = "bDecimal"
        Me.bDecimal.Size = New System.Drawing.Size(40, 23)
        Me.bDecimal.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.bDecimal.TabIndex = 12
        Me.bDecimal.Text = "."
        '
        'bZero
        '
        Me.bZero.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bZero.Location = New System.Drawing.Point(79, 208)
        Me.bZero.Name = "bZero"
        Me.bZero.Size = New System.Drawing.Size(40, 23)
        Me.bZero.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.bZero.TabIndex = 13
        Me.bZero.Text = "0"
        '
        'bOne
        '
        Me.bOne.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bOne.Location = New System.Drawing.Point(79, 176)
        Me.bOne.Name = "bOne"
        Me.bOne.Size = New System.Drawing.Size(40, 23)
        Me.bOne.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.bOne.TabIndex = 14
        Me.bOne.Text = "1"
        '
        'bTwo
        '
        Me.bTwo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bTwo.Location = New System.Drawing.Point(127, 176)
        Me.bTwo.Name = "bTwo"
        Me.bTwo.Size = New System.Drawing.Size(40, 23)
        Me.bTwo.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.bTwo.TabIndex = 15
        Me.bTwo.Text = "2"
        '
        'bThree
        '
        Me.bThree.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bThree.Location = New System.Drawing.Point(175, 176)
        Me.bThree.Name = "bThree"
        Me.bThree.Size = New System.Drawing.Size(40, 23)
        Me.bThree.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.bThree.TabIndex = 16
        Me.bThree.Text = "3"
        '
        'bFour
        '
        Me.bFour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bFour.Location = New System.Drawing.Point(79, 144)
        Me.bFour.Name = "bFour"
        Me.bFour.Size = New System.Drawing.Size(40, 23)
        Me.bFour.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.bFour.TabIndex = 17
        Me.bFour.Text = "4"
        '
        'bFive
        '
        Me.bFive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bFive.Location = New System.Drawing.Point(127, 144)
        Me.bFive.Name = "bFive"
        Me.bFive.Size = New System.Drawing.Size(40, 23)
        Me.bFive.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.bFive.TabIndex = 18
        Me.bFive.Text = "5"
        '
        'bSix
        '
        Me.bSix.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bSix.Location = New System.Drawing.Point(175, 144)
        Me.bSix.Name = "bSix"
        Me.bSix.Size = New System.Drawing.Size(40, 23)
        Me.bSix.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.bSix.TabIndex = 19
        Me.bSix.Text = "6"
        '
        'bSeven
        '
        Me.bSeven.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bSeven.Location = New System.Drawing.Point(79, 112)
        Me.bSeven.Name = "bSeven"
        Me.bSeven.Size = New System.Drawing.Size(40, 23)
        Me.bSeven.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.bSeven.TabIndex = 20
        Me.bSeven.Text = "7"
        '
        'bEight
        '
        Me.bEight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bEight.Location = New System.Drawing.Point(127, 112)
        Me.bEight.Name = "bEight"
        Me.bEight.Size = New System.Drawing.Size(40, 23)
        Me.bEight.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.bEight.TabIndex = 21
        Me.bEight.Text = "8"
        '
        'bNine
        '
        Me.bNine.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bNine.Location = New System.Drawing.Point(175, 112)
        Me.bNine.Name = "bNine"
        Me.bNine.Size = New System.Drawing.Size(40, 23)
        Me.bNine.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.bNine.TabIndex = 22
        Me.bNine.Text = "9"
        '
        'bClear
        '
        Me.bClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bClear.Location = New System.Drawing.Point(175, 208)
        Me.bClear.Name = "bClear"
        Me.bClear.Size = New System.Drawing.Size(40, 23)
        Me.bClear.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.Color.Red)
        Me.bClear.TabIndex = 23
        Me.bClear.Text = "C"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(31, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Result:"
        '
        'tResult
        '
        Me.tResult.EditValue = ""
        Me.tResult.Location = New System.Drawing.Point(79, 72)
        Me.tResult.Name = "tResult"
        Me.tResult.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.tResult.Properties.ReadOnly = True
        Me.tResult.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.tResult.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                        Or DevExpress.Utils.StyleOptions.UseForeColor), DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.WhiteSmoke, System.Drawing.SystemColors.ControlDarkDark)
        Me.tResult.Size = New System.Drawing.Size(409, 22)
        Me.tResult.TabIndex = 25
        '
        'btnConvert
        '
        Me.btnConvert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConvert.Location = New System.Drawing.Point(415, 42)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnConvert.TabIndex = 26
        Me.btnConvert.Text = "Convert"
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
        'tPaper
        '
        Me.tPaper.EditValue = ""
        Me.tPaper.Location = New System.Drawing.Point(231, 112)
        Me.tPaper.Name = "tPaper"
        Me.tPaper.Properties.AllowFocused = False
        Me.tPaper.Properties.ReadOnly = True
        Me.tPaper.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Far, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.tPaper.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", CType(((DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor) _
                        Or DevExpress.Utils.StyleOptions.UseForeColor), DevExpress.Utils.StyleOptions), True, False, False, DevExpress.Utils.HorzAlignment.Far, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        Me.tPaper.Size = New System.Drawing.Size(257, 216)
        Me.tPaper.TabIndex = 27
        '
        'FileSizeConvertForm
        '
        Me.Name = "FileSizeConvertForm"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlPage.ResumeLayout(False)
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sesize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tResult.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tPaper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
