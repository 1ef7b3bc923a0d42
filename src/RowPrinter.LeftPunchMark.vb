' Draws a small fan of hairlines for a row, with every line radiating from one point just right of
' AppState.Measure01.
Partial Module RowPrinter

    ''' <summary>
    ''' target is late-bound, so any object with a drawline(pen, x1, y1, x2, y2) method works; y and
    ''' width are converted to Single on use.
    ''' </summary>
    Public Sub DrawHatch(ByRef target As Object, y As Object, reserved As Object, width As Object)
        Dim x2 As Single
        Dim baseY As Single
        Dim y2 As Single

        ' Every line shares this start point, and only the far end moves.
        Dim x1 As Single = AppState.Measure01 + 0.5
        Dim y1 As Single = y
        x2 = x1 + width
        baseY = y
        ' Eleven endpoints step from baseY - 0.5 to baseY + 0.5 in 0.1 steps; for example, y = 10
        ' and width = 3 put the ends at x1 + 3, from 9.5 down to 10.5.
        y2 = baseY - 0.5
        target.drawline( _
            AppState.HairlinePen, x1, y1, x2, y2)
        y2 = baseY - 0.4
        target.drawline( _
            AppState.HairlinePen, x1, y1, x2, y2)
        y2 = baseY - 0.3
        target.drawline( _
            AppState.HairlinePen, x1, y1, x2, y2)
        y2 = baseY - 0.2
        target.drawline( _
            AppState.HairlinePen, x1, y1, x2, y2)
        y2 = baseY - 0.1
        target.drawline( _
            AppState.HairlinePen, x1, y1, x2, y2)
        y2 = baseY - 0
        target.drawline( _
            AppState.HairlinePen, x1, y1, x2, y2)
        y2 = baseY + 0.1
        target.drawline( _
            AppState.HairlinePen, x1, y1, x2, y2)
        y2 = baseY + 0.2
        target.drawline( _
            AppState.HairlinePen, x1, y1, x2, y2)
        y2 = baseY + 0.3
        target.drawline( _
            AppState.HairlinePen, x1, y1, x2, y2)
        y2 = baseY + 0.4
        target.drawline( _
            AppState.HairlinePen, x1, y1, x2, y2)
        y2 = baseY + 0.5
        target.drawline( _
            AppState.HairlinePen, x1, y1, x2, y2)

        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

End Module
