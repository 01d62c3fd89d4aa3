' A user control shows a shape with a centered name label and a corner panel, and lets the user
' select, drag and resize it with the mouse. Mouse events from the control, the shape, the label
' and the panel all go to shared handlers. Mouse down selects the control and records in Core
' whether it is being moved or resized, mouse move repositions or resizes it, and mouse up clears
' those markers and calls Core.StoreRoomInfo and Core.CreateMap. While it is selected the shape is
' painted yellow, its real color is kept in StoredColor, and a timer restores that color once
' Core.SelectedRoom points elsewhere.
Option Strict On

Imports System.Windows.Forms
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing

Public Class SquareRoom
    ''' <summary>
    ''' Keeps the shape's own color while the yellow selection color is showing, so FixColors can
    ''' put it back; ShapeBackColor reads and writes this field rather than Square.BackColor.
    ''' </summary>
    Dim StoredColor As Color = Color.White

    Sub New()

        InitializeComponent()
        ' Lays out the label and the corner panel for the size that InitializeComponent set.
        DoResizeEvents()

    End Sub

    ' ---------- Control variables ----------

    Overrides Property Text() As String
        Get
            ' The text lives in the name label, so setting it raises the label's TextChanged
            ' handler, which recenters the label and hides or shows it.
            Return lbl_RoomName.Text
        End Get
        Set(ByVal value As String)
            lbl_RoomName.Text = value
        End Set
    End Property

    Private Sub SquareRoom_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ProcessRoomMouseUp(sender, e)
    End Sub

    Private Sub ResizeControl(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        DoResizeEvents()
    End Sub

    Private Sub DoResizeEvents()

        ' Centers the label on both axes: for a 200 by 100 control and a 60 by 20 label, the label
        ' lands at left 70, top 40.
        lbl_RoomName.Top = CInt((Me.Height / 2) - (lbl_RoomName.Height / 2))
        lbl_RoomName.Left = CInt((Me.Width / 2) - (lbl_RoomName.Width / 2))

        ' Keeps the resize panel flush with the bottom-right corner, where a press on it starts a
        ' resize.
        pn_Resize.Top = Me.Height - pn_Resize.Height
        pn_Resize.Left = Me.Width - pn_Resize.Width

    End Sub

    Private Sub Square_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Square.MouseDown
        ProcessRoomMouseDown(sender, e)
    End Sub

    Private Sub lbl_RoomName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_RoomName.MouseDown
        ProcessRoomMouseDown(sender, e)
    End Sub

    Public Sub FixSelectColors()

        ' A solid fill turns yellow; any other fill style keeps a black pattern.
        If Square.FillStyle = FillStyle.Solid Then
            Square.FillColor = Color.Yellow
        Else
            Square.FillColor = Color.Black
        End If

    End Sub

    Private Sub ProcessRoomMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Selection work runs only on a press while another room or none is selected, so a second
        ' press does not overwrite StoredColor with yellow.
        If Core.SelectedRoom IsNot Me Then

            Core.SelectedRoom = Me
            timer_StillSelected.Start()

            StoredColor = Square.BackColor

            Square.BackColor = Color.Yellow
            If Square.FillStyle = FillStyle.Solid Then
                Square.FillColor = Color.Yellow
            End If

            Core.window_Data.UpdateSizeInfo()
            Core.window_Data.UpdateRoomInfo()

        End If

        ' A press on the corner panel starts a resize and keeps the earlier size in OldSize; a
        ' press on the shape or label starts a move.
        If sender Is pn_Resize Then

            Core.ResizeRoom = Me

            Core.OldSize = MyBase.Size

        Else

            Core.MovingRoom = Me
            ' Offset is the press point in this control's coordinates; ProcessRoomMouseMove keeps
            ' that point under the cursor.
            Core.Offset = Me.PointToClient(Cursor.Position)

        End If
    End Sub

    Private Sub Square_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Square.MouseMove
        ProcessRoomMouseMove(sender, e)
    End Sub

    Private Sub Square_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Square.MouseUp
        ProcessRoomMouseUp(sender, e)
    End Sub

    Private Sub lbl_RoomName_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_RoomName.MouseMove
        ProcessRoomMouseMove(sender, e)
    End Sub

    Private Sub lbl_RoomName_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_RoomName.MouseUp
        ProcessRoomMouseUp(sender, e)
    End Sub

    Private Sub ProcessRoomMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Clearing both markers ends any drag, so later mouse moves do nothing until the next
        ' press.
        Core.MovingRoom = Nothing
        Core.ResizeRoom = Nothing

        Core.window_Data.UpdateRoomInfo()

        ' Runs on every release, including a plain click with no movement.
        Core.StoreRoomInfo()
        Core.CreateMap()

    End Sub

    Private Sub ProcessRoomMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim v_Cursor As Point = Me.PointToClient(Cursor.Position)

        ' A moved room keeps the press point (Offset) under the cursor; a resized room puts its
        ' bottom-right corner there.
        If Core.MovingRoom Is Me Then
            ' Example: pressed at (10, 5), the cursor is now at (14, 8) in control coordinates, so
            ' the control shifts by (4, 3) and the press point is back under the cursor.
            Me.Location = New Point(Me.Left + v_Cursor.X - Core.Offset.X, Me.Top + v_Cursor.Y - Core.Offset.Y)
        ElseIf Core.ResizeRoom Is Me Then
            ' The cursor's client position becomes the new width and height, so dragging to (150,
            ' 80) gives a 150 by 80 control.
            Me.Size = New Size(v_Cursor.X, v_Cursor.Y)
            Core.window_Data.UpdateSizeInfo()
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

        Square.BackColor = StoredColor

        If Square.FillStyle = FillStyle.Solid Then
            Square.FillColor = StoredColor
        Else
            Square.FillColor = Color.Black
        End If

    End Sub

    Private Sub timer_StillSelected_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer_StillSelected.Tick

        'When the room is selected, the shape is yellow
        If Core.SelectedRoom IsNot Me Then
            ' Another room, or none, is now selected, so the stored color returns and the timer
            ' stops until the next selection.
            FixColors()
            timer_StillSelected.Stop()
        End If

    End Sub

    Private Sub lbl_RoomName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_RoomName.TextChanged

        ' The name is centered by its measured text width, wrapped at 1000 pixels, instead of the
        ' label's Width that DoResizeEvents uses.
        Dim v_Graphics As Graphics = lbl_RoomName.CreateGraphics

        'Center the room's name
        lbl_RoomName.Left = CInt((Me.Width / 2) - (v_Graphics.MeasureString(lbl_RoomName.Text, lbl_RoomName.Font, 1000).Width / 2))
        v_Graphics.Dispose()

        'If the room's name is empty, hide the label, and visa-versa
        If lbl_RoomName.Text.Length = 0 Then
            lbl_RoomName.Hide()
        ElseIf lbl_RoomName.Visible = False And lbl_RoomName.Text.Length > 0 Then
            lbl_RoomName.Show()
        End If

    End Sub

    Property ShapeBackColor() As Color

        Get
            Return StoredColor
        End Get
        Set(ByVal value As Color)
            ' Setting only updates the stored color; the shape shows it after the next FixColors
            ' call.
            StoredColor = value
        End Set

    End Property

    Property ShapeFillStyle() As FillStyle

        Get
            Return Square.FillStyle
        End Get
        Set(ByVal value As FillStyle)

            ' Changing the fill style does not recolor the fill; FixColors or FixSelectColors must
            ' run to apply the matching fill color.
            Square.FillStyle = value

        End Set

    End Property

End Class
