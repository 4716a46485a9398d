' Stand-in for the LabelGradient control, which cannot be had here: a Label that paints a two-colour
' gradient behind its image and text.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace LabelGradient

    Public Class LabelGradient
        Inherits Label

        Private mOne As Color = SystemColors.ActiveCaption
        Private mTwo As Color = SystemColors.Control
        Private mBorder As Border3DStyle = Border3DStyle.Flat
        Private mMode As LinearGradientMode = LinearGradientMode.Horizontal

        Public Property GradientColorOne() As Color
            Get
                Return mOne
            End Get
            Set(ByVal value As Color)
                mOne = value
                Invalidate()
            End Set
        End Property

        Public Property GradientColorTwo() As Color
            Get
                Return mTwo
            End Get
            Set(ByVal value As Color)
                mTwo = value
                Invalidate()
            End Set
        End Property

        Public Property GradientMode() As LinearGradientMode
            Get
                Return mMode
            End Get
            Set(ByVal value As LinearGradientMode)
                mMode = value
                Invalidate()
            End Set
        End Property

        Public Shadows Property BorderStyle() As Border3DStyle
            Get
                Return mBorder
            End Get
            Set(ByVal value As Border3DStyle)
                mBorder = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If Width > 0 AndAlso Height > 0 Then
                Using b As New LinearGradientBrush(ClientRectangle, mOne, mTwo, mMode)
                    e.Graphics.FillRectangle(b, ClientRectangle)
                End Using
            End If
            ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, mBorder)
        End Sub
    End Class

End Namespace
