Imports Microsoft.VisualBasic.PowerPacks

''' <summary>
''' The main window: the canvas (pn_Dungeon) that holds the rooms of the current level.
''' </summary>
Public Class frmMain

#Region "Form"

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        window_Data.Location = New Point(Me.Right, Me.Top)      ' the tool window stands beside the map
        window_Data.Show(Me)
        DoNew(False)                                            ' start with one empty level

        ' Ask the site once for its newest version; no answer leaves the link as it is.
        If CheckedOnce.Length = 0 Then
            CheckedOnce = CheckForNewVersion()
            If CheckedOnce.Length > 0 And CheckedOnce <> Version Then
                window_Data.lbl_NewVersion.Text = "Version " & CheckedOnce & " is available: click here to get it."
                window_Data.lbl_NewVersion.ForeColor = Color.Green
            End If
        End If
    End Sub

#End Region

#Region "Rooms"

    ' when the canvas is clicked while a tool shape is chosen, place that room there
    Private Sub pn_Dungeon_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pn_Dungeon.MouseClick
        RoomCreate(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' Places a room of the tool bar's shape at x, y (at a spot near the top left of the visible
    ''' canvas for -1, -1) in the current level, then clears the tool bar's choice.
    ''' </summary>
    Public Sub RoomCreate(ByVal x As Integer, ByVal y As Integer)
        If RoomShape = enumRoomShapes.None Then Exit Sub
        If x = -1 And y = -1 Then
            x = 16
            y = 16
        End If

        Dim rdTemp As New RoomData
        With rdTemp
            .Name = Guid.NewGuid().ToString()       ' unique on the map
            .Shape = RoomShape
            .Location = New Point(x, y)
            .Size = New Size(64, 64)                ' four squares by four
            .BackColor = Color.White
            .HTMLBackColor = ColorTranslator.ToHtml(.BackColor)
            .FillStyle = FillStyle.Solid
            .Title = ""
            .Description = ""
            .Monsters = ""
            .Items = ""
        End With
        Levels(CurrentLevel).Rooms.Add(rdTemp)
        AddRoomControl(rdTemp)

        window_Data.ResetRoomButtons()
    End Sub

    ''' <summary>
    ''' Puts a room control of the data's shape on the canvas, showing the data it is tagged with.
    ''' </summary>
    Private Sub AddRoomControl(ByVal rdTemp As RoomData)
        Dim newRoom As Object
        If rdTemp.Shape = enumRoomShapes.Circle Then
            newRoom = New CircleRoom
        Else
            newRoom = New SquareRoom
        End If
        With newRoom
            .Location = rdTemp.Location
            .Size = rdTemp.Size
            .Text = rdTemp.Title
            .ShapeBackColor = rdTemp.BackColor
            .ShapeFillStyle = rdTemp.FillStyle
            .FixColors()
            .Tag = rdTemp
        End With
        pn_Dungeon.Controls.Add(newRoom)
    End Sub

#End Region

#Region "Levels and files"

    ''' <summary>
    ''' Clears the canvas and the current level's selection, then shows the rooms of CurrentLevel.
    ''' CurrentLevel is -1 while Mono's level list has lost its selection, as when the selected
    ''' level is removed from it; then the canvas stays empty.
    ''' </summary>
    Public Sub RefreshLevel()
        pn_Dungeon.Controls.Clear()
        SelectedRoom = Nothing
        If CurrentLevel >= 0 Then
            For Each rdTemp As RoomData In Levels(CurrentLevel).Rooms
                AddRoomControl(rdTemp)
            Next
        End If
        window_Data.UpdateRoomInfo()
    End Sub

    ''' <summary>
    ''' Clears the map. Unless quick (a file is about to fill Levels), starts a fresh map of one
    ''' empty level, "Level 1".
    ''' </summary>
    Public Sub DoNew(ByVal quick As Boolean)
        pn_Dungeon.Controls.Clear()
        SelectedRoom = Nothing
        AutoSaveFileName = ""                   ' a new map must not autosave over the last file
        window_Data.cmb_Levels.Items.Clear()

        If Not quick Then
            Dim ldTemp As New LevelData
            ldTemp.Title = "Level 1"
            Levels = New List(Of LevelData)
            Levels.Add(ldTemp)
            window_Data.cmb_Levels.Items.Add(ldTemp.Title)
            window_Data.cmb_Levels.SelectedIndex = 0    ' shows the level
        End If
    End Sub

    ''' <summary>
    ''' After a successful load: lists the levels, shows the first, and autosaves to filename.
    ''' </summary>
    Public Sub PerformLoadTasks(ByVal filename As String)
        For Each ldTemp As LevelData In Levels
            window_Data.cmb_Levels.Items.Add(ldTemp.Title)
        Next
        window_Data.cmb_Levels.SelectedIndex = 0
        AutoSaveFileName = filename
    End Sub

#End Region

End Class
