' Draws marks on a graphics surface passed as Object, so each drawing call binds at run time. One
' routine picks punch-side marks from an option string; the other outlines a rounded rectangle
' sized from shared AppState measures.
Partial Module RowPrinter

    Public Sub DrawPrintSideMarks(ByVal ha_ As Object, ByVal by As Object)
        Dim mmX As Single = PrintSetup.PageHeight / 2
        Dim mmY As Single = PrintSetup.PageWidth / 2
        Dim mL As Single = 3
        ' Any unmatched option, including 印刷しない, draws nothing.
        Select Case by
            Case "左に印刷"
                DrawHatch(ha_, mmX, mmY, mL)
            Case "上に印刷"
                DrawLineSweep(ha_, mmX, mmY, mL)
            Case "両方に印刷"
                DrawHatch(ha_, mmX, mmY, mL)
                DrawLineSweep(ha_, mmX, mmY, mL)
            Case "印刷しない"

        End Select
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub


    Public Sub DrawCornerMarks(ByVal sha__hA As Object)
        Dim h As Single
        Dim w As Single

        Dim x As Single = AppState.Measure10
        Dim Y_ As Single = AppState.Measure11
        w = AppState.Measure12
        h = AppState.Measure13
        Dim mL As Single = AppState.Measure14

        ' Each arc's box is r by r, so its radius equals the mL inset: with x=10, w=100, mL=5, the
        ' top edge runs from 15 to 105 and the top-right arc box spans 100 to 110.
        Dim r As Single = AppState.Measure14 * 2

        Dim sha_ = sha__hA

        sha_.DrawLine(AppState.HairlinePen, x + mL, Y_, x + w - mL, Y_)
        sha_.DrawLine(AppState.HairlinePen, x + mL, Y_ + h, x + w - mL, Y_ + h)
        sha_.DrawLine(AppState.HairlinePen, x, Y_ + mL, x, Y_ + h - mL)
        sha_.DrawLine(AppState.HairlinePen, x + w, Y_ + mL, x + w, Y_ + h - mL)
        sha_.DrawArc(AppState.HairlinePen, x, Y_, r, r, 180, 90)
        sha_.DrawArc(AppState.HairlinePen, x + w - r, Y_, r, r, 270, 90)
        sha_.DrawArc(AppState.HairlinePen, x, Y_ + h - r, r, r, 90, 90)
        sha_.DrawArc(AppState.HairlinePen, x + w - r, Y_ + h - r, r, r, 0, 90)
    End Sub

End Module
