' Stand-in for the NotifyWindow popup (TestNotifyWindow), which cannot be had here: a small borderless
' window at the bottom right of the screen with a title and a text, shown for a few seconds.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace TestNotifyWindow

    Public Class NotifyWindow
        Inherits Form

        ''' <summary>Style1: a light gradient with dark text; GradientScrollDark: a dark one with white text.</summary>
        Public Enum BackgroundStyles
            Style1
            GradientScrollDark
        End Enum

        Private Const ShowTime As Integer = 4000
        Private WithEvents closer As New Timer
        Public Title As String = ""
        Public TitleFont As Font = New Font(Control.DefaultFont, FontStyle.Bold)
        Public BackgroundStyle As BackgroundStyles = BackgroundStyles.Style1
        Public ActualWidth As Integer = 240
        Public ActualHeight As Integer = 165

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            ShowInTaskbar = False
            StartPosition = FormStartPosition.Manual
            TopMost = True
        End Sub

        Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>Shows the window, ActualWidth by ActualHeight, at the bottom right of the screen for a few seconds.</summary>
        Public Sub Notify()
            Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
            Bounds = New Rectangle(area.Right - ActualWidth, area.Bottom - ActualHeight, ActualWidth, ActualHeight)
            Show()
            closer.Interval = ShowTime
            closer.Start()
        End Sub

        ''' <summary>Disposes the window: Mono ignores Close while another window is modal (as a startup dialog may be).</summary>
        Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
            closer.Stop()
            Dispose()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim dark As Boolean = (BackgroundStyle = BackgroundStyles.GradientScrollDark)
            Dim r As Rectangle = ClientRectangle
            If r.Width < 2 OrElse r.Height < 2 Then Return
            Using b As New LinearGradientBrush(r, If(dark, Color.DimGray, SystemColors.Window), If(dark, Color.Black, SystemColors.InactiveCaption), LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(b, r)
            End Using
            e.Graphics.DrawRectangle(SystemPens.ControlDarkDark, 0, 0, r.Width - 1, r.Height - 1)
            Dim ink As Color = If(dark, Color.White, SystemColors.ControlText)
            Dim titleHeight As Integer = TitleFont.Height + 8
            Dim flags As TextFormatFlags = TextFormatFlags.WordBreak Or TextFormatFlags.HorizontalCenter
            TextRenderer.DrawText(e.Graphics, Title, TitleFont, New Rectangle(8, 8, r.Width - 16, titleHeight), ink, flags)
            TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(8, 8 + titleHeight, r.Width - 16, r.Height - 16 - titleHeight), ink, flags)
        End Sub
    End Class

End Namespace
