Imports Microsoft.VisualBasic.PowerPacks

Public Class frmData

#Region "Object handlers"


#Region "Room drawing"

    ' when any of the room hape objects are clicked...
    Private Sub RoomShape_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles os_CircleRoom.Click, rs_SquareRoom.Click

        os_CircleRoom.BackColor = Color.White       ' reset all valid shapes...
        rs_SquareRoom.BackColor = Color.White

        ' Late binding on sender sets the colour and reads the tag. Only the two room shapes raise
        ' this event.
        sender.BackColor = Color.Yellow             ' ...so we can change the selected one

        ' mark down what sort of room we're using
        Select Case sender.tag
            Case "Square" : RoomShape = enumRoomShapes.Square
            Case "Circle" : RoomShape = enumRoomShapes.Circle
        End Select
    End Sub

    ' when any of the room shape objects are DOUBLE clicked...
    Private Sub RoomShape_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles os_CircleRoom.DoubleClick, rs_SquareRoom.DoubleClick
        frmMain.RoomCreate(-1, -1)
    End Sub

    ' when a mouse enters any of the room shape objects...
    Private Sub RoomShape_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rs_SquareRoom.MouseEnter, os_CircleRoom.MouseEnter

        ' if this one object is not yellow (i.e. is not selected)...
        If CType(sender.backcolor, Color) <> Color.Yellow Then
            sender.BackColor = Color.SkyBlue        ' ...make the hover highlight for that shape
        End If
    End Sub

    ' when the mouse leaves any of the room shape objects...
    Private Sub RoomShape_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rs_SquareRoom.MouseLeave, os_CircleRoom.MouseLeave

        ' if this one object is not yellow (i.e. is not selected)...
        If CType(sender.backcolor, Color) <> Color.Yellow Then
            sender.BackColor = Color.White      ' ...reset that shape to a default background
        End If
    End Sub

#End Region

#Region "Form"

    Private Sub frmData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rs_SquareRoom.BackColor = Color.Yellow          ' default room shape to yellow
        pn_BackColor.BackColor = Color.White

        ' loop through all FillStyle names...
        For Each sThis As String In [Enum].GetNames(GetType(FillStyle))
            ' Transparent is skipped, so combo indexes differ from enum order. SolidIndex is taken
            ' right after the add, making Count - 1 the index of the Solid entry.
            If sThis <> "Transparent" Then cmb_FillStyle.Items.Add(sThis)      ' ignore transparent
            If sThis = "Solid" Then SolidIndex = cmb_FillStyle.Items.Count - 1
        Next
        cmb_FillStyle.SelectedIndex = SolidIndex

        lbl_NameVersion.Text = "CrawlNotes v" & Version

    End Sub

    Public Updating As Boolean = False

    Private SolidIndex As Integer


    Private Sub frmData_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Refresh()        ' fix funny scrolling bars
    End Sub

#End Region

#Region "Handlers"

    Public Sub UpdateSizeInfo()
        ' update info - handles NULL SelectedRoom
        If SelectedRoom IsNot Nothing Then
            ' A square is 16 pixels and 5ft. For example, a width of 128 gives 8 squares and 40ft,
            ' and a width of 120 gives 7.5 squares and 37.5ft, because / is floating division.
            lbl_Size.Text = (SelectedRoom.Width / 16 * 5) & "ft x " & _
                (SelectedRoom.Height / 16 * 5) & "ft, " & _
                (SelectedRoom.Width / 16) & " squares by " & _
                (SelectedRoom.Height / 16) & " squares"
        Else
            lbl_Size.Text = "N/A"
        End If
    End Sub

    Public Sub UpdateRoomInfo()
        ' This flag is set while the controls are filled from the room, so handlers that test
        ' Updating can ignore the change events this causes. It is cleared at the end.
        Updating = True     ' don't respond to changes in this sub

        If SelectedRoom IsNot Nothing Then

            Dim rdTemp As RoomData = SelectedRoom.Tag
            With rdTemp
                txt_RoomName.Text = .Title
                rtb_Description.Text = .Description
                rtb_Creatures.Text = .Monsters
                rtb_Items.Text = .Items
                pn_BackColor.BackColor = .BackColor
                ' Solid is stored as its enum value, not a list position, so it is mapped back
                ' through SolidIndex. Every other style is stored as its combo index (see
                ' cmb_FillStyle_SelectedIndexChanged), so the stored value and the list order must
                ' stay in step.
                If .FillStyle = FillStyle.Solid Then
                    cmb_FillStyle.SelectedIndex = SolidIndex
                Else
                    cmb_FillStyle.SelectedIndex = .FillStyle
                End If
                cb_Corridor.Checked = .IsCorridor
            End With


            UpdateSizeInfo()
        Else

            txt_RoomName.Text = ""
            rtb_Description.Text = ""
            rtb_Creatures.Text = ""
            rtb_Items.Text = ""
            cb_Corridor.Checked = False
            UpdateSizeInfo()
        End If

        Updating = False
    End Sub

    ' when one of the details tab control textboxes' text is changed...
    Private Sub DataChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_RoomName.TextChanged, rtb_Creatures.TextChanged, rtb_Items.TextChanged, rtb_Description.TextChanged
        ' Edits made with no room selected are not stored.
        If SelectedRoom Is Nothing Then Exit Sub

        StoreRoomInfo()         ' store all room info in the room
        ' Only a title change is copied onto the shape's text.
        If sender Is txt_RoomName Then SelectedRoom.Text = txt_RoomName.Text        ' show room text in the form if that got changed
    End Sub
    Public Sub ResetRoomButtons()
        os_CircleRoom.BackColor = Color.White
        rs_SquareRoom.BackColor = Color.White
        ' This clears both shape highlights and the chosen shape.
        RoomShape = enumRoomShapes.None
    End Sub

#End Region

#Region "Levels"

    Private Sub cmb_Levels_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Levels.SelectedIndexChanged
        ' CurrentLevel is a combo index, so it is only valid while the combo and Levels stay in
        ' the same order.
        CurrentLevel = cmb_Levels.SelectedIndex                     ' updated current level
        frmMain.RefreshLevel()                                      ' refresh the level (clear current, load new)
        CreateMap()                                                 ' refresh the map
    End Sub

    Private Sub btn_AddLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AddLevel.Click
        Dim ldTemp As New LevelData     ' add a new level
        ldTemp.Rooms = New List(Of RoomData)
        ' The + is evaluated before the &, so with 2 entries the new title is "Level 3". Titles
        ' come from the count, not from existing names.
        ldTemp.Title = "Level " & cmb_Levels.Items.Count + 1
        ldTemp.Level = Levels.Count                                 ' a level's number is its place in Levels
        cmb_Levels.Items.Add(ldTemp.Title)
        Levels.Add(ldTemp)
    End Sub
    Private Sub btn_DeleteLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DeleteLevel.Click
        ' Level 0 is never deleted, so at least one level always remains.
        If Levels.Count > 1 And cmb_Levels.SelectedIndex > 0 Then       ' if we have more than 1 level, and the current level is not the zero level...
            ' This is worked out before removal, because removing the item changes SelectedIndex.
            Dim iNewIndex As Integer = cmb_Levels.SelectedIndex - 1     ' work out which level to make current after this one is deleted
            ' Levels and the combo items must stay in the same order. CurrentLevel is a combo
            ' index used against Levels.
            Levels.RemoveAt(cmb_Levels.SelectedIndex)                   ' delete selected level
            cmb_Levels.Items.RemoveAt(cmb_Levels.SelectedIndex)         ' remove it from combo
            For i As Integer = 0 To Levels.Count - 1                    ' renumber the levels after it
                Levels(i).Level = i
            Next

            cmb_Levels.SelectedIndex = iNewIndex                        ' change selection combo box
            CurrentLevel = cmb_Levels.SelectedIndex                     ' updated current level
            frmMain.RefreshLevel()                                      ' refresh the level
        End If
    End Sub

#End Region

#Region "Buttons"

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Dim dlgSave As New SaveFileDialog
        dlgSave.Filter = "CrawlNotes XML (*.cnx)|*.cnx|All files (*.*)|*.*"
        dlgSave.ShowDialog()

        ' Cancelling leaves FileName empty, so nothing is saved.
        If dlgSave.FileName.Length > 0 Then
            SaveCrawlNotesFile(dlgSave.FileName)
            ' Later autosaves go to this file.
            AutoSaveFileName = dlgSave.FileName
            MsgBox("Level saved.")
        End If
    End Sub

    Private Sub tc_Data_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc_Data.SelectedIndexChanged
        ' This matches the tab's caption text, so renaming the Map tab stops the map from
        ' refreshing here.
        If tc_Data.SelectedTab.Text = "Map" Then CreateMap()
    End Sub

    Private Sub btn_BackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_BackColor.Click
        Dim dColor As New ColorDialog       ' make a new color dialog
        ' The dialog always opens on white; cancelling it leaves the room's colour as it is.
        dColor.Color = Color.White          ' set selected color to white
        If dColor.ShowDialog() <> DialogResult.OK Then Exit Sub     ' show color selection dialog
        pn_BackColor.BackColor = dColor.Color   ' set the new backcolor

        ' set the backcolor for the selected room
        If SelectedRoom IsNot Nothing Then
            SelectedRoom.ShapeBackColor = pn_BackColor.BackColor
            StoreRoomInfo()         ' store all room info in the room
        End If
    End Sub

    Private Sub cmb_FillStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_FillStyle.SelectedIndexChanged
        If SelectedRoom IsNot Nothing Then

            If cmb_FillStyle.Text = "Solid" Then
                ' Solid is kept as itself and every other style as its combo index. UpdateRoomInfo
                ' relies on this mapping to restore the selection.
                SelectedRoom.ShapeFillStyle = FillStyle.Solid
                SelectedRoom.FixSelectColors()
            Else
                SelectedRoom.ShapeFillStyle = cmb_FillStyle.SelectedIndex
                SelectedRoom.FixSelectColors()
            End If
            StoreRoomInfo()         ' store all room info in the room
        End If
    End Sub

    Private Sub btn_Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Load.Click
        Dim dlgLoad As New OpenFileDialog
        dlgLoad.Filter = "CrawlNotes XML (*.cnx)|*.cnx|All files (*.*)|*.*"
        dlgLoad.ShowDialog()

        If dlgLoad.FileName.Length > 0 Then        ' if we selected a file...
            ' Everything is cleared before loading. A failed load leaves Levels as Nothing, which
            ' is tested below.
            frmMain.DoNew(True)                                    ' loading a file, so clear everything quickly
            LoadCrawlNotesFile(dlgLoad.FileName)                   ' load the file

            ' if loading failed, stop
            If Levels Is Nothing Then
                MsgBox("The selected file is not a valid CrawlNotes map. Please note that CrawlNotes v2.0 is not compatible with v1.x maps.", MsgBoxStyle.Critical)
                frmMain.DoNew(False)        ' clear the form (slowly)
            Else
                frmMain.PerformLoadTasks(dlgLoad.FileName)
            End If
        End If
    End Sub

    Private Sub btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_New.Click
        Dim m As MsgBoxResult = MsgBox("Are you sure?", MsgBoxStyle.YesNo)
        If m = MsgBoxResult.Yes Then frmMain.DoNew(False)
    End Sub

    Private Sub btn_HTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_HTML.Click

        Dim dlgSave As New SaveFileDialog
        dlgSave.Filter = "HTML (*.html)|*.html|All files (*.*)|*.*"
        dlgSave.ShowDialog()

        If dlgSave.FileName.Length > 0 Then
            SaveCrawlNotesHTMLFile(dlgSave.FileName)
        End If

    End Sub

    ''' <summary>
    ''' This applies the colour already in the swatch without opening a dialog.
    ''' </summary>
    Private Sub pn_BackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pn_BackColor.Click
        If SelectedRoom IsNot Nothing Then
            SelectedRoom.ShapeBackColor = pn_BackColor.BackColor
            StoreRoomInfo()
        End If
    End Sub

    Private Sub cb_Corridor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Corridor.CheckedChanged
        If SelectedRoom IsNot Nothing Then StoreRoomInfo()
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Dim m As MsgBoxResult = MsgBox("Are you sure?", MsgBoxStyle.YesNo, "CrawlNotes")
        If m = MsgBoxResult.Yes Then Application.Exit()
    End Sub

#Region "Help/info tab"

    Private Sub lbl_NewVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_NewVersion.Click
        Shell("explorer http://www.notes-site.example/apps/", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lbl_NewVersion_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_NewVersion.MouseEnter
        lbl_NewVersion.ForeColor = Color.Blue
    End Sub

    Private Sub lbl_NewVersion_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_NewVersion.MouseLeave
        ' The leave colour depends on whether the label still shows the site address: black if it
        ' does, green if not.
        If lbl_NewVersion.Text.Contains("notes-site") Then
            lbl_NewVersion.ForeColor = Color.Black
        Else
            lbl_NewVersion.ForeColor = Color.Green
        End If
    End Sub

#End Region

#End Region

#End Region

End Class
