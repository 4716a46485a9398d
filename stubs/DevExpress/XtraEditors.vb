' Stand-in for the DevExpress WinForms editors (DevExpress.XtraEditors, .Controls, .Repository, .Container),
' which cannot be had here. Each editor is the WinForms control it resembles; its Properties object passes its
' settings on to that control. Look-and-style settings are kept, font and colours applied.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors.Controls

    ''' <summary>
    ''' Stands each DevExpress editor in for a plain WinForms control. Each editor's constructor
    ''' creates its Properties item and sets the item's OwnerEdit to itself, so most settings read
    ''' or written through Properties act straight on that control. Where a setting needs the
    ''' control to react, the item raises a Changed event that the control handles. ButtonEdit adds
    ''' a docked Button for each EditorButton that has none yet, and ProgressBarControl pulls its
    ''' position back within Maximum and repaints. Tool tips set on an editor go to its
    ''' ToolTipController, or to ToolTipController.DefaultTip when none is set.
    ''' </summary>
    Public Enum BorderStyles
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
        [Default]
        Office
    End Enum

    Public Enum ButtonPredefines
        Glyph = -5
        Close = 0
        Right
        Left
        Up
        Down
        OK
        Plus
        Minus
        Redo
        Undo
        Combo
        Ellipsis
        Delete
        DropDown
        SpinUp
        SpinDown
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    ''' <summary>A button on a ButtonEdit (or a drop-down arrow on other editors, where it is only kept).</summary>
    Public Class EditorButton
        Public Caption As String = ""
        Friend Shown As Button
        Private mVisible As Boolean = True

        ''' <summary>Whether the ButtonEdit shows the button.</summary>
        Public Property Visible() As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                If Shown IsNot Nothing Then Shown.Visible = value
            End Set
        End Property

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The kind is dropped here, while DevExpress's EditorButton keeps it as its Kind and draws
        ''' the matching glyph. A ButtonEdit in this stub therefore shows the caption, or "..." when
        ''' it is empty, for every button.
        ''' </summary>
        Public Sub New(ByVal kind As ButtonPredefines)
        End Sub

        ''' <summary>
        ''' Only the caption is kept; kind, width, enabled, visible, left placement, image and
        ''' shortcut are ignored. A button passed visible False still shows here, unlike DevExpress,
        ''' which applies these arguments to the new button.
        ''' </summary>
        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, _
                       ByVal visible As Boolean, ByVal isLeft As Boolean, ByVal imageAlignment As HorzAlignment, ByVal image As Image, _
                       ByVal style As ViewStyle, Optional ByVal shortcut As Object = Nothing)
            Me.Caption = caption
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)

        Friend Event Changed As EventHandler

        Public Sub AddRange(ByVal buttons() As EditorButton)
            For Each b As EditorButton In buttons
                Add(b)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As EditorButton)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ChangingEventArgs
        Inherits CancelEventArgs

        Private mNew As Object

        Public Sub New(ByVal newValue As Object)
            mNew = newValue
        End Sub

        Public Property NewValue() As Object
            Get
                Return mNew
            End Get
            Set(ByVal value As Object)
                mNew = value
            End Set
        End Property
    End Class

    Public Delegate Sub ChangingEventHandler(ByVal sender As Object, ByVal e As ChangingEventArgs)

    Public Class ButtonPressedEventArgs
        Inherits EventArgs

        Private mButton As EditorButton

        Public Sub New(ByVal button As EditorButton)
            mButton = button
        End Sub

        Public ReadOnly Property Button() As EditorButton
            Get
                Return mButton
            End Get
        End Property
    End Class

    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)

    Public Class ComboBoxItemCollection
        Private owner As ComboBox

        Friend Sub New(ByVal owner As ComboBox)
            Me.owner = owner
        End Sub

        Public Sub Add(ByVal item As Object)
            owner.Items.Add(item)
        End Sub

        ''' <summary>An edit value set before its item was there (as designers do) selects the item.</summary>
        Public Sub AddRange(ByVal items() As Object)
            owner.Items.AddRange(items)
            If owner.SelectedIndex < 0 AndAlso owner.Items.Contains(owner.Text) Then owner.SelectedItem = owner.Text
        End Sub

        Public Sub Clear()
            owner.Items.Clear()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>
    ''' The settings object of an editor (its Properties). Set on an editor, each setting goes to the
    ''' control; a free-standing item (a bar's or grid's repository) keeps them.
    ''' </summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Protected Friend OwnerEdit As Control
        Private mStyle As ViewStyle
        Private mEnabled As Boolean = True
        Public Name As String
        Public BorderStyle As BorderStyles
        Public StyleDisabled As ViewStyle
        Public AllowFocused As Boolean = True
        Public AutoHeight As Boolean = True
        Public ReadOnly LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Buttons As New EditorButtonCollection

        Public Property Style() As ViewStyle
            Get
                Return mStyle
            End Get
            Set(ByVal value As ViewStyle)
                mStyle = value
                If value IsNot Nothing Then value.ApplyTo(OwnerEdit)
            End Set
        End Property

        ''' <summary>One value with the editor's own Enabled.</summary>
        Public Property Enabled() As Boolean
            Get
                If OwnerEdit IsNot Nothing Then Return OwnerEdit.Enabled
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value
                If OwnerEdit IsNot Nothing Then OwnerEdit.Enabled = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private ReadOnly Property Box() As TextBoxBase
            Get
                Return TryCast(OwnerEdit, TextBoxBase)
            End Get
        End Property

        Public Property MaxLength() As Integer
            Get
                Return Box.MaxLength
            End Get
            Set(ByVal value As Integer)
                ' A value of 0 or less is ignored and keeps the previous limit. In DevExpress, 0
                ' means the editor has no length limit.
                If value > 0 Then Box.MaxLength = value
            End Set
        End Property

        Public Property [ReadOnly]() As Boolean
            Get
                Return Box.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                Box.ReadOnly = value
            End Set
        End Property

        Public Property PasswordChar() As Char
            Get
                Return DirectCast(OwnerEdit, TextBox).PasswordChar
            End Get
            Set(ByVal value As Char)
                DirectCast(OwnerEdit, TextBox).PasswordChar = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItem

        Private mItems As ComboBoxItemCollection

        Public ReadOnly Property Items() As ComboBoxItemCollection
            Get
                If mItems Is Nothing Then mItems = New ComboBoxItemCollection(DirectCast(OwnerEdit, ComboBox))
                Return mItems
            End Get
        End Property

        Public Property TextEditStyle() As TextEditStyles
            Get
                If DirectCast(OwnerEdit, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then Return TextEditStyles.DisableTextEditor
                Return TextEditStyles.Standard
            End Get
            Set(ByVal value As TextEditStyles)
                ' HideTextEditor and DisableTextEditor both become DropDownList, so HideTextEditor
                ' reads back as DisableTextEditor. DevExpress keeps the style as set, and there
                ' HideTextEditor hides the text box itself.
                DirectCast(OwnerEdit, ComboBox).DropDownStyle = If(value = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            End Set
        End Property
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItem

        Public UseCtrlIncrement As Boolean

        ''' <summary>
        ''' The range of what the user types or spins to; a value set in code is taken as it is. Both 0 (the
        ''' default) mean no limits.
        ''' </summary>
        Public MinValue, MaxValue As Decimal

        Friend Function Limit(ByVal value As Decimal) As Decimal
            If MinValue = 0 AndAlso MaxValue = 0 Then Return value
            Return Math.Max(MinValue, Math.Min(MaxValue, value))
        End Function
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Public Property Caption() As String
            Get
                Return OwnerEdit.Text
            End Get
            Set(ByVal value As String)
                OwnerEdit.Text = value
            End Set
        End Property
    End Class

    ''' <summary>Settings of a progress bar: range, the two colours of its gradient, the percentage title.</summary>
    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem

        Private mMaximum As Integer = 100
        Private mStart As Color = SystemColors.Highlight
        Private mEnd As Color = SystemColors.Highlight
        Private mShowTitle As Boolean

        Friend Event Changed As EventHandler

        Public Property Maximum() As Integer
            Get
                Return mMaximum
            End Get
            Set(ByVal value As Integer)
                mMaximum = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property StartColor() As Color
            Get
                Return mStart
            End Get
            Set(ByVal value As Color)
                mStart = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property EndColor() As Color
            Get
                Return mEnd
            End Get
            Set(ByVal value As Color)
                mEnd = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ShowTitle() As Boolean
            Get
                Return mShowTitle
            End Get
            Set(ByVal value As Boolean)
                mShowTitle = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Friend Module EditHelpers
        Friend Sub SetTip(ByVal ctl As Control, ByVal controller As ToolTipController, ByVal text As String)
            If controller IsNot Nothing Then
                controller.SetToolTip(ctl, text)
            Else
                ToolTipController.DefaultTip.SetToolTip(ctl, text)
            End If
        End Sub
    End Module

    ''' <summary>A Button with a DevExpress style and hint.</summary>
    Public Class SimpleButton
        Inherits Button

        Private mStyle As ViewStyle
        Private mToolTip As String = ""
        Public ToolTipController As ToolTipController
        Public GlyphAlignment As HorzAlignment

        Public Property Style() As ViewStyle
            Get
                Return mStyle
            End Get
            Set(ByVal value As ViewStyle)
                mStyle = value
                If value IsNot Nothing Then value.ApplyTo(Me)
            End Set
        End Property

        Public Property ToolTip() As String
            Get
                Return mToolTip
            End Get
            Set(ByVal value As String)
                mToolTip = value
                SetTip(Me, ToolTipController, value)
            End Set
        End Property
    End Class

    ''' <summary>A TextBox; EditValue is its text.</summary>
    Public Class TextEdit
        Inherits TextBox

        Private mProperties As New RepositoryItemTextEdit
        Private mToolTip As String = ""
        Public ToolTipController As ToolTipController
        Public MenuManager As Object
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            mProperties.OwnerEdit = Me
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property Properties() As RepositoryItemTextEdit
            Get
                Return mProperties
            End Get
        End Property

        Public Property EditValue() As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse value Is DBNull.Value Then
                    Text = ""
                Else
                    Text = value.ToString()
                End If
            End Set
        End Property

        Public Property ToolTip() As String
            Get
                Return mToolTip
            End Get
            Set(ByVal value As String)
                mToolTip = value
                SetTip(Me, ToolTipController, value)
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

    ''' <summary>A multi-line TextEdit.</summary>
    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Multiline = True
            ScrollBars = ScrollBars.Vertical
        End Sub
    End Class

    ''' <summary>A TextEdit with a button for each of its Properties.Buttons; a click raises ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit

        Public Event ButtonClick As ButtonPressedEventHandler

        Public Sub New()
            AddHandler Properties.Buttons.Changed, AddressOf ShowButtons
        End Sub

        Private Sub ShowButtons(ByVal sender As Object, ByVal e As EventArgs)
            For Each eb As EditorButton In Properties.Buttons
                If eb.Shown IsNot Nothing Then Continue For
                Dim b As New Button
                eb.Shown = b
                b.Visible = eb.Visible
                b.Text = If(eb.Caption <> "", eb.Caption, "...")
                b.Dock = DockStyle.Right
                b.Width = 24
                b.Cursor = Cursors.Default
                b.Tag = eb
                AddHandler b.Click, AddressOf ButtonClicked
                Controls.Add(b)
            Next
        End Sub

        Private Sub ButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent ButtonClick(Me, New ButtonPressedEventArgs(DirectCast(DirectCast(sender, Button).Tag, EditorButton)))
        End Sub
    End Class

    ''' <summary>A CheckBox; Properties.Caption is its text, EditValue its state.</summary>
    Public Class CheckEdit
        Inherits CheckBox

        Private mProperties As New RepositoryItemCheckEdit
        Private mToolTip As String = ""
        Public ToolTipController As ToolTipController

        Public Sub New()
            mProperties.OwnerEdit = Me
            AutoSize = False
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property Properties() As RepositoryItemCheckEdit
            Get
                Return mProperties
            End Get
        End Property

        Public Property EditValue() As Object
            Get
                Return Checked
            End Get
            Set(ByVal value As Object)
                Checked = (value IsNot Nothing AndAlso value IsNot DBNull.Value AndAlso CBool(value))
            End Set
        End Property

        Public Property ToolTip() As String
            Get
                Return mToolTip
            End Get
            Set(ByVal value As String)
                mToolTip = value
                SetTip(Me, ToolTipController, value)
            End Set
        End Property
    End Class

    ''' <summary>A ComboBox; EditValue is the chosen item (or the typed text).</summary>
    Public Class ComboBoxEdit
        Inherits ComboBox

        Private mProperties As New RepositoryItemComboBox
        Public ToolTipController As ToolTipController
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            mProperties.OwnerEdit = Me
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property Properties() As RepositoryItemComboBox
            Get
                Return mProperties
            End Get
        End Property

        Public Property EditValue() As Object
            Get
                If SelectedItem IsNot Nothing Then Return SelectedItem
                Return Text
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse value Is DBNull.Value Then
                    SelectedIndex = -1
                    Text = ""
                ElseIf Items.Contains(value) Then
                    SelectedItem = value
                Else
                    SelectedIndex = -1
                    Text = value.ToString()
                End If
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

    ''' <summary>
    ''' A NumericUpDown; EditValue is a Decimal. EditValueChanging comes before each change and may cancel it.
    ''' Text set in code (a keypad appending to it) stays as written until the value is read.
    ''' </summary>
    Public Class SpinEdit
        Inherits NumericUpDown

        Private mProperties As New RepositoryItemSpinEdit
        Private mToolTip As String = ""
        Public ToolTipController As ToolTipController
        Public Event EditValueChanging As ChangingEventHandler
        Public Event EditValueChanged As EventHandler

        Private settingText As Boolean

        Public Sub New()
            mProperties.OwnerEdit = Me
            Minimum = Decimal.MinValue
            Maximum = Decimal.MaxValue
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property Properties() As RepositoryItemSpinEdit
            Get
                Return mProperties
            End Get
        End Property

        Public Property EditValue() As Object
            Get
                Return Value
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse value Is DBNull.Value Then value = 0D
                ChangeTo(CDec(value))
            End Set
        End Property

        Public Property ToolTip() As String
            Get
                Return mToolTip
            End Get
            Set(ByVal value As String)
                mToolTip = value
                SetTip(Me, ToolTipController, value)
            End Set
        End Property

        Public Overrides Property Text() As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                settingText = True
                MyBase.Text = value
                settingText = False
            End Set
        End Property

        ''' <summary>Shows the value with as many decimals as it holds (1.5 typed shows as 1.5).</summary>
        Private Sub ChangeTo(ByVal newValue As Decimal)
            If newValue <> Value Then
                Dim e As New ChangingEventArgs(newValue)
                RaiseEvent EditValueChanging(Me, e)
                If Not e.Cancel Then Value = CDec(e.NewValue)
            End If
            DecimalPlaces = (Decimal.GetBits(Value)(3) >> 16) And &HFF
            UpdateEditText()
        End Sub

        ''' <summary>
        ''' Showing the same text again raises no TextChanged, which would leave ChangingText set: the next
        ''' text set in code would then not count as typed and the value would not be read from it.
        ''' Typed text goes through ValidateEditText, within MinValue and MaxValue: Mono's own reading of it,
        ''' as the box is left, would take it as it is.
        ''' </summary>
        Protected Overrides Sub UpdateEditText()
            If UserEdit AndAlso Not settingText Then
                ValidateEditText()
                Return
            End If
            MyBase.UpdateEditText()
            ChangingText = False
        End Sub

        Public Overrides Sub UpButton()
            ChangeTo(mProperties.Limit(Value + Increment))
        End Sub

        Public Overrides Sub DownButton()
            ChangeTo(mProperties.Limit(Value - Increment))
        End Sub

        Protected Overrides Sub ValidateEditText()
            If settingText Then Return
            ' The typed text is taken once: reading Value while UserEdit holds would validate it again.
            UserEdit = False
            Dim typed As Decimal
            If Decimal.TryParse(Text, typed) Then
                ChangeTo(mProperties.Limit(typed))
            Else
                UpdateEditText()
            End If
        End Sub

        ''' <summary>
        ''' A number typed raises EditValueChanged at once; the value is taken from the text, within MinValue
        ''' and MaxValue, when it is read or the box is left.
        ''' </summary>
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Dim typed As Decimal
            If UserEdit AndAlso Not settingText AndAlso Decimal.TryParse(Text, typed) Then RaiseEvent EditValueChanged(Me, e)
        End Sub

        ''' <summary>The text shows the new value before the handlers run (they may read Text).</summary>
        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            UpdateEditText()
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

    ''' <summary>A colour swatch; its button opens the colour dialog. EditValue and Color are the colour.</summary>
    Public Class ColorEdit
        Inherits Control

        Private mProperties As New RepositoryItem
        Private mColor As Color = Color.Black
        Private WithEvents btnPick As New Button
        Public ToolTipController As ToolTipController
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            mProperties.OwnerEdit = Me
            btnPick.Text = "..."
            btnPick.Dock = DockStyle.Right
            btnPick.Width = 24
            Controls.Add(btnPick)
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property Properties() As RepositoryItem
            Get
                Return mProperties
            End Get
        End Property

        Public Property Color() As Color
            Get
                Return mColor
            End Get
            Set(ByVal value As Color)
                If value = mColor Then Return
                mColor = value
                Invalidate()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property EditValue() As Object
            Get
                Return mColor
            End Get
            Set(ByVal value As Object)
                If TypeOf value Is Color Then Color = DirectCast(value, Color)
            End Set
        End Property

        ''' <summary>
        ''' The button opens the standard Windows colour dialog, whereas DevExpress's ColorEdit
        ''' drops down its own popup of colour palettes.
        ''' </summary>
        Private Sub btnPick_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPick.Click
            Using dlg As New ColorDialog
                dlg.Color = mColor
                If dlg.ShowDialog(Me) = DialogResult.OK Then Color = dlg.Color
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As New Rectangle(2, 2, Math.Max(0, Width - btnPick.Width - 5), Math.Max(0, Height - 5))
            Using b As New SolidBrush(mColor)
                e.Graphics.FillRectangle(b, r)
            End Using
            e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
        End Sub
    End Class

    ''' <summary>A ListBox.</summary>
    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize

        Private mStyle As ViewStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property Style() As ViewStyle
            Get
                Return mStyle
            End Get
            Set(ByVal value As ViewStyle)
                mStyle = value
                If value IsNot Nothing Then value.ApplyTo(Me)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A progress bar painted as a gradient from Properties.StartColor to EndColor; EditValue is the
    ''' position, Properties.Maximum the end, and ShowTitle writes the percentage on it.
    ''' </summary>
    Public Class ProgressBarControl
        Inherits Control

        Private WithEvents mProperties As New RepositoryItemProgressBar
        Private mPosition As Integer
        Private mToolTip As String = ""
        Public ToolTipController As ToolTipController

        Public Sub New()
            mProperties.OwnerEdit = Me
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
        Public ReadOnly Property Properties() As RepositoryItemProgressBar
            Get
                Return mProperties
            End Get
        End Property

        Public Property EditValue() As Object
            Get
                Return mPosition
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse value Is DBNull.Value Then value = 0
                mPosition = Math.Max(0, Math.Min(mProperties.Maximum, CInt(value)))
                Invalidate()
            End Set
        End Property

        Public Sub Increment(ByVal value As Integer)
            EditValue = mPosition + value
        End Sub

        Public Property ToolTip() As String
            Get
                Return mToolTip
            End Get
            Set(ByVal value As String)
                mToolTip = value
                SetTip(Me, ToolTipController, value)
            End Set
        End Property

        Private Sub mProperties_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles mProperties.Changed
            If mPosition > mProperties.Maximum Then mPosition = mProperties.Maximum
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Dim span As Integer = mProperties.Maximum
            Dim fraction As Double = If(span > 0, mPosition / span, 0)
            Dim w As Integer = CInt((Width - 2) * fraction)
            If w > 0 AndAlso Height > 2 Then
                Dim r As New Rectangle(1, 1, w, Height - 2)
                Using b As New Drawing2D.LinearGradientBrush(New Rectangle(1, 1, Math.Max(1, Width - 2), Height - 2), mProperties.StartColor, mProperties.EndColor, Drawing2D.LinearGradientMode.Horizontal)
                    g.FillRectangle(b, r)
                End Using
            End If
            g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            If mProperties.ShowTitle Then
                TextRenderer.DrawText(g, CInt(fraction * 100) & "%", Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub
    End Class

    ''' <summary>Keeps a shared border and style for the editors that name it.</summary>
    Public Class StyleController
        Inherits Component
        Implements ISupportInitialize

        Public BorderStyle As BorderStyles
        Public ButtonsStyle As BorderStyles
        Public Style As ViewStyle
        Public StyleDisabled As ViewStyle

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Container

    ''' <summary>A component whose editors share one tool tip controller (the BarManager is one).</summary>
    Public Class ComponentEditorContainer
        Inherits Component

        Public ToolTipController As ToolTipController
    End Class

End Namespace
