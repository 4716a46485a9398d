' Stand-in for the DevExpress WinForms suite (DevExpress.Utils and DevExpress.LookAndFeel), which
' cannot be had here: style objects are kept and, where it is simple, their font and colours applied.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    <Flags()> Public Enum StyleOptions
        None = 0
        StyleEnabled = 1
        UseBackColor = 2
        UseForeColor = 4
        UseFont = 8
        UseDrawEndEllipsis = 16
        UseDrawFocusRect = 32
        UseDrawFocusRectangle = 32
        UseHorzAlignment = 64
        UseImage = 128
        UseWordWrap = 256
        UseVertAlignment = 512
        UseBorderColor = 1024
        [Default] = 1
        All = 2047
        StyleUseAllOptions = 2047
    End Enum

    ''' <summary>A named set of font and colours; StyleOptions say which of them a control takes.</summary>
    Public Class ViewStyle
        Public Font As Font
        Public Options As StyleOptions
        Public BackColor As Color = Color.Empty
        Public ForeColor As Color = Color.Empty

        Public Sub New(ByVal name As String)
        End Sub

        Public Sub New(ByVal name As String, ByVal parentName As String, ByVal font As Font, ByVal imageName As String, _
                       ByVal options As StyleOptions, ByVal wordWrap As Boolean, ByVal drawFocusRect As Boolean, _
                       ByVal drawEndEllipsis As Boolean, ByVal hAlignment As HorzAlignment, ByVal vAlignment As VertAlignment, _
                       ByVal image As Image, ByVal backColor As Color, ByVal foreColor As Color)
            Me.Font = font
            Me.Options = options
            Me.BackColor = backColor
            Me.ForeColor = foreColor
        End Sub

        ''' <summary>Gives the control the font and colours this style is set to use.</summary>
        Public Sub ApplyTo(ByVal ctl As Control)
            If ctl Is Nothing Then Return
            If (Options And StyleOptions.UseFont) <> 0 AndAlso Font IsNot Nothing Then ctl.Font = Font
            If (Options And StyleOptions.UseBackColor) <> 0 AndAlso Not BackColor.IsEmpty Then ctl.BackColor = BackColor
            If (Options And StyleOptions.UseForeColor) <> 0 AndAlso Not ForeColor.IsEmpty Then ctl.ForeColor = ForeColor
        End Sub
    End Class

    ''' <summary>Shows hints through a WinForms ToolTip; shape and style settings are kept.</summary>
    Public Class ToolTipController
        Inherits Component

        Private tip As New ToolTip
        Public Rounded As Boolean
        Public RoundRadius As Integer
        Public ShowBeak As Boolean
        Public Style As ViewStyle

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub SetToolTip(ByVal ctl As Control, ByVal text As String)
            tip.SetToolTip(ctl, text)
        End Sub

        ''' <summary>The one ToolTip that editors without a controller use.</summary>
        Friend Shared ReadOnly DefaultTip As New ToolTip
    End Class

End Namespace

Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        WindowsXP
        Office
    End Enum

    Public Class UserLookAndFeel
        Public Style As LookAndFeelStyle
        Public UseWindowsXPTheme As Boolean
        Public UseDefaultLookAndFeel As Boolean = True
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component

        Public ReadOnly LookAndFeel As New UserLookAndFeel

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
    End Class

End Namespace
