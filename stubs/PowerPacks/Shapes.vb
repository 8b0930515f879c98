' Stand-in for Microsoft.VisualBasic.PowerPacks (ShapeContainer, Shape, LineShape), which is not
' available on this machine. It holds only the members the forms use: the container is a
' transparent control that draws its lines.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
        Public Property Enabled As Boolean = True
        Public Property BorderColor As Color = SystemColors.WindowText
        Public Property BorderWidth As Integer = 1
        Friend Property Parent As ShapeContainer

        Protected Sub Neuzeichnen()
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub

        Friend MustOverride Sub Zeichnen(g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape

        ''' <summary>
        ''' Setting X1, Y1, X2 or Y2 directly does not repaint in this stub, unlike the PowerPacks
        ''' LineShape, which redraws when a coordinate changes; only StartPoint and EndPoint call
        ''' Neuzeichnen here.
        ''' </summary>
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Public Property StartPoint As Point
            Get
                Return New Point(X1, Y1)
            End Get
            Set(value As Point)
                X1 = value.X
                Y1 = value.Y
                Neuzeichnen()
            End Set
        End Property

        Public Property EndPoint As Point
            Get
                Return New Point(X2, Y2)
            End Get
            Set(value As Point)
                X2 = value.X
                Y2 = value.Y
                Neuzeichnen()
            End Set
        End Property

        Friend Overrides Sub Zeichnen(g As Graphics)
            Using stift As New Pen(BorderColor, BorderWidth)
                g.DrawLine(stift, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits Collection(Of Shape)

        Private ReadOnly besitzer As ShapeContainer

        Friend Sub New(container As ShapeContainer)
            besitzer = container
        End Sub

        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Shape)
            item.Parent = besitzer
            MyBase.InsertItem(index, item)
            besitzer.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits UserControl

        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            Dock = DockStyle.Fill
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                s.Zeichnen(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
