' A user control that draws a circle with a centred name label and a corner resize panel, and lets
' the user select, drag and resize it. A press on any child selects it through the shared
' SelectedRoom, turns it yellow and starts either a move (MovingRoom, Offset) or a resize
' (ResizeRoom, OldSize). Mouse moves then relocate or resize the control. Mouse up clears both
' modes and calls window_Data.UpdateRoomInfo, StoreRoomInfo and CreateMap in turn. A timer puts
' back the stored colour once another room becomes selected.
Imports Microsoft.VisualBasic.PowerPacks

Public Class CircleRoom
    ''' <summary>
    ''' Colour the circle goes back to when it is deselected; it is kept here because the circle
    ''' itself shows yellow while selected.
    ''' </summary>
    Dim StoredColor As Color = Color.White
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent because the label and resize panel must exist before they
        ' can be positioned.
        DoResizeEvents()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Text is routed to the label, so setting it fires lbl_RoomName_TextChanged, which re-centres
    ''' and shows or hides the label.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return lbl_RoomName.Text
        End Get
        Set(ByVal value As String)
            lbl_RoomName.Text = value
        End Set
    End Property
    Private Sub CircleRoom_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ProcessRoomMouseUp(sender, e)
    End Sub
    Private Sub ResizeControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        DoResizeEvents()
    End Sub
    Private Sub DoResizeEvents()
        ' The division gives a Double that is rounded when stored; for example, height 100 and
        ' label height 13 give 43.5, which becomes 44.
        lbl_RoomName.Top = Me.Height / 2 - lbl_RoomName.Height / 2
        lbl_RoomName.Left = Me.Width / 2 - lbl_RoomName.Width / 2
        ' Keeps the resize panel pinned to the bottom-right corner after every resize.
        pn_Resize.Top = Me.Height - pn_Resize.Height
        pn_Resize.Left = Me.Width - pn_Resize.Width
    End Sub
    Private Sub Circle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Circle.MouseDown
        ProcessRoomMouseDown(sender, e)

    End Sub
    Private Sub lbl_RoomName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_RoomName.MouseDown
        ProcessRoomMouseDown(sender, e)

    End Sub
    Private Sub ProcessRoomMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Colours are saved only on the first press, so pressing an already selected room never
        ' overwrites StoredColor with yellow.
        If (SelectedRoom IsNot Me) Then
            SelectedRoom = Me
            timer_StillSelected.Start()
            StoredColor = Circle.BackColor
            Circle.BackColor = Color.Yellow
            If (Circle.FillStyle = FillStyle.Solid) Then
                Circle.FillColor = Color.Yellow
            End If
            window_Data.UpdateSizeInfo()
            window_Data.UpdateRoomInfo()
        End If
        ' The sender decides the mode: only the resize panel starts a resize, and the circle or
        ' label start a move.
        If (sender Is pn_Resize) Then
            ResizeRoom = Me
            OldSize = Me.Size
        Else
            MovingRoom = Me
            ' Offset is the press point in this control's client coordinates.
            Offset = Me.PointToClient(Cursor.Position)
        End If

    End Sub
    Private Sub Circle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Circle.MouseMove
        ProcessRoomMouseMove(sender, e)

    End Sub
    Private Sub Circle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Circle.MouseUp
        ProcessRoomMouseUp(sender, e)
    End Sub
    Private Sub lbl_RoomName_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_RoomName.MouseMove
        ProcessRoomMouseMove(sender, e)

    End Sub
    Private Sub lbl_RoomName_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_RoomName.MouseUp
        ProcessRoomMouseUp(sender, e)

    End Sub
    Private Sub ProcessRoomMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Both modes end on release, so later mouse moves over the control do nothing until the
        ' next press.
        MovingRoom = Nothing
        ResizeRoom = Nothing
        window_Data.UpdateRoomInfo()
        StoreRoomInfo()
        CreateMap()

    End Sub
    Private Sub ProcessRoomMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim currpos As Point = Me.PointToClient(Cursor.Position)
        ' A moved room keeps the press point (Offset) under the cursor; a resized room puts its
        ' bottom-right corner there.
        If (MovingRoom Is Me) Then
            ' For example, a press at (10,5) followed by a cursor at client point (15,8) moves the
            ' control by (5,3).
            Me.Location = New Point(Me.Left + currpos.X - Offset.X, Me.Top + currpos.Y - Offset.Y)
        ElseIf (ResizeRoom Is Me) Then
            ' For example, the cursor at client point (120,80) makes the size 120 by 80, and the
            ' Resize event then re-centres the children.
            Me.Size = New Size(currpos.X, currpos.Y)
            window_Data.UpdateSizeInfo()
        End If
    End Sub
    Private Sub pn_Resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pn_Resize.MouseMove
        ProcessRoomMouseMove(sender, e)

    End Sub
    Private Sub pn_Resize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pn_Resize.MouseDown
        ProcessRoomMouseDown(sender, e)

    End Sub
    Private Sub pn_Resize_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pn_Resize.MouseUp
        ProcessRoomMouseUp(sender, e)

    End Sub
    Public Sub FixColors()
        Circle.BackColor = StoredColor
        If (Circle.FillStyle = FillStyle.Solid) Then
            Circle.FillColor = StoredColor
        Else
            ' A circle that is not solid gets a black fill instead of its stored colour.
            Circle.FillColor = Color.Black
        End If
    End Sub
    Public Sub FixSelectColors()
        If (Circle.FillStyle = FillStyle.Solid) Then
            Circle.FillColor = Color.Yellow
        Else
            Circle.FillColor = Color.Black
        End If
    End Sub


    Private Sub timer_StillSelected_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timer_StillSelected.Tick
        ' The timer polls for deselection: it keeps ticking until another room takes SelectedRoom,
        ' then restores the colours and stops.
        If (SelectedRoom IsNot Me) Then
            FixColors()
            timer_StillSelected.Stop()
        End If
    End Sub
    Private Sub lbl_RoomName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_RoomName.TextChanged
        Dim g As Graphics = lbl_RoomName.CreateGraphics()
        ' The label is centred using the measured text width, with a layout width of 1000, rather
        ' than the label's current width.
        lbl_RoomName.Left = (Me.Width / 2 - g.MeasureString(lbl_RoomName.Text, lbl_RoomName.Font, 1000).Width / 2)
        g.Dispose()
        ' An empty name hides the label, and any later non-empty name shows it again.
        If (lbl_RoomName.Text.Length = 0) Then
            lbl_RoomName.Hide()
        ElseIf (lbl_RoomName.Visible = False And lbl_RoomName.Text.Length > 0) Then
            lbl_RoomName.Show()
        End If
    End Sub
    Public Property ShapeBackColor() As Color
        Get
            Return StoredColor
        End Get
        Set(ByVal value As Color)
            ' Only the stored colour changes here; the circle shows it once FixColors runs.
            StoredColor = value
        End Set
    End Property
    Public Property ShapeFillStyle() As FillStyle
        Get
            Return Circle.FillStyle
        End Get
        Set(ByVal value As FillStyle)
            Circle.FillStyle = value
        End Set
    End Property

End Class
