Imports System.Drawing.Imaging

Namespace TranspControl
    ''' <summary>
    ''' Paints BackImage at Opacity percent and, in glass mode, GlassColor over it at the same
    ''' opacity. LightAnim steps Opacity on its timers, so every change repaints.
    ''' </summary>
    Public Class TranspControl
        Inherits Control

        ''' <summary>
        ''' Drawn stretched over the whole client rectangle, not at its own size, so an image of any
        ''' size fills the control.
        ''' </summary>
        Private BackImage_ As Image
        ''' <summary>
        ''' Percent from 0 to 100; it scales the alpha of the fill colour, the image and the glass
        ''' colour alike.
        ''' </summary>
        Private Opacity_ As Integer = 100
        Private GlassColor_ As Color = Color.Transparent

        Public Sub New()
            ' UserPaint together with AllPaintingInWmPaint leaves all drawing to OnPaint, and
            ' double buffering keeps the frequent timer-driven repaints from flickering.
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Public Property BackImage As Image
            Get
                Return BackImage_
            End Get
            Set(ByVal value As Image)
                BackImage_ = value
                Invalidate()
            End Set
        End Property

        Public Property Opacity As Integer
            Get
                Return Opacity_
            End Get
            Set(ByVal value As Integer)
                ' Out-of-range values are clamped rather than rejected: 150 becomes 100 and -5
                ' becomes 0.
                Opacity_ = Math.Max(0, Math.Min(100, value))
                Invalidate()
            End Set
        End Property

        Public Property GlassColor As Color
            Get
                Return GlassColor_
            End Get
            Set(ByVal value As Color)
                GlassColor_ = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' These auto properties do not call Invalidate, so a change shows only at the next
        ''' repaint.
        ''' </summary>
        Public Property GlassMode As Boolean
        Public Property FillColor As Color
        Public Property LineWidth As Integer
        Public Property TranspKey As Color

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim rect As New Rectangle(0, 0, Width, Height)
            ' Every colour keeps its own alpha, scaled by Opacity, so Transparent stays invisible.
            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(FillColor.A * Opacity_ \ 100, FillColor)), rect)
            If BackImage_ IsNot Nothing Then
                Dim attr As New ImageAttributes
                ' Matrix33 scales each pixel's alpha, so at Opacity 40 a fully opaque pixel is
                ' drawn at 0.4.
                attr.SetColorMatrix(New ColorMatrix With {.Matrix33 = Opacity_ / 100.0F})
                ' Low and high keys are the same colour, so only pixels of exactly TranspKey
                ' become transparent; a key with alpha 0 turns keying off.
                If TranspKey.A > 0 Then attr.SetColorKey(TranspKey, TranspKey)
                e.Graphics.DrawImage(BackImage_, rect, 0, 0, BackImage_.Width, BackImage_.Height, GraphicsUnit.Pixel, attr)
            End If
            If GlassMode Then
                ' For example, glass alpha 200 at Opacity 50 gives 200 * 50 \ 100 = 100.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(GlassColor_.A * Opacity_ \ 100, GlassColor_)), rect)
            End If
            ' The border is drawn last, so it lies over the image and the glass.
            If LineWidth > 0 AndAlso ForeColor.A > 0 Then
                e.Graphics.DrawRectangle(New Pen(ForeColor, LineWidth), rect)
            End If
        End Sub
    End Class
End Namespace
