' Stand-in for Microsoft.VisualBasic.PowerPacks shapes (ShapeContainer, RectangleShape, OvalShape, LineShape),
' written from the program's designers and code: the container paints its shapes, a change repaints it.
Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' Only Solid and Transparent exist in this stub. The PowerPacks FillStyle also has hatch
    ''' patterns such as Cross, Horizontal and Vertical, and this stub has no way to draw them.
    ''' </summary>
    Public Enum FillStyle
        Solid = 0
        Transparent = 1
    End Enum

    Public Enum BackStyle
        Transparent = 0
        Opaque = 1
    End Enum

    ''' <summary>
    ''' A control that draws, in order, the visible shapes of its Shapes collection.
    ''' </summary>
    Public Class ShapeContainer
        Inherits Control

        Private ReadOnly mShapes As ShapeCollection

        Public Sub New()
            mShapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public ReadOnly Property Shapes() As ShapeCollection
            Get
                Return mShapes
            End Get
        End Property

        Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            For Each s As Shape In mShapes
                s.Scala(factor)
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In mShapes
                If s.Visible Then s.Disegna(e.Graphics)
            Next
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)

        Private ReadOnly mOwner As ShapeContainer

        Friend Sub New(ByVal Owner As ShapeContainer)
            mOwner = Owner
        End Sub

        Public Sub AddRange(ByVal Shapes As Shape())
            For Each s As Shape In Shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            MyBase.InsertItem(index, item)
            item.Parent = mOwner
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As Shape)
            Me(index).Parent = Nothing
            MyBase.SetItem(index, item)
            item.Parent = mOwner
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Dim s As Shape = Me(index)
            MyBase.RemoveItem(index)
            s.Parent = Nothing
            mOwner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each s As Shape In Me
                s.Parent = Nothing
            Next
            MyBase.ClearItems()
            mOwner.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' Shapes here raise no mouse, key or click events, and the container does no hit-testing for
    ''' them. The PowerPacks shapes raise Click, MouseDown and similar events of their own.
    ''' </summary>
    Public MustInherit Class Shape
        Inherits System.ComponentModel.Component

        Private mParent As ShapeContainer
        Private mVisible As Boolean = True
        Private mBorderColor As Color = SystemColors.WindowText
        Private mBorderWidth As Integer = 1
        Private mIsDisposed As Boolean

        Public Property Name As String = ""

        Public Property Parent() As ShapeContainer
            Get
                Return mParent
            End Get
            Set(ByVal value As ShapeContainer)
                Invalidate()
                mParent = value
                Invalidate()
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                Invalidate()
            End Set
        End Property

        Public Property BorderColor() As Color
            Get
                Return mBorderColor
            End Get
            Set(ByVal value As Color)
                mBorderColor = value
                Invalidate()
            End Set
        End Property

        Public Property BorderWidth() As Integer
            Get
                Return mBorderWidth
            End Get
            Set(ByVal value As Integer)
                mBorderWidth = value
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property IsDisposed() As Boolean
            Get
                Return mIsDisposed
            End Get
        End Property

        Public Sub Invalidate()
            If mParent IsNot Nothing Then mParent.Invalidate()
        End Sub

        Friend MustOverride Sub Disegna(ByVal g As Graphics)
        Friend MustOverride Sub Scala(ByVal f As SizeF)

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso mParent IsNot Nothing Then mParent.Shapes.Remove(Me)
            mIsDisposed = True
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' A shape with bounds: an opaque back is painted in BackColor, a solid fill in FillColor over it,
    ''' then the border.
    ''' </summary>
    Public MustInherit Class SimpleShape
        Inherits Shape

        Private mBounds As New Rectangle(0, 0, 75, 23)
        Private mBackColor As Color = SystemColors.Control
        Private mBackStyle As BackStyle = BackStyle.Transparent
        Private mFillColor As Color = Color.Black
        Private mFillStyle As FillStyle = FillStyle.Transparent

        Public Property BackColor() As Color
            Get
                Return mBackColor
            End Get
            Set(ByVal value As Color)
                mBackColor = value
                Invalidate()
            End Set
        End Property

        Public Property BackStyle() As BackStyle
            Get
                Return mBackStyle
            End Get
            Set(ByVal value As BackStyle)
                mBackStyle = value
                Invalidate()
            End Set
        End Property

        Public Property FillColor() As Color
            Get
                Return mFillColor
            End Get
            Set(ByVal value As Color)
                mFillColor = value
                Invalidate()
            End Set
        End Property

        Public Property FillStyle() As FillStyle
            Get
                Return mFillStyle
            End Get
            Set(ByVal value As FillStyle)
                mFillStyle = value
                Invalidate()
            End Set
        End Property

        Public Sub SetBounds(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer)
            Invalidate()
            mBounds = New Rectangle(x, y, width, height)
            Invalidate()
        End Sub

        Public Property Location() As Point
            Get
                Return mBounds.Location
            End Get
            Set(ByVal value As Point)
                SetBounds(value.X, value.Y, mBounds.Width, mBounds.Height)
            End Set
        End Property

        Public Property Size() As Size
            Get
                Return mBounds.Size
            End Get
            Set(ByVal value As Size)
                SetBounds(mBounds.X, mBounds.Y, value.Width, value.Height)
            End Set
        End Property

        Public Property Left() As Integer
            Get
                Return mBounds.X
            End Get
            Set(ByVal value As Integer)
                SetBounds(value, mBounds.Y, mBounds.Width, mBounds.Height)
            End Set
        End Property

        Public Property Top() As Integer
            Get
                Return mBounds.Y
            End Get
            Set(ByVal value As Integer)
                SetBounds(mBounds.X, value, mBounds.Width, mBounds.Height)
            End Set
        End Property

        Public Property Width() As Integer
            Get
                Return mBounds.Width
            End Get
            Set(ByVal value As Integer)
                SetBounds(mBounds.X, mBounds.Y, value, mBounds.Height)
            End Set
        End Property

        Public Property Height() As Integer
            Get
                Return mBounds.Height
            End Get
            Set(ByVal value As Integer)
                SetBounds(mBounds.X, mBounds.Y, mBounds.Width, value)
            End Set
        End Property

        Friend Overrides Sub Scala(ByVal f As SizeF)
            SetBounds(CInt(mBounds.X * f.Width), CInt(mBounds.Y * f.Height), CInt(mBounds.Width * f.Width), CInt(mBounds.Height * f.Height))
        End Sub

        Protected MustOverride Sub Figura(ByVal g As Graphics, ByVal b As Brush, ByVal p As Pen, ByVal r As Rectangle)

        Friend Overrides Sub Disegna(ByVal g As Graphics)
            Dim r As New Rectangle(mBounds.X, mBounds.Y, mBounds.Width - 1, mBounds.Height - 1)
            If mBackStyle = BackStyle.Opaque Then
                Using b As New SolidBrush(mBackColor)
                    Figura(g, b, Nothing, r)
                End Using
            End If
            If mFillStyle = FillStyle.Solid Then
                Using b As New SolidBrush(mFillColor)
                    Figura(g, b, Nothing, r)
                End Using
            End If
            Using p As New Pen(BorderColor, BorderWidth)
                Figura(g, Nothing, p, r)
            End Using
        End Sub
    End Class

    Public Class RectangleShape
        Inherits SimpleShape

        Protected Overrides Sub Figura(ByVal g As Graphics, ByVal b As Brush, ByVal p As Pen, ByVal r As Rectangle)
            If b IsNot Nothing Then g.FillRectangle(b, r)
            If p IsNot Nothing Then g.DrawRectangle(p, r)
        End Sub
    End Class

    Public Class OvalShape
        Inherits SimpleShape

        Protected Overrides Sub Figura(ByVal g As Graphics, ByVal b As Brush, ByVal p As Pen, ByVal r As Rectangle)
            If b IsNot Nothing Then g.FillEllipse(b, r)
            If p IsNot Nothing Then g.DrawEllipse(p, r)
        End Sub
    End Class

    Public Class LineShape
        Inherits Shape

        Private mX1, mY1, mX2, mY2 As Integer

        Public Property X1() As Integer
            Get
                Return mX1
            End Get
            Set(ByVal value As Integer)
                mX1 = value
                Invalidate()
            End Set
        End Property

        Public Property Y1() As Integer
            Get
                Return mY1
            End Get
            Set(ByVal value As Integer)
                mY1 = value
                Invalidate()
            End Set
        End Property

        Public Property X2() As Integer
            Get
                Return mX2
            End Get
            Set(ByVal value As Integer)
                mX2 = value
                Invalidate()
            End Set
        End Property

        Public Property Y2() As Integer
            Get
                Return mY2
            End Get
            Set(ByVal value As Integer)
                mY2 = value
                Invalidate()
            End Set
        End Property

        Friend Overrides Sub Scala(ByVal f As SizeF)
            mX1 = CInt(mX1 * f.Width) : mX2 = CInt(mX2 * f.Width) : mY1 = CInt(mY1 * f.Height) : mY2 = CInt(mY2 * f.Height)
            Invalidate()
        End Sub

        Friend Overrides Sub Disegna(ByVal g As Graphics)
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawLine(p, mX1, mY1, mX2, mY2)
            End Using
        End Sub
    End Class

End Namespace
