''' <summary>
''' Stands for a printout's Graphics where the print routines take it As Object. Under Mono,
''' libgdiplus ignores PageUnit (Millimeter, as the printouts set it) for text: DrawString reads
''' its x, y as device units and sizes text in display pixels (a font's points at the display's
''' dpi), whatever the device's units are, and MeasureString answers in those pixels, while lines
''' and transforms are in millimetres. So while PageUnit is Millimeter this draws each text at its
''' origin through a translation and a scale from display pixels to device units (which libgdiplus
''' honours) and gives MeasureString back in millimetres. Every other member goes to the Graphics
''' as it is, late bound as the print routines call it.
''' </summary>
Public Class MillimeterGraphics
    Inherits System.Dynamic.DynamicObject

    Private ReadOnly _graphics As Graphics
    ''' <summary>Display pixels per inch: those of a new bitmap's Graphics.</summary>
    Private ReadOnly _textDpi As Single
    ''' <summary>
    ''' Device units per inch: the printer's surface is PostScript, in points, and has no visible
    ''' bounds (its DpiX is the printer's resolution); a bitmap's (the preview's) are its pixels.
    ''' </summary>
    Private ReadOnly _deviceDpi As Single

    Private Sub New(graphics As Graphics)
        _graphics = graphics
        Using bitmap As New Bitmap(1, 1), display As Graphics = Graphics.FromImage(bitmap)
            _textDpi = display.DpiX
        End Using
        _deviceDpi = If(graphics.IsVisibleClipEmpty, 72, graphics.DpiX)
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
                        _graphics.ScaleTransform(_deviceDpi / _textDpi, _deviceDpi / _textDpi)
                        _graphics.DrawString(CStr(args(0)), CType(args(1), Font), CType(args(2), Brush), 0, 0)
                        _graphics.Transform = saved
                        result = Nothing
                        Return True
                    End If
                Case "measurestring"
                    Dim size As SizeF = CType(CompilerServices.NewLateBinding.LateGet(_graphics, Nothing, "MeasureString", args, Nothing, Nothing, Nothing), SizeF)
                    result = New SizeF(size.Width * 25.4F / _textDpi, size.Height * 25.4F / _textDpi)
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
