' Holds the map editor's shared state and its data model, a list of levels that each own a list of
' rooms, and moves that model to and from disk. StoreRoomInfo copies the selected room's editor
' fields into its RoomData, then autosaves through SaveCrawlNotesFile when a file name is set.
' Saving and loading run XmlSerializer over a SaveFileData wrapper, and room colors travel as HTML
' strings. The HTML export fills text templates level by level. For each level, CreateMapOfLevel
' renders the rooms onto an off-screen panel and saves a scaled PNG beside the page.
Imports System.Xml.Serialization
Imports System.IO

Public Module Core

    ''' <summary>
    ''' A single data window shared by every caller; CreateMap and StoreRoomInfo read its tab, panel
    ''' and text fields directly.
    ''' </summary>
    Public window_Data As New frmData
    Public FirstLoad As Boolean = False
    ''' <summary>
    ''' Written into each save file; loading only checks that some version is present, not which
    ''' one.
    ''' </summary>
    Public Version As String = "2.4 beta"
    ''' <summary>
    ''' Scratch bitmap shared by CreateMap and CreateMapOfLevel, each of which replaces and disposes
    ''' it, so it holds no usable image between calls.
    ''' </summary>
    Public Map As Bitmap

    Public RoomShape As enumRoomShapes = enumRoomShapes.Square
    Public ResizeDirection As enumResizeDirection = enumResizeDirection.None
    Public MovingRoom As Control
    Public ResizeRoom As Control
    ''' <summary>
    ''' Declared as Object, so members such as Tag, Size and ShapeBackColor are resolved late at run
    ''' time; StoreRoomInfo expects its Tag to hold the room's RoomData.
    ''' </summary>
    Public SelectedRoom As Object
    Public OldSize As Size
    Public Offset As Point

    ''' <summary>
    ''' An empty name turns off the autosave at the end of StoreRoomInfo.
    ''' </summary>
    Public AutoSaveFileName As String = ""

    ''' <summary>
    ''' The whole map; CreateMapOfLevel indexes this list directly with the level number it is
    ''' given.
    ''' </summary>
    Public Levels As New List(Of LevelData)
    Public CurrentLevel As Integer = 0

    ''' <summary>
    ''' XmlSerializer ignores the Serializable attribute and writes public read-write properties,
    ''' which is why each value sits behind a property.
    ''' </summary>
    <Serializable()> _
    Public Class LevelData
        Public Property Title() As String
            Get
                Return mTitle
            End Get
            Set(ByVal value As String)
                mTitle = value
            End Set
        End Property

        Private mTitle As String

        Public Property Level() As Integer
            Get
                Return mLevel
            End Get
            Set(ByVal value As Integer)
                mLevel = value
            End Set
        End Property

        Private mLevel As Integer

        ''' <summary>
        ''' Starts as an empty list so a new level can take rooms without a null check.
        ''' </summary>
        Private mRooms As List(Of RoomData) = New List(Of RoomData)

        Public Property Rooms() As List(Of RoomData)
            Get
                Return mRooms
            End Get
            Set(ByVal value As List(Of RoomData))
                mRooms = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' One room or corridor as saved; the same object is edited in place through the selected
    ''' control's Tag.
    ''' </summary>
    <Serializable()> _
    Public Class RoomData
        Public Property Name() As String
            Get
                Return mName
            End Get
            Set(ByVal value As String)
                mName = value
            End Set
        End Property

        Private mName As String

        Public Property Size() As Size
            Get
                Return mSize
            End Get
            Set(ByVal value As Size)
                mSize = value
            End Set
        End Property

        Private mSize As Size

        Public Property Location() As Point
            Get
                Return mLocation
            End Get
            Set(ByVal value As Point)
                mLocation = value
            End Set
        End Property

        Private mLocation As Point

        Public Property Shape() As enumRoomShapes
            Get
                Return mShape
            End Get
            Set(ByVal value As enumRoomShapes)
                mShape = value
            End Set
        End Property

        Private mShape As enumRoomShapes

        Public Property FillStyle() As Microsoft.VisualBasic.PowerPacks.FillStyle
            Get
                Return mFillStyle
            End Get
            Set(ByVal value As Microsoft.VisualBasic.PowerPacks.FillStyle)
                mFillStyle = value
            End Set
        End Property

        Private mFillStyle As Microsoft.VisualBasic.PowerPacks.FillStyle

        Public Property BackColor() As Color
            Get
                Return mBackColor
            End Get
            Set(ByVal value As Color)
                mBackColor = value
            End Set
        End Property

        Private mBackColor As Color

        ''' <summary>
        ''' Text form of BackColor used for saving; LoadCrawlNotesFile rebuilds BackColor from it,
        ''' and StoreRoomInfo refreshes it each time it copies BackColor.
        ''' </summary>
        Public Property HTMLBackColor() As String
            Get
                Return mHTMLBackColor
            End Get
            Set(ByVal value As String)
                mHTMLBackColor = value
            End Set
        End Property

        Private mHTMLBackColor As String

        Public Property Title() As String
            Get
                Return mTitle
            End Get
            Set(ByVal value As String)
                mTitle = value
            End Set
        End Property

        Private mTitle As String

        Public Property Description() As String
            Get
                Return mDescription
            End Get
            Set(ByVal value As String)
                mDescription = value
            End Set
        End Property

        Private mDescription As String

        Public Property Items() As String
            Get
                Return mItems
            End Get
            Set(ByVal value As String)
                mItems = value
            End Set
        End Property

        Private mItems As String

        Public Property Monsters() As String
            Get
                Return mMonsters
            End Get
            Set(ByVal value As String)
                mMonsters = value
            End Set
        End Property

        Private mMonsters As String

        ''' <summary>
        ''' Corridors are still drawn on level maps but get no number label and no entry in the HTML
        ''' export.
        ''' </summary>
        Public Property IsCorridor() As Boolean
            Get
                Return mCorridor
            End Get
            Set(ByVal value As Boolean)
                mCorridor = value
            End Set
        End Property

        Private mCorridor As Boolean

    End Class

    ''' <summary>
    ''' Root element of a save file; a non-null CrawlNotesVersion after reading is what marks a file
    ''' as a map.
    ''' </summary>
    <Serializable()> _
    Public Structure SaveFileData
        Public CrawlNotesVersion As String
        Public Title As String
        Public Levels As List(Of LevelData)
    End Structure

#Region "Enumerations"

    Public Enum enumRoomShapes
        None = 0
        Square = 1
        Circle = 2
    End Enum

    Public Enum enumResizeDirection
        None = 0
        Right = 1
        Down = 2
    End Enum

#End Region

    Public Sub SaveCrawlNotesHTMLFile(ByVal filename As String)
        Dim SW As New StreamWriter(filename)
        Dim dir As String = My.Computer.FileSystem.GetFileInfo(filename).DirectoryName

        'Get the external html.
        Dim HTML_LEVEL As String = GetExternalHTML("level.html")
        ' A template file in the program folder overrides the built-in resource; a missing or
        ' empty file yields an empty string, which selects the resource.
        If HTML_LEVEL.Length = 0 Then
            HTML_LEVEL = My.Resources.level
        End If
        Dim HTML_ROOM As String = GetExternalHTML("room.html")
        If HTML_ROOM.Length = 0 Then
            HTML_ROOM = My.Resources.room
        End If
        Dim HTML_MAIN As String = GetExternalHTML("main.html")
        If HTML_MAIN.Length = 0 Then
            HTML_MAIN = My.Resources.main
        End If

        Dim TEMP_MAIN As String = HTML_MAIN
        Dim TEMP_ROOM As String = ""

        For Each level As LevelData In Levels
            'Loop through each level.
            Dim TEMP_LEVEL As String = HTML_LEVEL
            ' Writes one PNG per level next to the HTML file and links it by relative name, so the
            ' page and its images must stay in the same folder.
            CreateMapOfLevel(level.Level, Path.Combine(dir, "level" & level.Level & ".png"))
            TEMP_LEVEL = TEMP_LEVEL.Replace("%%LevelImage%%", "level" & level.Level & ".png")
            TEMP_LEVEL = TEMP_LEVEL.Replace("%%LevelName%%", "Level " & level.Level)
            Dim TEMP_ROOMLOOP As String = ""
            ' Counts only exported rooms, using the same title and corridor test as the number
            ' labels in CreateMapOfLevel, so the numbers in the text match the labels on the
            ' image.
            Dim roomNumber As Integer = 1

            For Each room As RoomData In level.Rooms
                Dim TEMP_ROOM_DATA As String = HTML_ROOM
                If room.Title.Length = 0 Or room.IsCorridor Then
                    'Ignore these rooms because they are not rooms, and do not have titles (or are corridors).
                Else
                    ' The integer is converted to text implicitly, and Replace swaps every
                    ' occurrence of the placeholder in the template.
                    TEMP_ROOM_DATA = TEMP_ROOM_DATA.Replace("%%RoomNumber%%", roomNumber)
                    TEMP_ROOM_DATA = TEMP_ROOM_DATA.Replace("%%RoomName%%", room.Title)
                    TEMP_ROOM_DATA = TEMP_ROOM_DATA.Replace("%%RoomSize%%", GetRoomSize(room.Size))
                    If room.Description.Length = 0 Then
                        TEMP_ROOM_DATA = TEMP_ROOM_DATA.Replace("%%RoomDescription%%", "This room has no description.")
                    Else
                        TEMP_ROOM_DATA = TEMP_ROOM_DATA.Replace("%%RoomDescription%%", AddBR(room.Description))
                    End If
                    If room.Monsters.Length = 0 Then
                        TEMP_ROOM_DATA = TEMP_ROOM_DATA.Replace("%%RoomCreatures%%", "There are no creatures in this room.")
                    Else
                        TEMP_ROOM_DATA = TEMP_ROOM_DATA.Replace("%%RoomCreatures%%", AddBR(room.Monsters))
                    End If
                    If room.Items.Length = 0 Then
                        TEMP_ROOM_DATA = TEMP_ROOM_DATA.Replace("%%RoomItems%%", "Not a single item graces this room.")
                    Else
                        TEMP_ROOM_DATA = TEMP_ROOM_DATA.Replace("%%RoomItems%%", AddBR(room.Items))
                    End If
                    ' Rooms are appended in list order, so the page lists them in the order they
                    ' were added to the level.
                    TEMP_ROOMLOOP = TEMP_ROOMLOOP & TEMP_ROOM_DATA
                    roomNumber += 1
                End If
            Next
            'Should now have the room loop for this level.
            TEMP_LEVEL = TEMP_LEVEL.Replace("%%RoomLoop%%", TEMP_ROOMLOOP)
            'Place the level into the main clob of HTML data.
            TEMP_ROOM = TEMP_ROOM & TEMP_LEVEL
        Next

        'Loops over.
        TEMP_MAIN = TEMP_MAIN.Replace("%%LevelLoop%%", TEMP_ROOM)
        ' The whole page is built in memory and written in one call.
        SW.Write(TEMP_MAIN)
        SW.Close()
        SW = Nothing
    End Sub

    ''' <summary>
    ''' A missing file leaves Levels unchanged. A file that is not a map, or has no version, sets
    ''' Levels to Nothing.
    ''' </summary>
    Public Sub LoadCrawlNotesFile(ByVal filename As String)
        If My.Computer.FileSystem.FileExists(filename) Then
            Dim data As New SaveFileData()
            'Get some data from the file.
            Dim x As New XmlSerializer(data.GetType(), "")
            Dim fs As New FileStream(filename, FileMode.Open)
            Try
                ' Deserialize reports malformed or foreign XML as InvalidOperationException; other
                ' exceptions, such as file access errors, are not caught here.
                data = CType(x.Deserialize(fs), SaveFileData)
            Catch ex As InvalidOperationException
                ' Not a map: data keeps no version.
            End Try
            fs.Close()
            If Not data.CrawlNotesVersion Is Nothing Then
                Levels = data.Levels
                'Set colors loaded from the file.
                For Each Level As LevelData In Levels
                    For Each room As RoomData In Level.Rooms
                        ' BackColor is rebuilt from the saved HTML text, for example "#FF0000"
                        ' becomes red.
                        room.BackColor = ColorTranslator.FromHtml(room.HTMLBackColor)
                    Next
                Next
                data = Nothing
            Else
                Levels = Nothing
            End If
        End If
    End Sub

    Public Sub SaveCrawlNotesFile(ByVal filename As String)
        'Save a CrawlNotes file.

        Dim data As New SaveFileData()
        ' Always stamped with the running Version, which LoadCrawlNotesFile needs to accept the
        ' file.
        data.CrawlNotesVersion = Version
        data.Levels = Levels
        Dim fs As FileStream = Nothing
        Try
            Dim x As New XmlSerializer(data.GetType(), "")
            ' FileMode.Create replaces any existing file at this path.
            fs = New FileStream(filename, FileMode.Create)
            x.Serialize(fs, data)
            fs.Close()
            data = Nothing
        Catch
            ' Any failure is reported in a message box and not rethrown, so callers such as the
            ' autosave in StoreRoomInfo carry on.
            If fs IsNot Nothing Then fs.Close()
            MsgBox("An error occurred while trying to save this map.", MsgBoxStyle.Critical, vbNullString)
        End Try
    End Sub

    Public Sub CreateMap()
        ' Runs only while the data window shows its Map tab, so other tabs cost no rendering work.
        If window_Data.tc_Data.SelectedTab.Text = "Map" Then
            ' Set the map image!
            Map = New Bitmap(frmMain.pn_Dungeon.Width, frmMain.pn_Dungeon.Height, Imaging.PixelFormat.Format32bppPArgb)
            Dim re As New Rectangle(0, 0, frmMain.pn_Dungeon.Width, frmMain.pn_Dungeon.Height)
            ' Drawn through DrawWithChildren so the child controls of the dungeon panel appear in
            ' the image, not just its background.
            DrawWithChildren(frmMain.pn_Dungeon, Map, re)
            'Now get the small bit to place.
            Dim smallMap As New Bitmap(window_Data.pn_Map.Width, window_Data.pn_Map.Height, Imaging.PixelFormat.Format32bppPArgb)
            Dim smallG As Graphics = Graphics.FromImage(smallMap)
            smallG.CompositingQuality = Drawing2D.CompositingQuality.HighSpeed
            smallG.InterpolationMode = Drawing2D.InterpolationMode.High
            smallG.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            smallG.CompositingMode = Drawing2D.CompositingMode.SourceOver
            ' Scales the full panel image to fill pn_Map exactly, stretching it when the two
            ' aspect ratios differ.
            smallG.DrawImage(Map, 0, 0, smallMap.Width, smallMap.Height)
            ' A copy goes to the panel because smallMap is disposed on the next line.
            window_Data.pn_Map.BackgroundImage = smallMap.Clone
            smallMap.Dispose()
            smallG.Dispose()
            Map.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Draws a control into bounds, then each visible child at its place on it, and their children
    ''' in turn; the last of a Controls collection is drawn first, so the first stands on top.
    ''' Mono's DrawToBitmap draws the control alone, none of its child controls.
    ''' </summary>
    Private Sub DrawWithChildren(ByVal ctl As Control, ByVal bmp As Bitmap, ByVal bounds As Rectangle)
        ctl.DrawToBitmap(bmp, bounds)
        For i As Integer = ctl.Controls.Count - 1 To 0 Step -1
            Dim child As Control = ctl.Controls(i)
            If child.Visible Then
                ' Child positions are relative to their parent, so offsets add up: a child at Left
                ' 32, Top 48 inside a parent drawn at (100, 0) lands at (132, 48).
                DrawWithChildren(child, bmp, New Rectangle(bounds.X + child.Left, bounds.Y + child.Top, child.Width, child.Height))
            End If
        Next
    End Sub

    Private Function AddBR(ByVal str As String) As String
        ' Only line feeds are converted; in "a", CR, LF, "b" the carriage return stays in front of
        ' the inserted <br/>.
        Return str.Replace(vbLf, "<br/>")
    End Function

    ''' <summary>
    ''' level is used as an index into Levels, not matched against LevelData.Level.
    ''' </summary>
    Public Sub CreateMapOfLevel(ByVal level As Integer, Optional ByVal filename As String = "c:\temp\level.png")
        Dim pn_Temp As New Panel()
        ' Fixed 2048 by 2048 canvas; any part of a room beyond it is cut off in the image.
        pn_Temp.Size = New Size(2048, 2048)
        pn_Temp.BackColor = Color.DimGray
        Dim roomNumber As Integer = 1
        For Each room As RoomData In Levels(level).Rooms
            Dim newContainer As New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
            Dim newRoom As Object = New Object
            Dim lbl_RoomNumber As New Label()
            lbl_RoomNumber.BorderStyle = BorderStyle.FixedSingle
            lbl_RoomNumber.Font = New Font("Tahoma", 22, FontStyle.Regular)
            lbl_RoomNumber.AutoSize = True
            lbl_RoomNumber.BackColor = Color.White
            ' Rooms with no Name get neither a shape nor a number label, and they do not advance
            ' the numbering.
            If Not room.Name Is Nothing Then
                Select Case room.Shape
                    Case enumRoomShapes.Circle
                        newRoom = New Microsoft.VisualBasic.PowerPacks.OvalShape()
                    Case enumRoomShapes.Square
                        newRoom = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
                End Select
                lbl_RoomNumber.Text = roomNumber
                lbl_RoomNumber.Location = room.Location
                ' The container takes the room's size, location and color, so its own background
                ' paints the room area.
                newContainer.Size = room.Size
                newContainer.BackColor = room.BackColor
                newContainer.Location = room.Location
                newContainer.Shapes.Add(newRoom)
                ' Set some data for the new room.
                With newRoom
                    .FillColor = Color.Black
                    .Size = room.Size
                    .Location = room.Location
                    .FillStyle = room.FillStyle
                    .BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
                    .BackColor = room.BackColor
                End With
                pn_Temp.Controls.Add(newContainer)
                ' Only titled rooms that are not corridors get a label, the same rule
                ' SaveCrawlNotesHTMLFile uses for its room numbers.
                If room.Title.Length > 0 And room.IsCorridor = False Then
                    pn_Temp.Controls.Add(lbl_RoomNumber)
                    ' SendToBack moves the label to the bottom of the z-order, so room shapes
                    ' paint over it where they overlap.
                    lbl_RoomNumber.SendToBack()
                    roomNumber += 1
                End If
            End If

        Next
        Map = New Bitmap(pn_Temp.Width, pn_Temp.Height, Imaging.PixelFormat.Format32bppPArgb)
        Dim re As New Rectangle(0, 0, pn_Temp.Width, pn_Temp.Height)
        pn_Temp.DrawToBitmap(Map, re)

        'Create a medium map.
        Dim smallMap As New Bitmap(600, 600, Imaging.PixelFormat.Format32bppPArgb)
        Dim smallG As Graphics = Graphics.FromImage(smallMap)
        smallG.CompositingQuality = Drawing2D.CompositingQuality.HighSpeed
        smallG.InterpolationMode = Drawing2D.InterpolationMode.High
        smallG.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        smallG.CompositingMode = Drawing2D.CompositingMode.SourceOver
        smallG.DrawImage(Map, 0, 0, smallMap.Width, smallMap.Height)
        smallMap.Save(filename, Drawing.Imaging.ImageFormat.Png)

        ' Destroy.
        smallMap.Dispose()
        smallG.Dispose()
        Map.Dispose()
        pn_Temp.Dispose()
        smallMap = Nothing
        smallG = Nothing
        Map = Nothing
        pn_Temp = Nothing
        ' Disposing everything and forcing a collection releases the large bitmap and controls at
        ' once, since the HTML export calls this once per level.
        GC.Collect()
    End Sub

    Public Function GetRoomSize(ByVal rS As Size) As String
        ' Each 16-pixel grid square counts as 5 feet, and / yields a Double: a 64 by 48 room reads
        ' "20ft x 15ft, 4 squares by 3 squares", while a width of 40 gives 12.5ft and 2.5 squares.
        Return (rS.Width / 16 * 5) & "ft x " & (rS.Height / 16 * 5) & "ft, " & (rS.Width / 16) & " squares by " & (rS.Height / 16) & " squares"
    End Function

    Private Function GetExternalHTML(ByVal filename As String) As String
        Dim result As String = ""
        ' Templates are looked for only in the program's startup folder; a missing file returns
        ' the empty string.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\" & filename) = True Then
            Dim rd As New StreamReader(Application.StartupPath & "\" & filename)
            result = rd.ReadToEnd()
            rd.Close()
        End If
        Return result
    End Function

    Public Sub StoreRoomInfo()
        'Used to update the current room info.
        If Not SelectedRoom Is Nothing And window_Data.Updating = False Then
            ' Copies the data window's text fields and the shape's current geometry and look
            ' together, so one call records edits made in either place.
            With CType(SelectedRoom.Tag, RoomData)
                .Title = window_Data.txt_RoomName.Text
                .Description = window_Data.rtb_Description.Text
                .Monsters = window_Data.rtb_Creatures.Text
                .Items = window_Data.rtb_Items.Text
                .Size = SelectedRoom.Size
                .Location = SelectedRoom.Location
                .BackColor = SelectedRoom.ShapeBackColor
                ' Keeps the HTML color in step with BackColor, since that text is what a load
                ' restores colors from.
                .HTMLBackColor = ColorTranslator.ToHtml(.BackColor)
                .FillStyle = SelectedRoom.ShapeFillStyle
                .IsCorridor = window_Data.cb_Corridor.Checked
            End With
        End If
        ' Autosave runs after every call, even when no room was selected or nothing was copied.
        If Core.AutoSaveFileName.Length > 0 Then
            SaveCrawlNotesFile(Core.AutoSaveFileName)
        End If
    End Sub

    Public Sub SaveConfiguration()

    End Sub

    Public Sub LoadConfiguration()

    End Sub

End Module
