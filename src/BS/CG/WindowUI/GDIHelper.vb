Imports System.Drawing.Drawing2D

Namespace BS.CG.WindowUI
    ''' <summary>
    ''' Shared drawing helpers for the rounded shapes of the controls.
    ''' </summary>
    Friend NotInheritable Class GDIHelper
        ''' <summary>The border colour when a caller names none.</summary>
        Private Shared ReadOnly DefaultBorderColor As Color = Color.FromArgb(60, 0, 0, 0)

        ''' <summary>
        ''' Every paint that calls this gets the same smooth, high-quality settings, except pixel
        ''' offsetting, which is set for speed.
        ''' </summary>
        Public Shared Sub InitializeGraphics(g As Graphics)
            g.CompositingMode = CompositingMode.SourceOver
            g.CompositingQuality = CompositingQuality.HighQuality
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.PixelOffsetMode = PixelOffsetMode.HighSpeed
            g.SmoothingMode = SmoothingMode.HighQuality
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        End Sub

        ''' <summary>
        ''' Fills the shape with a vertical gradient from First to Second, shaped by Factors and
        ''' Positions when they hold two or more entries.
        ''' </summary>
        Public Shared Sub FillRectangle(g As Graphics, roundRect As RoundRectangle, color As GradientColor)
            ' A zero or negative size returns before LinearGradientBrush is built, since that
            ' brush rejects an empty rectangle.
            If roundRect.Rect.Width <= 0 OrElse roundRect.Rect.Height <= 0 Then Return
            Using path As GraphicsPath = roundRect.ToGraphicsBezierPath(),
                  brush As New LinearGradientBrush(roundRect.Rect, color.First, color.Second, LinearGradientMode.Vertical)
                ' Factors and Positions are applied only as a matched pair of two or more entries;
                ' anything else gives the plain two-colour gradient.
                If color.Factors.Length >= 2 AndAlso color.Positions.Length = color.Factors.Length Then
                    Dim blend As New Blend(color.Factors.Length)
                    ' The arrays allocated by the Blend constructor are replaced by the caller's
                    ' own arrays.
                    blend.Factors = color.Factors
                    blend.Positions = color.Positions
                    brush.Blend = blend
                End If
                g.FillPath(brush, path)
            End Using
        End Sub

        ''' <summary>
        ''' No size check here, because a solid brush does not depend on the rectangle.
        ''' </summary>
        Public Shared Sub FillRectangle(g As Graphics, roundRect As RoundRectangle, color As Color)
            Using path As GraphicsPath = roundRect.ToGraphicsBezierPath(), brush As New SolidBrush(color)
                g.FillPath(brush, path)
            End Using
        End Sub

        Public Shared Sub FillPath(g As Graphics, roundRect As RoundRectangle, color1 As Color, color2 As Color)
            ' Two colours with no blend shaping, so a straight vertical gradient.
            FillRectangle(g, roundRect, New GradientColor(color1, color2, Nothing, Nothing))
        End Sub

        Public Shared Sub FillEllipse(g As Graphics, rect As Rectangle, color As Color)
            Using brush As New SolidBrush(color)
                g.FillEllipse(brush, rect)
            End Using
        End Sub

        Public Shared Sub DrawPathBorder(g As Graphics, roundRect As RoundRectangle)
            ' Black at alpha 60 gives a translucent dark outline.
            DrawPathBorder(g, roundRect, DefaultBorderColor)
        End Sub

        Public Shared Sub DrawPathBorder(g As Graphics, roundRect As RoundRectangle, color As Color)
            DrawPathBorder(g, roundRect, color, 1)
        End Sub

        Public Shared Sub DrawPathBorder(g As Graphics, roundRect As RoundRectangle, color As Color, width As Integer)
            ' The pen is centred on the outline, so half its width falls outside the shape.
            Using path As GraphicsPath = roundRect.ToGraphicsBezierPath(), pen As New Pen(color, width)
                g.DrawPath(pen, path)
            End Using
        End Sub

        ''' <summary>A 1-pixel line just inside the shape.</summary>
        Public Shared Sub DrawPathInnerBorder(g As Graphics, roundRect As RoundRectangle, color As Color)
            ' Shrinking by 1 puts the 1-pixel line just inside the outer edge.
            DrawPathBorder(g, Resize(roundRect, -1), color, 1)
        End Sub

        Public Shared Sub DrawPathOuterBorder(g As Graphics, roundRect As RoundRectangle, color As Color)
            DrawPathOuterBorder(g, roundRect, color, 1)
        End Sub

        ''' <summary>A line of the given width around the shape, just outside it.</summary>
        Public Shared Sub DrawPathOuterBorder(g As Graphics, roundRect As RoundRectangle, color As Color, width As Integer)
            ' For example, (10,10,100,50) with radius 5 and width 2 becomes (8,8,104,54) with
            ' radius 7, stroked by a 2-pixel pen.
            DrawPathBorder(g, Resize(roundRect, width), color, width)
        End Sub

        ''' <summary>The same shape grown (or shrunk, when negative) by d pixels on every side.</summary>
        Private Shared Function Resize(roundRect As RoundRectangle, d As Integer) As RoundRectangle
            Dim r As CornerRadius = roundRect.CornerRadius
            ' Inflate moves every side by d, so the width and height change by 2d.
            Dim rect As Rectangle = Rectangle.Inflate(roundRect.Rect, d, d)
            ' Each radius moves by d and is clamped at 0, so shrinking a square corner (radius 0)
            ' by 1 keeps it square.
            Return New RoundRectangle(rect, New CornerRadius(Math.Max(0, r.TopLeft + d), Math.Max(0, r.TopRight + d), Math.Max(0, r.BottomLeft + d), Math.Max(0, r.BottomRigth + d)))
        End Function
    End Class
End Namespace
