' Draws the column header and ruled grid of the material plan table on a report page. DrawDiagram
' first stores the table's left edge, top, height and a 1.5 scale value in shared AppState
' measures before it calls RowPrinter.DrawCornerMarks, then stores the bottom edge in Measure21.
' It then rules the row lines, then the column lines between _rowTopY and _padding. Next it writes
' centered captions in the header band and, optionally, a right-aligned note above the table, and
' it finishes with the watermark.
Partial Public Class ReportForm
    Inherits Form

    Private _baseY As Single
    Private _rowTopY As Single
    Private _padding As Single

    Private Sub DrawDiagram(ByVal gr As Object)
        AppState.Measure10 = _leftMargin
        ' The table top is the top of row _rowCount, and the table is LastPage line heights tall.
        AppState.Measure11 = TopMargin + (_rowCount - 1) * LineHeight
        AppState.Measure12 = _baseY
        AppState.Measure13 = LastPage * LineHeight
        AppState.Measure14 = 1.5!
        RowPrinter.DrawCornerMarks(gr)
        AppState.Measure21 = AppState.Measure11 + AppState.Measure13
        AppState.CurrentProjectName = AppState.CurrentProjectName

        Dim S As Short
        Dim M As String = ""
        Dim pos, pos2, Q, mk_ir As Single
        Dim t As Single
        Dim Ket_Ma As Single = 1.0!

        '---------------------------縦 鉄筋線
        S = 0
        t = AppState.Measure11 + LineHeight
        gr.DrawLine(AppState.HairlinePen, _leftMargin, t, _cellX, t)
        ' Row lines repeat in groups of three: the first line of each group runs from the left
        ' margin, and the next two start at _cellX, which leaves the No cell open; the last index
        ' draws nothing. With LastPage 7, i = 1 and 4 give full lines, and 2, 3, 5 and 6 give
        ' partial ones.
        For i As Integer = 1 To LastPage
            t = AppState.Measure11 + LineHeight * i
            Select Case i
                Case 1 To LastPage - 1
                    S = S + 1

                    Select Case S

                        Case 1
                            gr.DrawLine(AppState.HairlinePen, _leftMargin, t, _bottomMargin, t)

                        Case 2, 3
                            gr.DrawLine(AppState.HairlinePen, _cellX, t, _bottomMargin, t)
                    End Select

                    If S = 3 Then S = 0
            End Select
        Next
        '---------------------------'matomaru
        _rowTopY = AppState.Measure11
        _padding = AppState.Measure11 + AppState.Measure13

        mk_ir = _firstColumnX
        gr.DrawLine(AppState.HairlinePen, mk_ir, _rowTopY, mk_ir, _padding)
        mk_ir = _cellX
        gr.DrawLine(AppState.HairlinePen, mk_ir, _rowTopY, mk_ir, _padding)
        mk_ir = _cellY
        gr.DrawLine(AppState.HairlinePen, mk_ir, _rowTopY, mk_ir, _padding)
        ' These grid lines start one row down so they don't cut through the header band.
        _rowTopY = AppState.Measure11 + LineHeight
        For j As Integer = 1 To RowsPerPage
            mk_ir = _gridLines(j)
            gr.DrawLine(AppState.HairlinePen, mk_ir, _rowTopY, mk_ir, _padding)
        Next
        '----------------------------
        pos2 = AppState.Measure11 + Ket_Ma

        '
        M = "No"
        ' Each caption is centered in its column at the midpoint minus half the text width; for
        ' example, edges 10 and 50 with a text width of 8 give 26.
        Q = gr.MeasureString(M, AppState.SmallBodyFont).Width / 2
        pos = _leftMargin + (_firstColumnX - _leftMargin) / 2 - Q
        gr.DrawString(M, AppState.SmallBodyFont, Brushes.Black, pos, pos2)
        '
        M = "材料長"
        Q = gr.MeasureString(M, AppState.SmallBodyFont).Width / 2
        pos = _firstColumnX + (_cellX - _firstColumnX) / 2 - Q
        gr.DrawString(M, AppState.SmallBodyFont, Brushes.Black, pos, pos2)
        '
        M = "材　　　　　　料　　　　　　計　　　　　　画"
        Q = gr.MeasureString(M, AppState.SmallBodyFont).Width / 2
        pos = _cellX + (_cellY - _cellX) / 2 - Q
        gr.DrawString(M, AppState.SmallBodyFont, Brushes.Black, pos, pos2)
        '
        M = "備　　考"
        Q = gr.MeasureString(M, AppState.SmallBodyFont).Width / 2
        pos = _cellY + (_fifthColumnEdge - _cellY) / 2 - Q
        gr.DrawString(M, AppState.SmallBodyFont, Brushes.Black, pos, pos2)
        '
        If AppState.InitialIndex = 1 Then
            M = AppState.ValueText05
            Me._measuredWidth = gr.MeasureString(M, AppState.TinyFont).Width
            ' The note is right-aligned 1.5 inside _bottomMargin and placed 2.5 above the table
            ' top.
            pos = _bottomMargin - _measuredWidth - 1.5
            pos2 = AppState.Measure11 - 2.5
            gr.DrawString(M, AppState.TinyFont, Brushes.Black, pos, pos2)
        End If

        DrawWatermark(gr)

    End Sub
End Class
