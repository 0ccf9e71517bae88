' Plain stand-in for Microsoft.VisualBasic.PowerPacks (not available on Mono/Linux).
' Only what the launch pad's designer sets: a ShapeContainer control that draws its
' LineShapes, each in its BorderColor.

Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
        Public Property BorderColor As System.Drawing.Color = System.Drawing.SystemColors.WindowText
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property X2 As Integer
        Public Property Y1 As Integer
        Public Property Y2 As Integer
    End Class

    Public Class ShapeContainer
        Inherits System.Windows.Forms.Control

        Public ReadOnly Property Shapes As New System.Collections.Generic.List(Of Shape)

        ' The form's auto-scaling moves the menu around the lines, so the lines scale with it.
        Protected Overrides Sub ScaleControl(ByVal factor As System.Drawing.SizeF, ByVal specified As System.Windows.Forms.BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            For Each Line As LineShape In Shapes.OfType(Of LineShape)()
                Line.X1 = CInt(Line.X1 * factor.Width) : Line.X2 = CInt(Line.X2 * factor.Width)
                Line.Y1 = CInt(Line.Y1 * factor.Height) : Line.Y2 = CInt(Line.Y2 * factor.Height)
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            For Each Line As LineShape In Shapes.OfType(Of LineShape)()
                Using LinePen As New System.Drawing.Pen(Line.BorderColor)
                    e.Graphics.DrawLine(LinePen, Line.X1, Line.Y1, Line.X2, Line.Y2)
                End Using
            Next
        End Sub
    End Class
End Namespace
