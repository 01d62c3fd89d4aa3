' Declares the serializable layout of a version 1 save file, which holds a room counter and a list
' of rooms, each with size, location, name and text fields, plus module-level storage of the same
' kind.
Option Strict On
Imports System.Drawing

Module v1_Import

    Private Rooms As List(Of RoomData) = New List(Of RoomData)
    Private InternalRoomNumber As Integer = 0

    Public Sub ImportCrawlNotesV1File()



    End Sub

    <Serializable()> _
    Private Structure RoomData
        Dim Name As String
        Dim Size As Size
        Dim Location As Point
        Dim Title As String
        Dim Description As String
        Dim Items As String
        Dim Monsters As String
    End Structure

    <Serializable()> _
    Private Structure SaveFileData
        ' As found in CrawlNotes v1
        Dim InternalRoomNumber As Integer
        Dim Rooms As List(Of RoomData)
    End Structure

End Module
