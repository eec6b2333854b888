' Stand-in for the PowerPacks line shapes: a container control that draws the lines set up in it,
' with only the members that Form1's designer uses.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
        Public Property BorderStyle As DashStyle = DashStyle.Solid
        Friend MustOverride Sub Draw(g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property X2 As Integer
        Public Property Y1 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Draw(g As Graphics)
            Using pen As New Pen(Color.Black) With {.DashStyle = BorderStyle}
                g.DrawLine(pen, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    ''' <summary>A transparent control over its parent that draws its shapes.</summary>
    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As New ShapeCollection(Me)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                s.Draw(e.Graphics)
            Next
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits List(Of Shape)
        Private ReadOnly owner As Control

        Friend Sub New(owner As Control)
            Me.owner = owner
        End Sub

        Public Overloads Sub AddRange(shapes As Shape())
            MyBase.AddRange(shapes)
            owner.Invalidate()
        End Sub
    End Class

End Namespace
