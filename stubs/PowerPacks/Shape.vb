' Stand-in for the shapes of Microsoft.VisualBasic.PowerPacks, which no package registry serves:
' only the members the program calls.
Imports System.Drawing.Drawing2D

''' <summary>
''' A shape drawn by the ShapeContainer that holds it. The container raises the mouse events on it.
''' </summary>
Public MustInherit Class Shape
    ''' <summary>
    ''' The PowerPacks Shape class raises these events from its own control handling; here they are
    ''' raised only when ShapeContainer calls the Friend On methods below.
    ''' </summary>
    Public Event Click As EventHandler
    Public Event DoubleClick As EventHandler
    Public Event MouseEnter As EventHandler
    Public Event MouseLeave As EventHandler
    Public Event MouseDown As MouseEventHandler
    Public Event MouseMove As MouseEventHandler
    Public Event MouseUp As MouseEventHandler

    Public Property Name As String
    Public Property Tag As Object

    Friend Container As ShapeContainer

    ''' <summary>
    ''' Stores a property's new value and repaints the container.
    ''' </summary>
    Protected Sub Change(Of T)(ByRef field As T, ByVal value As T)
        field = value
        If Container IsNot Nothing Then Container.Invalidate()
    End Sub

    Friend MustOverride Sub Paint(ByVal g As Graphics)

    Friend MustOverride Function HitTest(ByVal p As Point) As Boolean

    ''' <summary>
    ''' Called when the container's size changed by dx, dy.
    ''' </summary>
    Friend Overridable Sub ContainerResized(ByVal dx As Integer, ByVal dy As Integer)
    End Sub

    Friend Sub OnClick(ByVal e As EventArgs)
        RaiseEvent Click(Me, e)
    End Sub

    Friend Sub OnDoubleClick(ByVal e As EventArgs)
        RaiseEvent DoubleClick(Me, e)
    End Sub

    Friend Sub OnMouseEnter(ByVal e As EventArgs)
        RaiseEvent MouseEnter(Me, e)
    End Sub

    Friend Sub OnMouseLeave(ByVal e As EventArgs)
        RaiseEvent MouseLeave(Me, e)
    End Sub

    Friend Sub OnMouseDown(ByVal e As MouseEventArgs)
        RaiseEvent MouseDown(Me, e)
    End Sub

    Friend Sub OnMouseMove(ByVal e As MouseEventArgs)
        RaiseEvent MouseMove(Me, e)
    End Sub

    Friend Sub OnMouseUp(ByVal e As MouseEventArgs)
        RaiseEvent MouseUp(Me, e)
    End Sub
End Class

''' <summary>
''' A filled shape: BackColor under (when Opaque), then the fill in FillColor, then a one-pixel
''' black outline.
''' </summary>
Public MustInherit Class SimpleShape
    Inherits Shape

    Private mLocation As Point
    Private mSize As Size
    Private mBackColor As Color = Color.White
    Private mBackStyle As BackStyle = BackStyle.Transparent
    Private mFillColor As Color = Color.Black
    Private mFillStyle As FillStyle = FillStyle.Transparent

    Public Property Anchor As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left
    ''' <summary>
    ''' Only stored, never painted: the PowerPacks SimpleShape blends FillColor into this colour
    ''' when its FillGradientStyle is not None, and this stub has no FillGradientStyle.
    ''' </summary>
    Public Property FillGradientColor As Color
    ''' <summary>
    ''' Only stored: PowerPacks draws a focus rectangle in this colour around a selected shape, and
    ''' this stub draws no focus rectangle.
    ''' </summary>
    Public Property SelectionColor As Color

    Public Property Location() As Point
        Get
            Return mLocation
        End Get
        Set(ByVal value As Point)
            Change(mLocation, value)
        End Set
    End Property

    Public Property Size() As Size
        Get
            Return mSize
        End Get
        Set(ByVal value As Size)
            Change(mSize, value)
        End Set
    End Property

    Public Property BackColor() As Color
        Get
            Return mBackColor
        End Get
        Set(ByVal value As Color)
            Change(mBackColor, value)
        End Set
    End Property

    Public Property BackStyle() As BackStyle
        Get
            Return mBackStyle
        End Get
        Set(ByVal value As BackStyle)
            Change(mBackStyle, value)
        End Set
    End Property

    Public Property FillColor() As Color
        Get
            Return mFillColor
        End Get
        Set(ByVal value As Color)
            Change(mFillColor, value)
        End Set
    End Property

    Public Property FillStyle() As FillStyle
        Get
            Return mFillStyle
        End Get
        Set(ByVal value As FillStyle)
            Change(mFillStyle, value)
        End Set
    End Property

    Protected MustOverride Sub AddOutline(ByVal path As GraphicsPath, ByVal bounds As Rectangle)

    Private Function Outline() As GraphicsPath
        Dim path As New GraphicsPath()
        AddOutline(path, New Rectangle(mLocation, mSize))
        Return path
    End Function

    Friend Overrides Sub Paint(ByVal g As Graphics)
        Using path As GraphicsPath = Outline()
            If mBackStyle = BackStyle.Opaque Then
                Using back As New SolidBrush(mBackColor)
                    g.FillPath(back, path)
                End Using
            End If
            Dim fill As Brush = Nothing
            If mFillStyle = FillStyle.Solid Then fill = New SolidBrush(mFillColor)
            If mFillStyle >= 0 Then fill = New HatchBrush(CType(mFillStyle, HatchStyle), mFillColor, Color.Transparent)
            If fill IsNot Nothing Then
                g.FillPath(fill, path)
                fill.Dispose()
            End If
            ' The outline is always black and one pixel wide here, while PowerPacks shapes draw it
            ' in their BorderColor, BorderWidth and BorderStyle, which this stub lacks.
            g.DrawPath(Pens.Black, path)
        End Using
    End Sub

    Friend Overrides Function HitTest(ByVal p As Point) As Boolean
        Using path As GraphicsPath = Outline()
            Return path.IsVisible(p)
        End Using
    End Function

    ''' <summary>
    ''' An edge anchored to the right or bottom keeps its distance to it: the shape grows when it
    ''' is anchored to both sides, and moves otherwise.
    ''' </summary>
    Friend Overrides Sub ContainerResized(ByVal dx As Integer, ByVal dy As Integer)
        Dim bounds As New Rectangle(mLocation, mSize)
        If (Anchor And AnchorStyles.Right) <> 0 Then
            If (Anchor And AnchorStyles.Left) <> 0 Then bounds.Width += dx Else bounds.X += dx
        End If
        If (Anchor And AnchorStyles.Bottom) <> 0 Then
            If (Anchor And AnchorStyles.Top) <> 0 Then bounds.Height += dy Else bounds.Y += dy
        End If
        mLocation = bounds.Location
        mSize = bounds.Size
    End Sub
End Class

Public Class RectangleShape
    Inherits SimpleShape

    Protected Overrides Sub AddOutline(ByVal path As GraphicsPath, ByVal bounds As Rectangle)
        path.AddRectangle(bounds)
    End Sub
End Class

Public Class OvalShape
    Inherits SimpleShape

    Protected Overrides Sub AddOutline(ByVal path As GraphicsPath, ByVal bounds As Rectangle)
        path.AddEllipse(bounds)
    End Sub
End Class

''' <summary>
''' A black line from X1, Y1 to X2, Y2.
''' </summary>
Public Class LineShape
    Inherits Shape

    Private mX1, mY1, mX2, mY2 As Integer

    Public Property X1() As Integer
        Get
            Return mX1
        End Get
        Set(ByVal value As Integer)
            Change(mX1, value)
        End Set
    End Property

    Public Property Y1() As Integer
        Get
            Return mY1
        End Get
        Set(ByVal value As Integer)
            Change(mY1, value)
        End Set
    End Property

    Public Property X2() As Integer
        Get
            Return mX2
        End Get
        Set(ByVal value As Integer)
            Change(mX2, value)
        End Set
    End Property

    Public Property Y2() As Integer
        Get
            Return mY2
        End Get
        Set(ByVal value As Integer)
            Change(mY2, value)
        End Set
    End Property

    ''' <summary>
    ''' Always black and one pixel wide, unlike the PowerPacks LineShape, which draws in its
    ''' BorderColor and BorderWidth.
    ''' </summary>
    Friend Overrides Sub Paint(ByVal g As Graphics)
        g.DrawLine(Pens.Black, mX1, mY1, mX2, mY2)
    End Sub

    Friend Overrides Function HitTest(ByVal p As Point) As Boolean
        Using path As New GraphicsPath(), pen As New Pen(Color.Black, 3)
            path.AddLine(mX1, mY1, mX2, mY2)
            Return path.IsOutlineVisible(p, pen)
        End Using
    End Function
End Class
