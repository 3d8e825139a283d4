Imports System.Drawing.Drawing2D

''' <summary>
''' A toggle switch: a rounded track in SwitchColorOn or SwitchColorOff with a round knob. A click
''' toggles Checked and raises CheckedChanged.
''' </summary>
Public Class SwitchControl
    Inherits Control

    Private _checked As Boolean
    Public Event CheckedChanged As EventHandler

    Public Property SwitchColorOn As Color = Color.FromArgb(0, 120, 215)
    Public Property SwitchColorOff As Color = Color.Gray

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        Cursor = Cursors.Hand
    End Sub

    Public Property Checked As Boolean
        Get
            Return _checked
        End Get
        Set(value As Boolean)
            ' Assigning the current value returns here, so the control repaints and raises
            ' CheckedChanged only on a real change.
            If _checked = value Then Return
            _checked = value
            Invalidate()
            ' Raised after the field is set, so handlers already read the new Checked.
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Protected Overrides Sub OnClick(e As EventArgs)
        ' Goes through the property so a click also raises CheckedChanged.
        Checked = Not Checked
        MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.Clear(If(Parent IsNot Nothing, Parent.BackColor, BackColor))
        Dim d As Integer = Height - 1
        Using track As New GraphicsPath()
            track.AddArc(0, 0, d, d, 90, 180)
            track.AddArc(Width - 1 - d, 0, d, d, 270, 180)
            track.CloseFigure()
            Using b As New SolidBrush(If(_checked, SwitchColorOn, SwitchColorOff))
                e.Graphics.FillPath(b, track)
            End Using
        End Using
        ' With Width 50 and Height 24, d is 23 and the knob is 19 wide. Off, it sits at x 2. On,
        ' it sits at 50 - 23 - 1 + 2 = 28 and ends at 47, two pixels inside the track's right end
        ' at 49.
        Dim knobX As Integer = If(_checked, Width - d - 1 + 2, 2)
        e.Graphics.FillEllipse(Brushes.White, knobX, 2, d - 4, d - 4)
    End Sub
End Class
