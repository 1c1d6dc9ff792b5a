' Stand-in for Microsoft.VisualBasic.PowerPacks (not available for this build): the ShapeContainer,
' Shape and LineShape members that the designers and the matrix code use. The container draws its lines.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Private _visible As Boolean = True
        Public Property Name As String
        ''' <summary>
        ''' Setting Parent here only records the container and does not add the shape to that
        ''' container's Shapes. The PowerPacks Shape.Parent setter also places the shape in the
        ''' container's collection, so a shape given only a Parent is never drawn in this stub.
        ''' </summary>
        Public Property Parent As ShapeContainer

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Invalidate()
            End Set
        End Property

        Public Sub BringToFront()
            If Parent IsNot Nothing Then Parent.Shapes.Move(Me, True)
        End Sub

        Public Sub SendToBack()
            If Parent IsNot Nothing Then Parent.Shapes.Move(Me, False)
        End Sub

        Protected Sub Invalidate()
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub

        Friend MustOverride Sub Draw(g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape

        Private _color As Color = Color.Black
        Private _style As DashStyle = DashStyle.Solid
        Private _width As Integer = 1
        Private _x1, _y1, _x2, _y2 As Integer

        Public Property BorderColor As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value
                Invalidate()
            End Set
        End Property

        Public Property BorderStyle As DashStyle
            Get
                Return _style
            End Get
            Set(value As DashStyle)
                _style = value
                Invalidate()
            End Set
        End Property

        Public Property BorderWidth As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Invalidate()
            End Set
        End Property

        Public Property X1 As Integer
            Get
                Return _x1
            End Get
            Set(value As Integer)
                _x1 = value
                Invalidate()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return _y1
            End Get
            Set(value As Integer)
                _y1 = value
                Invalidate()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return _x2
            End Get
            Set(value As Integer)
                _x2 = value
                Invalidate()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return _y2
            End Get
            Set(value As Integer)
                _y2 = value
                Invalidate()
            End Set
        End Property

        Public Property StartPoint As Point
            Get
                Return New Point(_x1, _y1)
            End Get
            Set(value As Point)
                _x1 = value.X
                _y1 = value.Y
                Invalidate()
            End Set
        End Property

        Public Property EndPoint As Point
            Get
                Return New Point(_x2, _y2)
            End Get
            Set(value As Point)
                _x2 = value.X
                _y2 = value.Y
                Invalidate()
            End Set
        End Property

        Friend Overrides Sub Draw(g As Graphics)
            Using pen As New Pen(_color, _width)
                pen.DashStyle = _style
                g.DrawLine(pen, _x1, _y1, _x2, _y2)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)

        Private ReadOnly owner As ShapeContainer

        Friend Sub New(owner As ShapeContainer)
            Me.owner = owner
        End Sub

        Public Sub AddRange(shapes() As Shape)
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Shape)
            MyBase.InsertItem(index, item)
            item.Parent = owner
            owner.Invalidate()
        End Sub

        ' Drawn in order: the last item is on top.
        Friend Sub Move(item As Shape, toFront As Boolean)
            Items.Remove(item)
            If toFront Then Items.Add(item) Else Items.Insert(0, item)
            owner.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' This container only paints its shapes. Unlike the PowerPacks ShapeContainer, it does no hit
    ''' testing and passes no mouse or click events on to them.
    ''' </summary>
    Public Class ShapeContainer
        Inherits UserControl

        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            For Each s As Shape In Shapes
                If s.Visible Then s.Draw(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
