''' <summary>
''' Stands for a printout's Graphics where the print routines take it As Object. Under Mono,
''' libgdiplus ignores PageUnit (Millimeter, as the printouts set it) for text: DrawString reads
''' its x, y as device units and MeasureString answers in 96-dpi pixels, while lines and transforms
''' are in millimetres. So while PageUnit is Millimeter this draws each text at its origin through
''' a translation (which libgdiplus honours) and gives MeasureString back in millimetres. Every
''' other member goes to the Graphics as it is, late bound as the print routines call it.
''' </summary>
Public Class MillimeterGraphics
    Inherits System.Dynamic.DynamicObject

    Private ReadOnly _graphics As Graphics

    Private Sub New(graphics As Graphics)
        _graphics = graphics
    End Sub

    ''' <summary>The Graphics to hand to the print routines: wrapped under Mono, itself elsewhere.</summary>
    Public Shared Function Wrap(graphics As Graphics) As Object
        If Type.GetType("Mono.Runtime") Is Nothing Then Return graphics
        Return New MillimeterGraphics(graphics)
    End Function

    Public Overrides Function TryInvokeMember(binder As System.Dynamic.InvokeMemberBinder, args() As Object, ByRef result As Object) As Boolean
        If _graphics.PageUnit = GraphicsUnit.Millimeter Then
            Select Case binder.Name.ToLowerInvariant()
                Case "drawstring"
                    ' (text, font, brush, x, y): drawn at 0, 0 of a coordinate system moved to x, y.
                    If args.Length = 5 Then
                        Dim saved As Drawing2D.Matrix = _graphics.Transform
                        _graphics.TranslateTransform(CSng(args(3)), CSng(args(4)))
                        _graphics.DrawString(CStr(args(0)), CType(args(1), Font), CType(args(2), Brush), 0, 0)
                        _graphics.Transform = saved
                        result = Nothing
                        Return True
                    End If
                Case "measurestring"
                    Dim size As SizeF = CType(CompilerServices.NewLateBinding.LateGet(_graphics, Nothing, "MeasureString", args, Nothing, Nothing, Nothing), SizeF)
                    result = New SizeF(size.Width * 25.4F / 96, size.Height * 25.4F / 96)
                    Return True
            End Select
        End If
        result = CompilerServices.NewLateBinding.LateGet(_graphics, Nothing, binder.Name, args, Nothing, Nothing, Nothing)
        Return True
    End Function

    Public Overrides Function TryGetMember(binder As System.Dynamic.GetMemberBinder, ByRef result As Object) As Boolean
        result = CompilerServices.NewLateBinding.LateGet(_graphics, Nothing, binder.Name, New Object() {}, Nothing, Nothing, Nothing)
        Return True
    End Function

    Public Overrides Function TrySetMember(binder As System.Dynamic.SetMemberBinder, value As Object) As Boolean
        CompilerServices.NewLateBinding.LateSet(_graphics, Nothing, binder.Name, New Object() {value}, Nothing, Nothing)
        Return True
    End Function
End Class
