Imports Microsoft.VisualBasic.PowerPacks

Public Class RoomTests
    ''' <summary>
    ''' Sets the tool bar's shape as choosing a tool would; AddRoomControl adds the new control
    ''' last, so the last control is the room just placed.
    ''' </summary>
    Private Function PlaceRoom(ByVal shape As enumRoomShapes, ByVal x As Integer, ByVal y As Integer) As Control
        RoomShape = shape
        Main.RoomCreate(x, y)
        Return Main.pn_Dungeon.Controls(Main.pn_Dungeon.Controls.Count - 1)
    End Function

    Private Sub SelectRoom(ByVal room As Control)
        ' UpdateRoomInfo fills the data window's fields from this room before the test types into
        ' them.
        SelectedRoom = room
        window_Data.UpdateRoomInfo()
    End Sub

    <Fact>
    Public Sub RoomCreatePlacesTheChosenShapeWithDefaults()
        Main.DoNew(False)
        Dim circle As Control = PlaceRoom(enumRoomShapes.Circle, 40, 50)

        Dim data As RoomData = Levels(0).Rooms.Single()
        Assert.Same(data, circle.Tag)
        Assert.IsType(Of CircleRoom)(circle)
        Assert.Equal(enumRoomShapes.Circle, data.Shape)
        Assert.Equal(New Point(40, 50), data.Location)
        Assert.Equal(New Size(64, 64), data.Size)
        Assert.Equal(New Size(64, 64), circle.Size)
        Assert.Equal(Color.White, data.BackColor)
        Assert.Equal(Color.White, ColorTranslator.FromHtml(data.HTMLBackColor))
        Assert.Equal(FillStyle.Solid, data.FillStyle)
        ' & turns Nothing into "", so this alone can't tell empty strings from Nothing; the
        ' NotNull checks below do.
        Assert.Equal("", data.Title & data.Description & data.Monsters & data.Items)
        Assert.NotNull(data.Title)
        Assert.NotNull(data.Description)
        Assert.NotNull(data.Monsters)
        Assert.NotNull(data.Items)
        ' Placing clears the tool bar's choice, so a second call places nothing.
        Assert.Equal(enumRoomShapes.None, RoomShape)
        ' RoomShape is None now, so RoomCreate exits at its first line and the count stays 1.
        Main.RoomCreate(10, 10)
        Assert.Equal(1, Main.pn_Dungeon.Controls.Count)

        ' The tool bar's double-click places a square at a default spot, with another name.
        Dim square As Control = PlaceRoom(enumRoomShapes.Square, -1, -1)
        Assert.IsType(Of SquareRoom)(square)
        ' -1, -1 becomes 16, 16, so the 64 by 64 square spans 16 to 80 on both axes, inside the
        ' canvas.
        Assert.True(Main.pn_Dungeon.ClientRectangle.Contains(square.Bounds))
        Assert.NotNull(data.Name)
        ' Each room's Name is a new GUID string, so the two differ.
        Assert.NotEqual(data.Name, square.Tag.Name)
    End Sub

    <Fact>
    Public Sub TitleTypedForTheSelectedRoomIsStoredAndShown()
        Main.DoNew(False)
        Dim room As Control = PlaceRoom(enumRoomShapes.Square, 0, 0)
        SelectRoom(room)

        ' Setting Text raises the controls' change events, which are expected to write into the
        ' selected room's data and, for the name, into the control's text.
        window_Data.txt_RoomName.Text = "Guard room"
        window_Data.rtb_Items.Text = "A key"
        window_Data.cb_Corridor.Checked = True

        Assert.Equal("Guard room", room.Tag.Title)
        Assert.Equal("A key", room.Tag.Items)
        Assert.True(room.Tag.IsCorridor)
        Assert.Equal("Guard room", room.Text)

        ' Cancelling the colour dialog leaves the room's colour as it was.
        Dim shape As Object = room
        shape.ShapeBackColor = Color.Red
        ' The colour dialog is modal, so PerformClick waits inside it; the timer ticks on the UI
        ' thread meanwhile and cancels the most recently opened form, stopping itself first so it
        ' acts only once.
        Dim closer As New Timer With {.Interval = 500}
        AddHandler closer.Tick, Sub()
                                    closer.Stop()
                                    Application.OpenForms(Application.OpenForms.Count - 1).DialogResult = DialogResult.Cancel
                                End Sub
        ' The button must be on the showing tab for PerformClick to act.
        window_Data.tc_Data.SelectedTab = window_Data.TabPage5
        closer.Start()
        window_Data.btn_BackColor.PerformClick()
        Assert.Equal(Color.Red, shape.ShapeBackColor)
    End Sub

    <Fact>
    Public Sub FillStyleRoundTripsThroughTheListAndUpdateRoomInfo()
        Main.DoNew(False)
        Dim first As Control = PlaceRoom(enumRoomShapes.Square, 0, 0)
        Dim second As Control = PlaceRoom(enumRoomShapes.Circle, 100, 0)
        SelectRoom(first)
        ' The list's entries are expected to be the FillStyle names, so setting Text picks the
        ' style.
        window_Data.cmb_FillStyle.Text = "Percent50"
        Assert.Equal(FillStyle.Percent50, first.Tag.FillStyle)

        SelectRoom(second)
        Assert.Equal("Solid", window_Data.cmb_FillStyle.Text)
        window_Data.cmb_FillStyle.Text = "Cross"
        ' Changing Cross back to Solid checks that a later choice is stored too, not only the
        ' first.
        window_Data.cmb_FillStyle.Text = "Solid"
        Assert.Equal(FillStyle.Solid, second.Tag.FillStyle)

        SelectRoom(first)
        ' Reselecting the first room shows its stored Percent50 again, so the list follows the
        ' selected room's data.
        Assert.Equal("Percent50", window_Data.cmb_FillStyle.Text)
    End Sub

    <Fact>
    Public Sub RefreshLevelRebuildsTheRoomsFromTheirData()
        Main.DoNew(False)
        ' Data added without a control, unlike the square placed next, which gets both.
        Dim data As New RoomData With {.Name = "r1", .Shape = enumRoomShapes.Circle, .Location = New Point(30, 40),
            .Size = New Size(96, 48), .Title = "Pool", .BackColor = Color.Red, .FillStyle = FillStyle.Cross}
        Levels(0).Rooms.Add(data)
        ' Set so the test can show that RefreshLevel clears it.
        SelectedRoom = PlaceRoom(enumRoomShapes.Square, 0, 0)

        Main.RefreshLevel()

        Assert.Null(SelectedRoom)
        Assert.Equal(2, Main.pn_Dungeon.Controls.Count)
        ' RefreshLevel rebuilds controls in the order of Levels(0).Rooms, so the data added first
        ' is Controls(0). Object allows late-bound access to the room's shape properties.
        Dim room As Object = Main.pn_Dungeon.Controls(0)
        Assert.IsType(Of CircleRoom)(room)
        Assert.Same(data, room.Tag)
        Assert.Equal(New Rectangle(30, 40, 96, 48), room.Bounds)
        Assert.Equal("Pool", room.Text)
        Assert.Equal(Color.Red, room.ShapeBackColor)
        Assert.Equal(FillStyle.Cross, room.ShapeFillStyle)
    End Sub

    <Fact>
    Public Sub MapTabPictureShowsTheRoomsOnTheCanvas()
        Main.DoNew(False)
        Dim room As Object = PlaceRoom(enumRoomShapes.Square, 128, 96)
        room.ShapeBackColor = Color.Red
        ' AddRoomControl also calls FixColors after setting the colours, so the test does the same
        ' after changing one.
        room.FixColors()
        window_Data.tc_Data.SelectedTab = window_Data.MapTab

        CreateMap()

        ' The 640 by 480 canvas is scaled to the 264 by 264 picture.
        Dim map As Bitmap = window_Data.pn_Map.BackgroundImage
        ' For a 640 by 480 canvas and a 264 by 264 picture, scaleX is 0.4125 and scaleY 0.55.
        ' Point 160, 128 lies inside the room (128 to 192, 96 to 160) and maps to pixel 66, 70;
        ' point 400, 300 is empty canvas, at 165, 165.
        Dim scaleX As Double = map.Width / Main.pn_Dungeon.Width, scaleY As Double = map.Height / Main.pn_Dungeon.Height
        Assert.Equal(Color.Red.ToArgb(), map.GetPixel(CInt(160 * scaleX), CInt(128 * scaleY)).ToArgb())
        Assert.Equal(Color.DimGray.ToArgb(), map.GetPixel(CInt(400 * scaleX), CInt(300 * scaleY)).ToArgb())
    End Sub
End Class
