' Stand-in for the Visual Basic PowerPacks shapes, which can't be had here: only the members that
' Form1 uses. A container draws its shapes on its parent's surface and takes its parent's mouse
' presses, so it never covers the parent's controls; shapes are placed in the parent's client
' coordinates.
Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' The container stays hidden in this stub and draws through its parent's Paint event, whereas
    ''' in PowerPacks the ShapeContainer is itself a visible control laid over its parent that
    ''' paints the shapes.
    ''' </summary>
    Public Class ShapeContainer
        Inherits Control

        Private _host As Control

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            Visible = False
        End Sub

        Public ReadOnly Property Shapes() As ShapeCollection

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If _host IsNot Nothing Then
                RemoveHandler _host.Paint, AddressOf Host_Paint
                RemoveHandler _host.MouseDown, AddressOf Host_MouseDown
                _host.Invalidate()
            End If
            _host = Parent
            If _host IsNot Nothing Then
                AddHandler _host.Paint, AddressOf Host_Paint
                AddHandler _host.MouseDown, AddressOf Host_MouseDown
                _host.Invalidate()
            End If
        End Sub

        Private Sub Host_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
            For Each item As Shape In Shapes.Items
                item.Draw(e.Graphics)
            Next
        End Sub

        Private Sub Host_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
            For Each item As Shape In Shapes.Items.ToArray()
                item.OnHostMouseDown(e)
            Next
        End Sub
    End Class

    Public Class ShapeCollection
        Friend ReadOnly Items As New List(Of Shape)
        Private ReadOnly _owner As ShapeContainer

        Friend Sub New(ByVal owner As ShapeContainer)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal shapes As Shape())
            For Each item As Shape In shapes
                item.Parent = _owner
            Next
        End Sub
    End Class

    Public MustInherit Class Shape
        Implements IDisposable

        Private _parent As ShapeContainer

        Public Property Name() As String

        Public Property Parent() As ShapeContainer
            Get
                Return _parent
            End Get
            Set(ByVal value As ShapeContainer)
                Redraw()
                If _parent IsNot Nothing Then _parent.Shapes.Items.Remove(Me)
                _parent = value
                If _parent IsNot Nothing Then _parent.Shapes.Items.Add(Me)
                Redraw()
            End Set
        End Property

        ''' <summary>
        ''' Takes the shape off its container and its parent's surface.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Parent = Nothing
        End Sub

        Friend MustOverride Sub Draw(ByVal g As Graphics)

        Friend Overridable Sub OnHostMouseDown(ByVal e As MouseEventArgs)
        End Sub

        Protected Sub Redraw()
            If _parent IsNot Nothing AndAlso _parent.Parent IsNot Nothing Then _parent.Parent.Invalidate()
        End Sub
    End Class

    Public Class OvalShape
        Inherits Shape

        Private _bounds As Rectangle
        Private _backColor As Color = SystemColors.Control

        Public Event MouseDown As MouseEventHandler

        Public Property Location() As Point
            Get
                Return _bounds.Location
            End Get
            Set(ByVal value As Point)
                _bounds.Location = value
                Redraw()
            End Set
        End Property

        Public Property Size() As Size
            Get
                Return _bounds.Size
            End Get
            Set(ByVal value As Size)
                _bounds.Size = value
                Redraw()
            End Set
        End Property

        Public Property BackColor() As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value
                Redraw()
            End Set
        End Property

        ''' <summary>
        ''' A screen point relative to the shape's top-left corner.
        ''' </summary>
        Public Function PointToClient(ByVal p As Point) As Point
            Dim onHost As Point = Parent.Parent.PointToClient(p)
            Return New Point(onHost.X - _bounds.X, onHost.Y - _bounds.Y)
        End Function

        ''' <summary>
        ''' This stub always fills the ellipse with BackColor and outlines it in black, whereas in
        ''' PowerPacks the fill is painted only when BackStyle is Opaque, which is not the default,
        ''' and the outline takes BorderColor.
        ''' </summary>
        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using fill As New SolidBrush(_backColor)
                g.FillEllipse(fill, _bounds)
            End Using
            g.DrawEllipse(Pens.Black, _bounds)
        End Sub

        Friend Overrides Sub OnHostMouseDown(ByVal e As MouseEventArgs)
            Dim rx As Double = _bounds.Width / 2, ry As Double = _bounds.Height / 2
            Dim dx As Double = (e.X - _bounds.X - rx) / rx, dy As Double = (e.Y - _bounds.Y - ry) / ry
            If dx * dx + dy * dy <= 1 Then
                RaiseEvent MouseDown(Me, New MouseEventArgs(e.Button, e.Clicks, e.X - _bounds.X, e.Y - _bounds.Y, e.Delta))
            End If
        End Sub
    End Class

    Public Class LineShape
        Inherits Shape

        Private _start, _end As Point

        Public Property StartPoint() As Point
            Get
                Return _start
            End Get
            Set(ByVal value As Point)
                _start = value
                Redraw()
            End Set
        End Property

        Public Property EndPoint() As Point
            Get
                Return _end
            End Get
            Set(ByVal value As Point)
                _end = value
                Redraw()
            End Set
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            g.DrawLine(Pens.Black, _start, _end)
        End Sub
    End Class
End Namespace
