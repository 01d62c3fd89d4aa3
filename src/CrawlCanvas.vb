''' <summary>
''' Panel that keeps its scroll position when a child control takes focus.
''' </summary>
Public Class CrawlCanvas
    Inherits Panel

    Public newLocation As New Point()

    Public Sub New()
        ' Set double buffering 
        MyBase.SetStyle(ControlStyles.UserPaint, True)
        MyBase.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        MyBase.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        MyBase.DoubleBuffered = True

        'Adds a event
        AddHandler Scroll, AddressOf CrawlCanvas_Scroll
    End Sub

    ''' <summary>
    ''' DisplayRectangle.X and Y hold the current scroll offset, which is zero or negative.
    ''' </summary>
    Private Sub CrawlCanvas_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
        'Gets the scroll position
        newLocation.X = Me.DisplayRectangle.X
        newLocation.Y = Me.DisplayRectangle.Y
    End Sub

    'Overides the original location and substitues it with the current one
    Protected Overrides Function ScrollToControl(ByVal activeControl As System.Windows.Forms.Control) As System.Drawing.Point
        ' Returning the current position stops the panel jumping to a focused control. It is read
        ' afresh, as the mouse wheel and code move the panel without a Scroll event.
        newLocation = Me.DisplayRectangle.Location
        Return newLocation
    End Function

End Class
