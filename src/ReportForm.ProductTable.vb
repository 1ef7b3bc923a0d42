' Draws the product detail table of a printed report onto the graphics object passed in. It draws
' a header row of centered labels, then one row per cut item with its number, stock length, count,
' weight per piece and material weight, then a totals row with both yield percentages. Column
' edges are running sums of fixed widths measured from FooterMargin. They are kept in form fields
' and reused by every text position. Weights come from WeightCalculator, which takes its inputs
' from CuttingData fields and returns its results there, so each input must be set before its call
' and each result read right after it.
Partial Public Class ReportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' g is typed Object, so DrawLine, DrawString and MeasureString are bound at run time and the
    ''' caller must pass an object that has them. The header takes row 0, detail row y takes row y,
    ''' and the totals take row LastPage - 1, so rows only stay apart while DetailCount is at most
    ''' LastPage - 2.
    ''' </summary>
    Private Sub DrawProductTable(ByVal g As Object)

        '=========
        '<<印刷変数の宣言と代入>>
        _pitch = FooterMargin

        ' These eight fixed widths add up to 8.5 + 45 + 20 + 17 + 30 + 25 + 22 + 22 = 189.5.
        _rowGap = 8.5
        _cellWidth = 45
        _lengthColumnWidth = 20
        _columnWidth = 17
        _firstGap = 30
        _offsetTop = 25
        _offsetBottom = 22
        _fourthWidth = 22

        _leftMargin = FooterMargin
        _baseY = AppState.Measure03
        _bottomMargin = _leftMargin + _baseY

        ' The last column takes whatever is left of Measure03, so the column edges end exactly at
        ' _bottomMargin; with Measure03 = 260 it is 260 - 189.5 = 70.5 wide.
        _fifthWidth = AppState.Measure03 - _rowGap - _cellWidth - _lengthColumnWidth - _columnWidth - _firstGap - _offsetTop - _offsetBottom - _fourthWidth

        _centerX = _leftMargin + _baseY / 2      '中心線

        AppState.CurrentProjectName = AppState.CurrentProjectName

        '-----------------
        AppState.Measure10 = _leftMargin
        ' The table top sits (_rowCount - 1) row heights below TopMargin, and Measure13 is the
        ' height of LastPage rows; these Measure fields are set just before
        ' RowPrinter.DrawCornerMarks, which receives only g.
        AppState.Measure11 = TopMargin + (_rowCount - 1) * LineHeight
        AppState.Measure12 = _baseY
        AppState.Measure13 = LastPage * LineHeight
        AppState.Measure14 = 1.5
        RowPrinter.DrawCornerMarks(g)

        ' Measure21 is the table's bottom edge, top plus full height.
        AppState.Measure21 = AppState.Measure11 + AppState.Measure13

        Dim msg As String = ""
        Dim d2sx As Single  '文字列の座標X
        Dim d2sy As Single  '文字列の座標Y
        Dim fnmtln As Single
        Dim total_sum As Integer
        Dim total_weight As Single
        Dim d1st As Single
        'ofstx と ofsty はそれぞれのセルのX軸とY軸のオフセット
        Dim ofstx As Single = 0.5
        Dim d2st As Single
        Dim ofsty As Single = 1
        Dim intSum1 As Integer
        Dim d3sx1 As Single
        Dim countHeaderX As Single
        Dim weightHeaderX As Single
        Dim gripWeightSum As Single
        Dim gripYield As Single
        Dim cutLength As Single

        For y As Integer = 1 To LastPage Step 1

            d2st = AppState.Measure11 + LineHeight * y

            ' Only the LastPage - 1 inner rules are drawn, because the rule for y = LastPage would
            ' lie on the bottom edge; with LastPage = 5, lines fall 1 to 4 row heights below the
            ' top.
            If y >= 1 AndAlso y <= LastPage - 1 Then
                g.DrawLine(AppState.HairlinePen, _leftMargin, d2st, _bottomMargin, d2st)
            End If
        Next

        '------------------------
        _rowTopY = AppState.Measure11        '上の座標の設定
        _padding = AppState.Measure11 + AppState.Measure13     '下の座標の設定
        '------------------------

        _firstColumnX = _leftMargin + _rowGap
        ' Each vertical rule runs from _rowTopY to _padding, and each edge is the previous edge
        ' plus a fixed width, so changing one width shifts every column to its right.
        d1st = _firstColumnX
        g.DrawLine(AppState.HairlinePen, d1st, _rowTopY, d1st, _padding)

        _cellX = _firstColumnX + _cellWidth
        d1st = _cellX
        g.DrawLine(AppState.HairlinePen, d1st, _rowTopY, d1st, _padding)

        _cellY = _cellX + _lengthColumnWidth
        d1st = _cellY
        g.DrawLine(AppState.HairlinePen, d1st, _rowTopY, d1st, _padding)

        '------------------------
        _fifthColumnEdge = _cellY + _columnWidth
        d1st = _fifthColumnEdge
        g.DrawLine(AppState.HairlinePen, d1st, _rowTopY, d1st, _padding)

        '------------------------
        _fifthColumnX = _fifthColumnEdge + _firstGap
        d1st = _fifthColumnX
        g.DrawLine(AppState.HairlinePen, d1st, _rowTopY, d1st, _padding)

        '------------------------
        _boxX = _fifthColumnX + _offsetTop
        d1st = _boxX
        g.DrawLine(AppState.HairlinePen, d1st, _rowTopY, d1st, _padding)

        '------------------------
        _boxY = _boxX + _offsetBottom
        d1st = _boxY
        g.DrawLine(AppState.HairlinePen, d1st, _rowTopY, d1st, _padding)

        '------------------------
        _boxWidth = _boxY + _fourthWidth
        d1st = _boxWidth
        g.DrawLine(AppState.HairlinePen, d1st, _rowTopY, d1st, _padding)

        ' _boxHeight is the right end of the last column and equals _bottomMargin; no rule is
        ' drawn there.
        _boxHeight = _boxWidth + _fifthWidth

        '-----------------
        '<<文字列出力>>

        '<1>
        d2sy = AppState.Measure11 + ofsty
        msg = "No"
        ' Each header is centered as column left edge plus half the column width minus half the
        ' text width; a 45-wide column starting at 30 with text 20 wide puts the text at 30 + 22.5
        ' - 10 = 42.5.
        fnmtln = g.MeasureString(msg, AppState.SmallBodyFont).Width / 2
        '----------------------
        d2sx = _leftMargin + (_firstColumnX - _leftMargin) / 2 - fnmtln
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        '<2>
        msg = "製　品　明　細"
        fnmtln = g.MeasureString(msg, AppState.SmallBodyFont).Width / 2
        '-------------------------
        '    「製品明細」セット
        '-------------------------
        d2sx = _firstColumnX + (_cellX - _firstColumnX) / 2 - fnmtln
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        '<3>
        msg = "材料長さ"
        fnmtln = g.MeasureString(msg, AppState.SmallBodyFont).Width / 2
        d2sx = _cellX + (_cellY - _cellX) / 2 - fnmtln
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        '<4>
        msg = "本 数"
        fnmtln = g.MeasureString(msg, AppState.SmallBodyFont).Width / 2
        d2sx = _cellY + (_fifthColumnEdge - _cellY) / 2 - fnmtln
        ' The left x of this header, and later of the weight header, is kept for DrawWatermark at
        ' the end.
        countHeaderX = d2sx
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        '<5>
        msg = "１本重量"
        fnmtln = g.MeasureString(msg, AppState.SmallBodyFont).Width / 2
        d2sx = _fifthColumnEdge + (_fifthColumnX - _fifthColumnEdge) / 2 - fnmtln
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        '<6>
        msg = "材 料 重 量"
        fnmtln = g.MeasureString(msg, AppState.SmallBodyFont).Width / 2
        d2sx = _fifthColumnX + (_boxX - _fifthColumnX) / 2 - fnmtln
        weightHeaderX = d2sx
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        '<7>
        msg = "総合歩留り"
        fnmtln = g.MeasureString(msg, AppState.SmallBodyFont).Width / 2
        d2sx = _boxX + (_boxY - _boxX) / 2 - fnmtln
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        '<8>
        msg = "換算歩留り"
        fnmtln = g.MeasureString(msg, AppState.SmallBodyFont).Width / 2
        d2sx = _boxY + (_boxWidth - _boxY) / 2 - fnmtln
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        '<9>
        msg = "備　　　　　　考"
        fnmtln = g.MeasureString(msg, AppState.SmallBodyFont).Width / 2
        d2sx = _boxWidth + (_boxHeight - _boxWidth) / 2 - fnmtln
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        total_sum = 0
        total_weight = 0

        For y As Integer = 1 To DetailCount Step 1

            ' CutItems, the stock list LoadFormLayout read, is used with indexes 1 to DetailCount.
            d3sx1 = CuttingData.CutItems(y).Width

            ' total_sum adds the counts here and total_weight adds the material weights below,
            ' both for the totals row.
            intSum1 = CuttingData.CutItems(y).Count
            total_sum = total_sum + intSum1
            '-------- No

            d2sy = AppState.Measure11 + LineHeight * (y) + ofsty

            ' Row y sits y row heights below the table top, which leaves row 0 to the header.
            msg = y.ToString

            _measuredWidth = g.MeasureString(msg, AppState.SmallBodyFont).Width
            ' Numbers are right-aligned, so each text ends ofstx (0.5) before its column's right
            ' edge.
            d2sx = _firstColumnX - _measuredWidth - ofstx
            g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

            '---------------------------
            ' 材料長さ
            '--------------------------
            CurrentValue = d3sx1
            ' FormatPageNumber runs after CurrentValue is set, and its text is read back from
            ' FormattedValue; it is printed right-aligned against _cellY.
            FormatPageNumber()

            msg = FormattedValue '文字列変換

            '----------------------
            _measuredWidth = g.MeasureString(msg, AppState.SmallBodyFont).Width
            d2sx = _cellY - _measuredWidth - ofstx
            g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

            CurrentValue = d3sx1
            FormatPageNumber()

            msg = FormattedValue

            _measuredWidth = g.MeasureString(msg, AppState.SmallBodyFont).Width
            d2sx = _cellY - _measuredWidth - ofstx
            g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

            '---------------------------
            ' 本数
            '--------------------------
            msg = intSum1.ToString & " 本"
            _measuredWidth = g.MeasureString(msg, AppState.SmallBodyFont).Width
            d2sx = _fifthColumnEdge - _measuredWidth - ofstx
            g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

            '---------------------------
            '１本重量
            '--------------------------
            CuttingData.PieceLength = (Int(d3sx1 * 10 + 0.5)) / 10
            ' PieceLength, set just above, is first rounded to one decimal, and UnitWeight is
            ' taken from FormScale for every row.
            CuttingData.UnitWeight = FormScale

            ' PieceLength and UnitWeight (kg/m) must be set before this call, because PieceWeight is read
            ' right after it.
            WeightCalculator.ApplyRoundingMode()

            ' "###.0" prints exactly one decimal.
            msg = Format(CuttingData.PieceWeight, "###.0 kg/本")
            '-------------------------------------------------------

            _measuredWidth = g.MeasureString(msg, AppState.SmallBodyFont).Width
            d2sx = _fifthColumnX - _measuredWidth - ofstx
            g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

            ' PieceCount must be set before ComputeTotal, whose result is read from TotalWeight.
            CuttingData.PieceCount = intSum1

            '材料重量　計算
            WeightCalculator.ComputeTotal()

            msg = Format(CuttingData.TotalWeight, "#,###,### kg")
            '------------------------------
            _measuredWidth = g.MeasureString(msg, AppState.SmallBodyFont).Width
            d2sx = _boxX - _measuredWidth - ofstx
            g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

            total_weight = total_weight + CuttingData.TotalWeight

        Next

        '------------------------------
        '合計行（表の最後のセル）
        '----------------------------------
        d2sy = AppState.Measure11 + AppState.Measure13 - LineHeight + ofsty

        ' The totals row is the last row, one row height above the bottom edge.
        msg = RecordCount.ToString & " 本"

        ' RecordCount is placed 5 units after the product column's left edge, and RowSpacing is
        ' right-aligned against that column's right edge with one extra unit of gap.
        d2sx = _firstColumnX + 5
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        '--------------------------------------
        msg = Format(RowSpacing, "#,###,### kg")
        _measuredWidth = g.MeasureString(msg, AppState.SmallBodyFont).Width
        d2sx = _cellX - _measuredWidth - ofstx - 1
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        ' Dashes fill the length and unit-weight cells, which have no total.
        msg = "---"

        fnmtln = g.MeasureString(msg, AppState.SmallBodyFont).Width / 2
        d2sx = _cellX + (_cellY - _cellX) / 2 - fnmtln - ofstx
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)
        '---------------------------------------------
        '本数
        '--------------------------------------
        msg = total_sum.ToString & " 本"

        _measuredWidth = g.MeasureString(msg, AppState.SmallBodyFont).Width
        d2sx = _fifthColumnEdge - _measuredWidth - ofstx
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        msg = "----"

        fnmtln = g.MeasureString(msg, AppState.SmallBodyFont).Width / 2
        d2sx = _fifthColumnEdge + (_fifthColumnX - _fifthColumnEdge) / 2 - fnmtln - ofstx
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)
        '-----------------------------------------
        '材料重量
        msg = Format(total_weight, "#,###,### kg")

        _measuredWidth = g.MeasureString(msg, AppState.SmallBodyFont).Width
        d2sx = _boxX - _measuredWidth - ofstx
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        '---------------------------
        '総合歩留り
        msg = Format(LeftMargin, "###.0 ％")

        ' LeftMargin and BottomMargin are printed as the two yield percentages, centered under
        ' their headers.
        fnmtln = g.MeasureString(msg, AppState.SmallBodyFont).Width / 2
        d2sx = _boxX + (_boxY - _boxX) / 2 - fnmtln - ofstx
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        '---------------------------
        '換算歩留り
        msg = Format(BottomMargin, "###.0 ％")

        fnmtln = g.MeasureString(msg, AppState.SmallBodyFont).Width / 2
        d2sx = _boxY + (_boxWidth - _boxY) / 2 - fnmtln - ofstx
        g.DrawString(msg, AppState.SmallBodyFont, Brushes.Black, d2sx, d2sy)

        ' When FooterX is positive, every stock length is shortened by FooterX and the weights are
        ' recomputed with the same call order as the detail rows. CuttingData is left holding the
        ' last item's values afterwards.
        If FooterX > 0 Then
            gripWeightSum = 0

            For y As Integer = 1 To DetailCount Step 1
                d3sx1 = CuttingData.CutItems(y).Width
                intSum1 = CuttingData.CutItems(y).Count
                cutLength = d3sx1 - FooterX
                ' Int(x * 10 + 0.5) / 10 rounds to one decimal; 5.46 gives Int(55.1) / 10 = 5.5.
                CuttingData.PieceLength = (Int(cutLength * 10 + 0.5)) / 10
                CuttingData.UnitWeight = FormScale
                WeightCalculator.ApplyRoundingMode()
                CuttingData.PieceCount = intSum1
                WeightCalculator.ComputeTotal()
                gripWeightSum = gripWeightSum + CuttingData.TotalWeight
            Next

            ' The yield is RowSpacing as a percentage of the shortened weight sum; 900 over 1000
            ' gives 90.0.
            gripYield = RowSpacing / gripWeightSum * 100
            gripYield = (Int(gripYield * 10 + 0.5)) / 10

            msg = "にぎり代を除く総合歩留 → " & Format(gripYield, "###.0 ％")

            ' The note uses CaptionFont with a fixed 1.9 offset and starts just inside the last
            ' column, on the totals row.
            d2sy = AppState.Measure11 + AppState.Measure13 - LineHeight + 1.9

            d2sx = _boxWidth + ofstx
            g.DrawString(msg, AppState.CaptionFont, Brushes.Black, d2sx, d2sy)

            AppState.CurrentProjectName = AppState.CurrentProjectName
        End If

        ' These run after the table, so anything they draw lies on top of it.
        Call DrawWatermark(g, countHeaderX, weightHeaderX)
        DrawTrialAnimation(g)

        AppState.CurrentProjectName = AppState.CurrentProjectName

        Return
    End Sub


End Class
