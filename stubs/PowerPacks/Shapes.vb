' Stand-in for the Visual Basic Power Packs line shapes, which no package registry here serves.
' It holds only the members that the setup tool's form calls: a container control that draws
' its line shapes, and a line shape whose end points can be moved at run time.
Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
        Public Property Enabled As Boolean = True
        ''' <summary>
        ''' Enabled and Anchor are only stored in this stub and nothing here reads them, whereas
        ''' Power Packs shapes act on both.
        ''' </summary>
        Public Property Anchor As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left
        Public Property BorderWidth As Integer = 1
        Public Property Parent As ShapeContainer

        Friend MustOverride Sub Draw(ByVal g As Graphics, ByVal color As Color)

        Protected Sub Redraw()
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub
    End Class

    Public Class LineShape
        Inherits Shape

        Private _X1, _X2, _Y1, _Y2 As Integer

        Public Property X1 As Integer
            Get
                Return _X1
            End Get
            Set(ByVal value As Integer)
                _X1 = value
                Redraw()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return _X2
            End Get
            Set(ByVal value As Integer)
                _X2 = value
                Redraw()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return _Y1
            End Get
            Set(ByVal value As Integer)
                _Y1 = value
                Redraw()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return _Y2
            End Get
            Set(ByVal value As Integer)
                _Y2 = value
                Redraw()
            End Set
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal color As Color)
            Using p As New Pen(color, BorderWidth)
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)

        Private ReadOnly Owner As ShapeContainer

        Friend Sub New(ByVal Owner As ShapeContainer)
            Me.Owner = Owner
        End Sub

        Public Sub AddRange(ByVal Shapes As Shape())
            For Each s As Shape In Shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            MyBase.InsertItem(index, item)
            item.Parent = Owner
            Owner.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits UserControl

        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                ' Each line is drawn in the container's ForeColor, whereas Power Packs shapes draw
                ' with their own BorderColor, which this stub does not have.
                s.Draw(e.Graphics, ForeColor)
            Next
        End Sub
    End Class

End Namespace
