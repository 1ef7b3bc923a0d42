' Prints the detail body of a report page: each merged line takes a three-row block holding a
' running number, a value, a rate and a count, followed by its allocations drawn one per grid
' column. Position on the page is carried in the shared DetailState counter, which grows by three
' for each line and is kept between calls. When the next block would not fit and lines remain, the
' method finishes the page, saves the resume index in PageLineIndex and returns with PrintPhase
' marking the body as unfinished. Otherwise the final page is closed the same way and PrintPhase
' marks the body as complete. Positions recorded for Copy行 rows are drawn as white lines only
' after DrawDiagram, so they land on top of the diagram.
Partial Public Class ReportForm
    Inherits Form

    '---------------------------------------------------------------------------------------------------
    Private Sub PrintDetailBody(ByVal graphics As Object)

        ' The first block starts below the rows this page has already used, since DetailState
        ' holds the row reached when the method is entered.
        Dim startY As Single = TopMargin + (DetailState * LineHeight) + BottomMargin2
        Dim lineY As Single
        Dim rowOffset As Short
        Dim startRow As Short
        Dim baseY As Single
        Dim itemValue As Single
        Dim itemCount As Short
        Dim itemRate As Single
        Dim itemLabel As String
        Dim firstAllocation As Short
        Dim lastAllocation As Short
        Dim valueText As String
        Dim rateText As String
        Dim countText As String
        Dim allocationIndex As Short
        Dim columnIndex As Short
        Dim allocationScale As Single
        Dim allocationNumber As Short
        Dim allocationCaption As String
        Dim scaleText As String
        Dim allocationCountText As String
        Dim centerX As Single
        Dim halfWidth As Single
        Dim nextRow As Short
        Dim breakMode As String = ""
        Dim lineIndex As Integer
        Dim lineNo As Integer
        Dim lineStartX As Single
        Dim lineEndX As Single

        ' Starting at -2 makes the first block's rowOffset 1, so later blocks use 4, 7 and so on,
        ' one block per three rows.
        rowOffset = -2
        startRow = DetailState

        ' Copy row Y positions are stored from index 1 upward and index 0 is never used, which
        ' leaves 20 slots for one page.
        Dim copyLineYs(20) As Single
        Dim copyLineCount As Short = 0

        Dim startIndex As Short = PageLineIndex

        ' The range is inclusive of MergedLineCount and resumes from the index saved when the
        ' previous page broke.
        For lineIndex = startIndex To MergedLineCount

            DetailState = DetailState + 3

            rowOffset = rowOffset + 3
            ' Gives the block's top row; for rowOffset 1 this is exactly startY, and each later
            ' block sits three LineHeights lower.
            Offset = startY + (rowOffset - 1) * LineHeight
            baseY = Offset

            itemValue = MergedLines(lineIndex).OffsetX
            itemCount = MergedLines(lineIndex).Width
            itemRate = MergedLines(lineIndex).OffsetY
            itemLabel = MergedLines(lineIndex).Label
            firstAllocation = MergedLines(lineIndex).Height
            lastAllocation = MergedLines(lineIndex).Priority

            ' FormatPageNumber is used as a pair: it reads CurrentValue and leaves the text in
            ' FormattedValue.
            CurrentValue = itemValue
            FormatPageNumber()
            valueText = FormattedValue.PadLeft(7, " ")
            ' Rounds half up to two decimals; for example 3.456 becomes 345.6 + 0.5 = 346.1, Int
            ' gives 346, and the result is 3.46.
            itemRate = Int(itemRate * 100 + 0.5) / 100
            CurrentValue = itemRate
            FormatPageNumber()
            rateText = FormattedValue.PadLeft(7, " ")

            countText = itemCount.ToString

            If lineIndex >= 10 Then
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If

            ' A Copy行 line prints nothing in its own block, but its allocations below are still
            ' drawn.
            If itemLabel = "Copy行" Then

                lineY = Offset - BottomMargin2

                'Copy行を記憶する
                If rowOffset <> 1 Then
                    ' Its Y position is recorded unless it is the first block on the page.
                    copyLineCount = copyLineCount + 1
                    copyLineYs(copyLineCount) = lineY
                End If

            Else

                ' CurrentPage is used here as a running line number, drawn right-aligned to the
                ' left of the first column.
                CurrentPage = CurrentPage + 1
                _currentText = CurrentPage.ToString
                _measuredWidth = graphics.MeasureString(_currentText, AppState.SmallBodyFont).Width
                _currentX = _firstColumnX - _measuredWidth - _labelOffset
                graphics.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

                Offset = baseY
                _currentText = valueText
                _measuredWidth = graphics.MeasureString(_currentText, AppState.SmallBodyFont).Width
                _currentX = _cellX - _measuredWidth - _labelOffset
                graphics.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

                Offset = baseY + (LineHeight * 1)
                ' RemainderMark decides whether the rate gets the (残) prefix.
                Select Case RemainderMark
                    Case "残を付ける"
                        _currentText = "(残)" + Trim(rateText)
                    Case "残を付けない"
                        _currentText = Trim(rateText)
                End Select
                _measuredWidth = graphics.MeasureString(_currentText, AppState.SmallBodyFont).Width

                ' Text as wide as the cell or wider is measured and drawn again in CaptionFont,
                ' still right-aligned to _cellX.
                If _measuredWidth < _cellWidth Then
                    _currentX = _cellX - _measuredWidth - _labelOffset
                    graphics.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)
                Else
                    _measuredWidth = graphics.MeasureString(_currentText, AppState.CaptionFont).Width
                    _currentX = _cellX - _measuredWidth - _labelOffset
                    graphics.DrawString(_currentText, AppState.CaptionFont, Brushes.Black, _currentX, Offset)
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                End If

                Offset = baseY + (LineHeight * 2)

                _currentText = countText + "本"
                halfWidth = graphics.MeasureString(_currentText, AppState.SmallBodyFont).Width / 2

                ' The count is centred in the span between _firstColumnX and _cellX.
                _currentX = _firstColumnX + ((_cellX - _firstColumnX) / 2) - halfWidth
                graphics.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

                ' A separator is drawn under the block only when another three-row block still
                ' fits on this page.
                If DetailState < LinesPerPage And (DetailState + 3 <= LinesPerPage) Then
                    lineY = Offset + LineHeight - BottomMargin2
                    graphics.DrawLine(AppState.WhitePen, _leftMargin - 5, lineY, _cellX, lineY)
                End If

            End If

            ' Draws allocations firstAllocation through lastAllocation, one grid column each,
            ' with columnIndex starting at 0. An empty range (lastAllocation below
            ' firstAllocation) draws nothing.
            allocationIndex = firstAllocation - 1
            columnIndex = -1

            Do While allocationIndex < lastAllocation
                columnIndex = columnIndex + 1
                allocationIndex = allocationIndex + 1
                allocationScale = MergedAllocations(allocationIndex).Scale
                allocationNumber = MergedAllocations(allocationIndex).Index
                allocationCaption = MergedAllocations(allocationIndex).Caption
                CurrentValue = allocationScale
                FormatPageNumber()
                scaleText = Trim(FormattedValue.PadLeft(7, " "))

                allocationCountText = allocationNumber.ToString + "本"
                ' Centres on the column between two neighbouring grid lines; with lines at 100 and
                ' 160, centerX is 130.
                centerX = _gridLines(columnIndex) + (_gridLines(columnIndex + 1) - _gridLines(columnIndex)) / 2

                Offset = baseY
                _currentText = allocationCaption
                halfWidth = graphics.MeasureString(_currentText, AppState.SmallBodyFont).Width / 2
                _currentX = centerX - halfWidth - _labelOffset
                graphics.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

                Offset = baseY + (LineHeight * 1)
                _currentText = scaleText
                halfWidth = graphics.MeasureString(_currentText, AppState.SmallBodyFont).Width / 2
                _currentX = centerX - halfWidth - _labelOffset
                graphics.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

                Offset = baseY + (LineHeight * 2)
                _currentText = allocationCountText
                halfWidth = graphics.MeasureString(_currentText, AppState.SmallBodyFont).Width / 2
                _currentX = centerX - halfWidth - _labelOffset
                graphics.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

                If allocationIndex = lastAllocation Then Exit Do
                ' Lets the message loop run between allocations; nothing yields after the last
                ' one.
                Application.DoEvents()

            Loop

            nextRow = DetailState + 3

            ' For example, with LinesPerPage 30 a DetailState of 27 gives a nextRow of 30, which
            ' still fits, while 28 gives 31 and forces a break.
            If DetailState >= LinesPerPage Or nextRow > LinesPerPage Then

                breakMode = "改行"

            Else

                breakMode = "非改行"

            End If

            ' For the last line the page is never broken here; control falls through to the
            ' closing code after the loop.
            If breakMode = "改行" And lineIndex < MergedLineCount Then

                AppState.CurrentProjectName = AppState.CurrentProjectName

                _rowCount = startRow
                ' The value covers every row this page has used; for example, startRow 3 and a
                ' DetailState of 30 give 28.
                LastPage = (DetailState - startRow) + 1
                AppState.CurrentProjectName = AppState.CurrentProjectName
                DrawDiagram(graphics)
                '線を引く開始位置にもどす
                Offset = (TopMargin - LineHeight) + BottomMargin2
                DrawPageLabel(graphics, Offset)
                ' The Copy rows are drawn after DrawDiagram so they come out on top of the
                ' diagram.
                For lineNo = 1 To copyLineCount
                    lineY = copyLineYs(lineNo)
                    lineStartX = _leftMargin + 0.1
                    lineEndX = _cellX - 0.1
                    graphics.DrawLine(AppState.WhitePen, lineStartX, lineY, lineEndX, lineY)
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                Next
                If AppState.InitialIndex >= 2 Then

                    DrawRightAlignedText(graphics, Offset)

                End If

                RowPrinter.DrawPrintSideMarks(graphics, PrintPlacement)

                '○印刷位置更新
                PageLineIndex = lineIndex

                ' Records that the body is still being printed, so a later call continues from
                ' PageLineIndex.
                PrintPhase = "明細本体印刷中"
                Exit Sub

            End If
        Next

        ' Closes the final page in the same order as a page break: diagram, page label, Copy
        ' lines, optional right-aligned text, then side marks.
        _rowCount = startRow
        LastPage = (DetailState - startRow) + 1
        AppState.CurrentProjectName = AppState.CurrentProjectName

        DrawDiagram(graphics)
        '線を引く開始位置にもどす
        Offset = (TopMargin - LineHeight) + BottomMargin2
        DrawPageLabel(graphics, Offset)
        For lineNo = 1 To copyLineCount
            lineY = copyLineYs(lineNo)
            lineStartX = _leftMargin + 0.1
            lineEndX = _cellX - 0.1
            graphics.DrawLine(AppState.WhitePen, lineStartX, lineY, lineEndX, lineY)
        Next

        If AppState.InitialIndex >= 2 Then
            DrawRightAlignedText(graphics, Offset)
        End If
        RowPrinter.DrawPrintSideMarks(graphics, PrintPlacement)

        ' Records that every merged line has been printed.
        PrintPhase = "明細本体印刷完了"
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

End Class
