' Stand-in for Microsoft.VisualBasic.PowerPacks (not on any registry here): a ShapeContainer
' control that draws the LineShapes the designers put in it. Called members only.
Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
        Public Property Anchor As AnchorStyles
        Public Property BorderColor As Color = Color.Black
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer
    End Class

    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As New List(Of Shape)

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s In Shapes.OfType(Of LineShape)()
                Using p As New Pen(s.BorderColor)
                    e.Graphics.DrawLine(p, s.X1, s.Y1, s.X2, s.Y2)
                End Using
            Next
        End Sub
    End Class

End Namespace
