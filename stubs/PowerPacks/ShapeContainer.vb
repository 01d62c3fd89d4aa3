' Stand-in for the ShapeContainer of Microsoft.VisualBasic.PowerPacks, which no package registry
' serves: only the members the program calls.

''' <summary>
''' A control, docked to fill its parent, that paints its shapes (the last added on top) and raises
''' each mouse event on the topmost shape under the pointer. While a button is held, moves and the
''' release go to the shape that was pressed.
''' </summary>
Public Class ShapeContainer
    Inherits Control

    Private ReadOnly mShapes As ShapeCollection
    Private LastSize As Size
    Private Pressed As Shape
    Private Hovered As Shape

    Public Sub New()
        mShapes = New ShapeCollection(Me)
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        Dock = DockStyle.Fill
    End Sub

    Public ReadOnly Property Shapes() As ShapeCollection
        Get
            Return mShapes
        End Get
    End Property

    Private Function ShapeAt(ByVal p As Point) As Shape
        For i As Integer = mShapes.Count - 1 To 0 Step -1
            If mShapes(i).HitTest(p) Then Return mShapes(i)
        Next
        Return Nothing
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        For Each s As Shape In mShapes
            s.Paint(e.Graphics)
        Next
    End Sub

    ''' <summary>
    ''' Anchored shapes follow a resize only once the container is on its parent, as the size
    ''' given before that is the one the shapes were laid out for.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        If Parent IsNot Nothing Then
            For Each s As Shape In mShapes
                s.ContainerResized(Width - LastSize.Width, Height - LastSize.Height)
            Next
        End If
        LastSize = Size
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Pressed = ShapeAt(e.Location)
        If Pressed IsNot Nothing Then Pressed.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If Pressed IsNot Nothing Then
            Pressed.OnMouseMove(e)
            Return
        End If
        Dim s As Shape = ShapeAt(e.Location)
        If s IsNot Hovered Then
            If Hovered IsNot Nothing Then Hovered.OnMouseLeave(e)
            Hovered = s
            If s IsNot Nothing Then s.OnMouseEnter(e)
        End If
        If s IsNot Nothing Then s.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        Dim s As Shape = If(Pressed, ShapeAt(e.Location))
        Pressed = Nothing
        If s IsNot Nothing Then s.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        If Hovered IsNot Nothing Then Hovered.OnMouseLeave(e)
        Hovered = Nothing
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        Dim s As Shape = ShapeAt(e.Location)
        If s IsNot Nothing Then s.OnClick(e)
    End Sub

    Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseDoubleClick(e)
        Dim s As Shape = ShapeAt(e.Location)
        If s IsNot Nothing Then s.OnDoubleClick(e)
    End Sub
End Class

''' <summary>
''' The shapes of a container; adding one ties it to the container and repaints.
''' </summary>
Public Class ShapeCollection
    Inherits System.Collections.ObjectModel.Collection(Of Shape)

    Private ReadOnly Owner As ShapeContainer

    Friend Sub New(ByVal owner As ShapeContainer)
        Me.Owner = owner
    End Sub

    Public Sub AddRange(ByVal shapes As Shape())
        For Each s As Shape In shapes
            Add(s)
        Next
    End Sub

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
        item.Container = Owner
        MyBase.InsertItem(index, item)
        Owner.Invalidate()
    End Sub
End Class
