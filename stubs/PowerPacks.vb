' Stand-in for Microsoft.VisualBasic.PowerPacks (not available on this machine).
' Only the members that the Designers use: a ShapeContainer that draws its RectangleShapes
' (decorative frames) on the form, with their back colour when BackStyle is Opaque.
Namespace Global.Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' Lets a ShapeContainer paint each shape's outline, and its fill when opaque.
    ''' </summary>
    Public Enum BackStyle
        Transparent = 0
        Opaque = 1
    End Enum

    Public MustInherit Class Shape
        Public Property Name As String
        Public Property Location As System.Drawing.Point
        Public Property Size As System.Drawing.Size
        Public Property BackColor As System.Drawing.Color = System.Drawing.SystemColors.Control
        Public Property BackStyle As BackStyle = BackStyle.Transparent
    End Class

    Public Class RectangleShape
        Inherits Shape
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)

        Public Sub AddRange(ByVal shapes() As Shape)
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits System.Windows.Forms.UserControl

        Public ReadOnly Property Shapes As New ShapeCollection

        Public Sub New()
            SetStyle(System.Windows.Forms.ControlStyles.SupportsTransparentBackColor, True)
            BackColor = System.Drawing.Color.Transparent
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As System.EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing Then Dock = System.Windows.Forms.DockStyle.Fill : SendToBack()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                Dim r As New System.Drawing.Rectangle(s.Location, s.Size)
                If s.BackStyle = BackStyle.Opaque Then
                    Using b As New System.Drawing.SolidBrush(s.BackColor)
                        e.Graphics.FillRectangle(b, r)
                    End Using
                End If
                ' The outline is always one-pixel black here; the library's shapes have
                ' BorderColor and BorderWidth, which this stub lacks.
                e.Graphics.DrawRectangle(System.Drawing.Pens.Black, r)
            Next
        End Sub
    End Class
End Namespace
