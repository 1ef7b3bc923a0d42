' Draws the material-plan table onto g. It stores the table's geometry in shared AppState
' measures, draws corner marks, and rules the row lines and column dividers. It then centers a
' header label over each column and, when InitialIndex is 1, prints a small caption above the
' table before calling DrawTrialAnimation. Each header is centered between the same boundary
' fields that place the divider lines, so moving a boundary shifts both the line and the label.
Partial Public Class ReportForm
    Inherits System.Windows.Forms.Form

#Region "計画図"
    Private Sub DrawPlanTable(ByVal g As Object)

        AppState.Measure10 = _leftMargin
        AppState.Measure11 = TopMargin + (_rowCount - 1) * LineHeight
        AppState.Measure12 = _baseY
        ' Measure13 is the full table height, LastPage rows of LineHeight; for example, 4 rows of
        ' 5 give 20, and Measure21 becomes the table's bottom edge.
        AppState.Measure13 = LastPage * LineHeight
        AppState.Measure14 = 1.5
        RowPrinter.DrawCornerMarks(g)
        AppState.Measure21 = AppState.Measure11 + AppState.Measure13
        Dim s As String = ""
        Dim x As Single
        Dim y As Single
        Dim w As Single
        Dim p As Single
        Dim y1 As Single = 0.5
        Dim HENsen As Single = 1
        Dim num As Integer = 1
        Dim m As Single

        ' The loop runs from 1 to LastPage, but only i up to LastPage-1 draws a line, so with
        ' LastPage 4 the rules fall at top+1, 2 and 3 row heights. The outer bottom edge is not
        ' drawn here, and nothing is drawn when LastPage is below 2.
        For i% = num To LastPage
            m = AppState.Measure11 + LineHeight * i
            Select Case i
                Case 1 To LastPage - 1
                    ' _bottomMargin serves as the horizontal end point of each row rule.
                    g.DrawLine(AppState.HairlinePen, _leftMargin, m, _bottomMargin, m)
                Case Else
            End Select
        Next i
        ' Top and bottom are kept in fields rather than locals, and every divider below spans
        ' exactly this range.
        _rowTopY = AppState.Measure11
        _padding = AppState.Measure11 + AppState.Measure13
        ' Ten dividers are drawn here; _leftMargin and _eleventhColumnX bound the header centering
        ' but get no line from this method.
        p = _firstColumnX
        g.DrawLine(AppState.HairlinePen, p, _rowTopY, p, _padding)
        p = _cellX
        g.DrawLine(AppState.HairlinePen, p, _rowTopY, p, _padding)
        p = _cellY
        g.DrawLine(AppState.HairlinePen, p, _rowTopY, p, _padding)
        p = _fifthColumnEdge
        g.DrawLine(AppState.HairlinePen, p, _rowTopY, p, _padding)
        p = _fifthColumnX
        g.DrawLine(AppState.HairlinePen, p, _rowTopY, p, _padding)
        p = _boxX
        g.DrawLine(AppState.HairlinePen, p, _rowTopY, p, _padding)
        p = _boxY
        g.DrawLine(AppState.HairlinePen, p, _rowTopY, p, _padding)
        p = _boxWidth
        g.DrawLine(AppState.HairlinePen, p, _rowTopY, p, _padding)
        p = _boxHeight
        g.DrawLine(AppState.HairlinePen, p, _rowTopY, p, _padding)
        p = _fontSize
        g.DrawLine(AppState.HairlinePen, p, _rowTopY, p, _padding)
        ' The names are swapped in this method: x holds the vertical text position, one unit below
        ' the table top, and y holds the horizontal one.
        x = AppState.Measure11 + HENsen

        s = "No"
        w = g.MeasureString(s, AppState.SmallBodyFont).Width / 2
        ' Each label is centered as left + (right - left) / 2 - half its width; for example,
        ' bounds 10 and 30 with a text width of 8 give 16.
        y = _leftMargin + (_firstColumnX - _leftMargin) / 2 - w
        g.DrawString(s, AppState.SmallBodyFont, Brushes.Black, y, x)

        s = "製品長"
        w = g.MeasureString(s, AppState.SmallBodyFont).Width / 2
        y = _firstColumnX + (_cellX - _firstColumnX) / 2 - w
        g.DrawString(s, AppState.SmallBodyFont, Brushes.Black, y, x)
        s = "本数"
        w = g.MeasureString(s, AppState.SmallBodyFont).Width / 2
        y = _cellX + (_cellY - _cellX) / 2 - w
        g.DrawString(s, AppState.SmallBodyFont, Brushes.Black, y, x)
        s = "材" & ChrW(&H3000) & ChrW(&H3000) & ChrW(&H3000) & ChrW(&H3000) & "料" & ChrW(&H3000) & ChrW(&H3000) & ChrW(&H3000) & ChrW(&H3000) & "計" & ChrW(&H3000) & ChrW(&H3000) & ChrW(&H3000) & ChrW(&H3000) & "画" '余計な空白を入れないでください、また空白は全角　ちなみにスペースだと上手く行かない(笑)
        w = g.MeasureString(s, AppState.SmallBodyFont).Width / 2
        y = _cellY + (_fifthColumnEdge - _cellY) / 2 - w
        g.DrawString(s, AppState.SmallBodyFont, Brushes.Black, y, x)

        s = "B"
        w = g.MeasureString(s, AppState.SmallBodyFont).Width / 2
        y = _fifthColumnEdge + (_fifthColumnX - _fifthColumnEdge) / 2 - w
        g.DrawString(s, AppState.SmallBodyFont, Brushes.Black, y, x)
        s = "A"
        w = g.MeasureString(s, AppState.SmallBodyFont).Width / 2
        y = _fifthColumnX + (_boxX - _fifthColumnX) / 2 - w
        g.DrawString(s, AppState.SmallBodyFont, Brushes.Black, y, x)
        s = "材料長"
        w = g.MeasureString(s, AppState.SmallBodyFont).Width / 2
        y = _boxX + (_boxY - _boxX) / 2 - w
        g.DrawString(s, AppState.SmallBodyFont, Brushes.Black, y, x)

        s = "本数"
        w = g.MeasureString(s, AppState.SmallBodyFont).Width / 2
        y = _boxY + (_boxWidth - _boxY) / 2 - w
        g.DrawString(s, AppState.SmallBodyFont, Brushes.Black, y, x)
        s = "NET残材"
        w = g.MeasureString(s, AppState.SmallBodyFont).Width / 2
        y = _boxWidth + (_boxHeight - _boxWidth) / 2 - w
        g.DrawString(s, AppState.SmallBodyFont, Brushes.Black, y, x)
        s = "切代"
        w = g.MeasureString(s, AppState.SmallBodyFont).Width / 2
        y = _boxHeight + (_fontSize - _boxHeight) / 2 - w
        g.DrawString(s, AppState.SmallBodyFont, Brushes.Black, y, x)
        s = "歩留"
        w = g.MeasureString(s, AppState.SmallBodyFont).Width / 2
        y = _fontSize + (_eleventhColumnX - _fontSize) / 2 - w
        g.DrawString(s, AppState.SmallBodyFont, Brushes.Black, y, x)

        If AppState.InitialIndex = 1 Then
            s = AppState.ValueText05
            _measuredWidth = g.MeasureString(s, AppState.TinyFont).Width
            ' The caption is right-aligned to the table's right end and sits 2.5 above its top.
            y = _bottomMargin - _measuredWidth - 1.5 '-2にするとNo1がみさまらない
            x = AppState.Measure11 - 2.5
            g.DrawString(s, AppState.TinyFont, Brushes.Black, y, x)
        Else
        End If

        ' This call is made last, after all grid lines and headers are drawn.
        DrawTrialAnimation(g)
    End Sub
#End Region


End Class
