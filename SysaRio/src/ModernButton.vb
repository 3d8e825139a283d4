Imports System.Drawing.Drawing2D

''' <summary>
''' A flat button drawn as a rounded rectangle with a drop shadow, a border and a hover colour.
''' </summary>
Public Class ModernButton
    Inherits Button

    ''' <summary>
    ''' Set by the mouse enter and leave handlers and read only by OnPaint, which fills the body
    ''' with HoverColor while it is True and ButtonColor otherwise.
    ''' </summary>
    Private hovering As Boolean
    Public Property BorderColor As Color = Color.White
    ''' <summary>
    ''' OnPaint draws the border only when this is above 0, so the default 0 gives a borderless
    ''' button.
    ''' </summary>
    Public Property BorderThickness As Integer = 0
    Public Property ButtonColor As Color = Color.FromArgb(0, 119, 182)
    Public Property CornerRadius As Integer = 12
    Public Property HoverColor As Color = Color.FromArgb(0, 150, 199)
    Public Property ShadowColor As Color = Color.FromArgb(80, 0, 0, 0)
    Public Property ShadowSize As Integer = 4

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        hovering = True
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        hovering = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Private Function Arrotondato(r As Rectangle) As GraphicsPath
        ' The corner diameter is twice CornerRadius, capped by the shorter side and kept at least
        ' 1: with the default 12, a 95 by 25 body gets 24 and a 95 by 20 body gets 20, which gives
        ' fully round ends.
        Dim d As Integer = Math.Max(1, Math.Min(CornerRadius * 2, Math.Min(r.Width, r.Height)))
        Dim p As New GraphicsPath()
        p.AddArc(r.X, r.Y, d, d, 180, 90)
        p.AddArc(r.Right - d, r.Y, d, d, 270, 90)
        p.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
        p.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
        p.CloseFigure()
        Return p
    End Function

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        g.Clear(If(Parent IsNot Nothing, Parent.BackColor, Color.Transparent))
        ' The body leaves ShadowSize pixels on the right and bottom: a 100 by 40 button with
        ' ShadowSize 4 gets a 95 by 35 body at 0,0, and the same shape drawn first at 4,4 peeks
        ' out below it as the shadow.
        Dim corpo As New Rectangle(0, 0, Width - ShadowSize - 1, Height - ShadowSize - 1)
        Using ombra As GraphicsPath = Arrotondato(New Rectangle(ShadowSize, ShadowSize, corpo.Width, corpo.Height)), b As New SolidBrush(ShadowColor)
            g.FillPath(b, ombra)
        End Using
        Using forma As GraphicsPath = Arrotondato(corpo)
            Using b As New SolidBrush(If(hovering, HoverColor, ButtonColor))
                g.FillPath(b, forma)
            End Using
            If BorderThickness > 0 Then
                Using pen As New Pen(BorderColor, BorderThickness)
                    g.DrawPath(pen, forma)
                End Using
            End If
        End Using
        ' Text is centred in the body rectangle, not the whole control, so the shadow strip does
        ' not push it off centre.
        TextRenderer.DrawText(g, Text, Font, corpo, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class
