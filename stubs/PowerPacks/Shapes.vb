' Stand-in for Microsoft.VisualBasic.PowerPacks (ShapeContainer, Shape, LineShape), which is not
' available here: a small working replacement written from the program's calls. The container
' hides itself and draws its lines on its parent, so the parent keeps receiving mouse events.
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Friend Container As ShapeContainer
        Private mName As String = ""

        Public Property Name As String
            Get
                Return mName
            End Get
            Set(value As String)
                mName = value
            End Set
        End Property

        Protected Sub Changed()
            If Container IsNot Nothing Then Container.RedrawParent()
        End Sub

        Friend MustOverride Sub Draw(g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape
        Private mX1, mY1, mX2, mY2 As Integer
        Private mColor As Color = SystemColors.WindowText
        Private mStyle As DashStyle = DashStyle.Solid
        Private mWidth As Integer = 1

        Public Property X1 As Integer
            Get
                Return mX1
            End Get
            Set(value As Integer)
                mX1 = value : Changed()
            End Set
        End Property
        Public Property Y1 As Integer
            Get
                Return mY1
            End Get
            Set(value As Integer)
                mY1 = value : Changed()
            End Set
        End Property
        Public Property X2 As Integer
            Get
                Return mX2
            End Get
            Set(value As Integer)
                mX2 = value : Changed()
            End Set
        End Property
        Public Property Y2 As Integer
            Get
                Return mY2
            End Get
            Set(value As Integer)
                mY2 = value : Changed()
            End Set
        End Property
        Public Property BorderColor As Color
            Get
                Return mColor
            End Get
            Set(value As Color)
                mColor = value : Changed()
            End Set
        End Property
        Public Property BorderStyle As DashStyle
            Get
                Return mStyle
            End Get
            Set(value As DashStyle)
                mStyle = value : Changed()
            End Set
        End Property
        Public Property BorderWidth As Integer
            Get
                Return mWidth
            End Get
            Set(value As Integer)
                mWidth = value : Changed()
            End Set
        End Property

        Friend Overrides Sub Draw(g As Graphics)
            Using p As New Pen(mColor, mWidth)
                p.DashStyle = mStyle
                g.DrawLine(p, mX1, mY1, mX2, mY2)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)
        Private ReadOnly Owner As ShapeContainer

        Friend Sub New(owner As ShapeContainer)
            Me.Owner = owner
        End Sub

        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        ''' <summary>
        ''' Only insertion is hooked. The PowerPacks collection detaches a removed shape and
        ''' repaints. Here, Remove and Clear neither reset Container nor invalidate the parent, and
        ''' a shape set by index never gets its Container.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As Shape)
            item.Container = Owner
            MyBase.InsertItem(index, item)
            Owner.RedrawParent()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits Control
        Private ReadOnly mShapes As ShapeCollection
        Private DrawnOn As Control

        Public Sub New()
            mShapes = New ShapeCollection(Me)
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection
            Get
                Return mShapes
            End Get
        End Property

        Friend Sub RedrawParent()
            If DrawnOn IsNot Nothing Then DrawnOn.Invalidate()
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If DrawnOn IsNot Nothing Then RemoveHandler DrawnOn.Paint, AddressOf ParentPaint
            DrawnOn = Parent
            If DrawnOn IsNot Nothing Then AddHandler DrawnOn.Paint, AddressOf ParentPaint
            Visible = False
            RedrawParent()
        End Sub

        Private Sub ParentPaint(sender As Object, e As PaintEventArgs)
            For Each s As Shape In mShapes
                s.Draw(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
