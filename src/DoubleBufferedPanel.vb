''' <summary>
''' Panel that paints all of itself in WM_PAINT through an off-screen buffer, reducing redraw
''' flicker.
''' </summary>
Public Class DoubleBufferedPanel
    Inherits System.Windows.Forms.Panel

    Sub New()
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.DoubleBuffered = True
    End Sub

End Class
