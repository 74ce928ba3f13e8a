' Stand-in for Microsoft.VisualBasic.PowerPacks, which cannot be had here: only the shapes and
' members that the form's designer sets. The container draws each rectangle's border.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Windows.Forms

Public MustInherit Class Shape
    Public Property Name As String
    Public MustOverride Sub Draw(ByVal g As Graphics)
End Class

Public Class RectangleShape
    Inherits Shape

    Public Property BorderColor As Color = SystemColors.WindowText
    Public Property Location As Point
    Public Property Size As Size

    Public Overrides Sub Draw(ByVal g As Graphics)
        Using pen As New Pen(BorderColor)
            g.DrawRectangle(pen, New Rectangle(Location, Size))
        End Using
    End Sub
End Class

Public Class ShapeCollection
    Inherits Collection(Of Shape)

    Public Sub AddRange(ByVal shapes As Shape())
        For Each item As Shape In shapes
            Add(item)
        Next
    End Sub
End Class

Public Class ShapeContainer
    Inherits Control

    Public ReadOnly Property Shapes As New ShapeCollection

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        For Each item As Shape In Shapes
            item.Draw(e.Graphics)
        Next
    End Sub
End Class
