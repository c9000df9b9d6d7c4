' Stand-in for Microsoft.VisualBasic.PowerPacks, which cannot be had: only the shapes that
' CustomSensor and its designer use. ShapeContainer paints its shapes itself.
Imports System.Drawing.Drawing2D

Namespace Microsoft.VisualBasic.PowerPacks

    Public Enum BackStyle
        Transparent = 0
        Opaque = 1
    End Enum

    Public MustInherit Class Shape
        Public Property Name As String
        Public Property BorderColor As Color = SystemColors.WindowText
        Public Property BorderStyle As DashStyle = DashStyle.Solid
        Public Property BorderWidth As Integer = 1

        Protected Function BorderPen() As Pen
            Return New Pen(BorderColor, BorderWidth) With {.DashStyle = BorderStyle}
        End Function

        Friend MustOverride Sub Paint(g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Paint(g As Graphics)
            Using p As Pen = BorderPen()
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class RectangleShape
        Inherits Shape
        Public Property Location As Point
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property BackColor As Color = SystemColors.Control
        Public Property BackStyle As BackStyle = BackStyle.Transparent
        Public Property CornerRadius As Integer
        ''' <summary>
        ''' Cursor is only stored in this stub; PowerPacks shows it while the pointer is over the
        ''' shape.
        ''' </summary>
        Public Property Cursor As Cursor = Cursors.Default

        Public Property Size As Size
            Get
                Return New Size(Width, Height)
            End Get
            Set(value As Size)
                Width = value.Width
                Height = value.Height
            End Set
        End Property

        ''' <summary>
        ''' Paint ignores CornerRadius and always draws square corners, unlike PowerPacks, which
        ''' rounds them when CornerRadius is above 0.
        ''' </summary>
        Friend Overrides Sub Paint(g As Graphics)
            Dim box As New Rectangle(Location, Size)
            If BackStyle = BackStyle.Opaque Then
                Using b As New SolidBrush(BackColor)
                    g.FillRectangle(b, box)
                End Using
            End If
            Using p As Pen = BorderPen()
                g.DrawRectangle(p, box)
            End Using
        End Sub
    End Class

    ''' <summary>The shapes in drawing order: index 0 is in front, the last index at the back.</summary>
    Public Class ShapeCollection
        Inherits Collections.ObjectModel.Collection(Of Shape)

        Public Sub AddRange(shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        ''' <summary>An index past the end sends the shape to the back.</summary>
        Public Sub SetChildIndex(shape As Shape, index As Integer)
            Remove(shape)
            Insert(Math.Min(Math.Max(index, 0), Count), shape)
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits UserControl
        Public ReadOnly Property Shapes As New ShapeCollection

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For i As Integer = Shapes.Count - 1 To 0 Step -1
                Shapes(i).Paint(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
