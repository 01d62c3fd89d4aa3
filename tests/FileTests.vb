Imports Microsoft.VisualBasic.PowerPacks

Public Class FileTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh random folder under the temp path for each test instance; Dispose deletes it with
    ''' all the maps, handouts and images written there.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' Tests share the program's global state, so each one starts from a single empty "Level 1"
        ' rather than whatever the last test left.
        Main.DoNew(False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Resetting here also repairs a test that left Levels as Nothing after a failed load.
        Main.DoNew(False)
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Writes the data straight into Levels, with no control on the canvas. Its 64 by 32 pixels is
    ''' expected in the handout as "4 squares by 2 squares", which is 16 pixels a square, as
    ''' RoomCreate's size comment has it.
    ''' </summary>
    Private Function AddRoom(ByVal level As Integer, ByVal shape As enumRoomShapes, ByVal title As String) As RoomData
        Dim room As New RoomData With {.Name = Guid.NewGuid().ToString(), .Shape = shape, .Size = New Size(64, 32),
            .Title = title, .Description = "", .Monsters = "", .Items = "", .BackColor = Color.White, .HTMLBackColor = "White"}
        Levels(level).Rooms.Add(room)
        Return room
    End Function

    Private Sub AddLevel()
        ' Button.PerformClick does nothing when the button cannot be selected, so the Map tab that
        ' holds the button has to be showing first.
        window_Data.tc_Data.SelectedTab = window_Data.MapTab
        window_Data.btn_AddLevel.PerformClick()
    End Sub

    <Fact>
    Public Sub SavedMapLoadsBackWithItsLevelsAndRooms()
        ' Two levels now, at indexes 0 and 1.
        AddLevel()
        Dim square As RoomData = AddRoom(0, enumRoomShapes.Square, "Hall")
        square.BackColor = Color.Red
        square.HTMLBackColor = ColorTranslator.ToHtml(Color.Red)
        square.FillStyle = FillStyle.Percent20
        Dim circle As RoomData = AddRoom(1, enumRoomShapes.Circle, "Well")
        circle.IsCorridor = True
        Dim file As String = Path.Combine(Folder, "map.cnx")
        SaveCrawlNotesFile(file)

        ' The same order as opening a file: DoNew(True) empties the canvas and the level list box
        ' but keeps Levels for the load to replace, so PerformLoadTasks adds each title only once.
        Main.DoNew(True)
        LoadCrawlNotesFile(file)
        Main.PerformLoadTasks(file)

        Assert.Equal({"Level 1", "Level 2"}, Levels.Select(Function(l) l.Title))
        ' Level numbers are expected from 0, while titles count from 1.
        Assert.Equal({0, 1}, Levels.Select(Function(l) l.Level))
        Dim loadedSquare As RoomData = Levels(0).Rooms.Single()
        Assert.Equal(square.Name, loadedSquare.Name)
        Assert.Equal(enumRoomShapes.Square, loadedSquare.Shape)
        Assert.Equal("Hall", loadedSquare.Title)
        ' Compared as ARGB because Color.Equals also compares the known-colour name, which a
        ' colour rebuilt from its value lacks.
        Assert.Equal(Color.Red.ToArgb(), loadedSquare.BackColor.ToArgb())
        Assert.Equal(FillStyle.Percent20, loadedSquare.FillStyle)
        Dim loadedCircle As RoomData = Levels(1).Rooms.Single()
        Assert.Equal(enumRoomShapes.Circle, loadedCircle.Shape)
        Assert.True(loadedCircle.IsCorridor)

        ' The first level shows, and later edits autosave to the loaded file.
        Assert.Equal(2, window_Data.cmb_Levels.Items.Count)
        ' Selecting index 0 drew level 0 only, and its single control is tagged with the loaded
        ' data object itself.
        Assert.Same(loadedSquare, Main.pn_Dungeon.Controls.Cast(Of Control).Single().Tag)
        Assert.Equal(file, AutoSaveFileName)
        Main.DoNew(False)
        Assert.Equal("", AutoSaveFileName)
    End Sub

    <Fact>
    Public Sub LoadingAFileWithoutVersionOrNoFile()
        Dim before As List(Of LevelData) = Levels
        LoadCrawlNotesFile(Path.Combine(Folder, "missing.cnx"))
        ' A missing file leaves the very same list in place.
        Assert.Same(before, Levels)

        Dim file As String = Path.Combine(Folder, "other.cnx")
        ' Well-formed XML whose root has no version element; the load is expected to leave Levels
        ' as Nothing.
        System.IO.File.WriteAllText(file, "<?xml version=""1.0""?><SaveFileData><Title>x</Title></SaveFileData>")
        LoadCrawlNotesFile(file)
        Assert.Null(Levels)

        ' A file that is no XML at all is no map either.
        Levels = before
        System.IO.File.WriteAllText(file, "hello, not a map")
        LoadCrawlNotesFile(file)
        Assert.Null(Levels)
    End Sub

    <Fact>
    Public Sub HandoutNumbersRoomsPerLevelWithDefaultsAndImages()
        AddLevel()
        ' The line feed is expected as "<br/>" in the HTML.
        AddRoom(0, enumRoomShapes.Square, "Hall").Description = "Dark" & vbLf & "and damp"
        AddRoom(0, enumRoomShapes.Square, "")
        AddRoom(0, enumRoomShapes.Circle, "Passage").IsCorridor = True
        Dim vault As RoomData = AddRoom(0, enumRoomShapes.Circle, "Vault")
        vault.Monsters = "Rat"
        vault.Items = "Gold"
        AddRoom(1, enumRoomShapes.Square, "Cellar")
        Dim file As String = Path.Combine(Folder, "notes.html")

        SaveCrawlNotesHTMLFile(file)

        Dim html As String = System.IO.File.ReadAllText(file)
        Assert.Contains(">1. Hall<", html)
        Assert.Contains(">2. Vault<", html)
        ' Numbers restart on each level: Cellar, alone on level 1, is 1 again.
        Assert.Contains(">1. Cellar<", html)
        ' A corridor is expected nowhere in the handout, not even by title.
        Assert.DoesNotContain("Passage", html)
        Assert.Contains("Dark<br/>and damp", html)
        Assert.Contains("There are no creatures in this room.", html)
        Assert.Contains("Not a single item graces this room.", html)
        Assert.Contains("This room has no description.", html)
        Assert.Contains("Rat", html)
        Assert.Contains("20ft x 10ft, 4 squares by 2 squares", html)
        ' Each level's picture is named after its index and written beside the HTML file.
        Assert.Contains("src=""level0.png""", html)
        Assert.Contains("src=""level1.png""", html)
        Assert.True(System.IO.File.Exists(Path.Combine(Folder, "level0.png")))
        Assert.True(System.IO.File.Exists(Path.Combine(Folder, "level1.png")))
    End Sub

    <Fact>
    Public Sub TemplateBesideTheProgramReplacesTheBuiltInOne()
        Dim template As String = Path.Combine(Application.StartupPath, "main.html")
        ' A main.html in the program's folder is expected to replace the built-in template;
        ' %%LevelLoop%% becomes the levels, headed by level number ("Level 0"), not by title.
        System.IO.File.WriteAllText(template, "<body class=""own"">%%LevelLoop%%</body>")
        Try
            SaveCrawlNotesHTMLFile(Path.Combine(Folder, "notes.html"))
        Finally
            ' Deleted even when saving fails, so later tests use the built-in template.
            System.IO.File.Delete(template)
        End Try
        Dim html As String = System.IO.File.ReadAllText(Path.Combine(Folder, "notes.html"))
        Assert.StartsWith("<body class=""own""><h1>Level 0</h1>", html)
    End Sub

    <Fact>
    Public Sub DeletingAMiddleLevelRenumbersTheOthers()
        AddLevel()
        AddLevel()
        AddRoom(2, enumRoomShapes.Square, "Crypt")
        window_Data.cmb_Levels.SelectedIndex = 1
        window_Data.btn_DeleteLevel.PerformClick()

        ' Titles are not rewritten, so "Level 3" keeps its name after the middle level goes.
        Assert.Equal({"Level 1", "Level 3"}, Levels.Select(Function(l) l.Title))
        Assert.Equal(0, window_Data.cmb_Levels.SelectedIndex)
        Assert.Equal(0, CurrentLevel)
        SaveCrawlNotesHTMLFile(Path.Combine(Folder, "notes.html"))
        Dim html As String = System.IO.File.ReadAllText(Path.Combine(Folder, "notes.html"))
        Assert.Contains("Level 0", html)
        Assert.Contains("<h1>Level 1</h1>", html)
        Assert.Contains("1. Crypt", html)
        ' Yet the numbers are: the heading "Level 1" with Crypt under it and no "Level 2" show
        ' that the third level became number 1.
        Assert.DoesNotContain("Level 2", html)
    End Sub
End Class
