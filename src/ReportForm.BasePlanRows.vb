' Prints the body rows of a detail page from the cached comma-separated rows, placing each of
' eleven fields at a fixed column and moving down one line per row. Row positions come from the
' shared DetailState line counter, which is carried in and advanced here, so PageLineIndex, Cursor
' and DetailState must be set before the call. When the counter reaches LinesPerPage, the page is
' closed with the table, the page label, the optional right-aligned text and the side marks,
' PageLineIndex is set to the breaking row, and PrintPhase reports printing in progress. Otherwise
' the same closing runs after the last row and PrintPhase reports completion.
Partial Public Class ReportForm
    Inherits Form

    Private Sub PrintDetailBody2(ByVal g As Object)
        Dim sn, sl As Short     '明細の行数カウント用(sn),項目数確認用(sl)
        Dim sr As String        '作業領域
        Dim sm() As String      '分解領域
        ' The base y is the DetailState line slot at entry. With DetailState 4, the first row
        ' prints at TopMargin + 4 × LineHeight + BottomMargin2, and each later row one LineHeight
        ' below.
        Dim sp As Single = TopMargin + DetailState * LineHeight + BottomMargin2   '印字開始位置

        Dim teisei As String

        '*********** 印刷処理 ***********
        Dim wkL As Short
        Dim wkL0 As Short
        Dim wkko As String = ""
        Dim wkkost1 As Single
        Dim ukko As String

        wkkost1 = 0
        ukko = ""
        Dim wkSave As String = ""
        sn = 0
        ReDim sm(10)
        ' Keeps the line count at entry, which later becomes _rowCount and the base of the
        ' LastPage arithmetic.
        wkL0 = DetailState
        For wkL = PageLineIndex To Cursor
            DetailState = DetailState + 1
            sr = CachedRows(wkL)

            sm = Split(sr, ",")
            sl = UBound(sm)
            ' Each row must split into exactly eleven fields, indices 0 to 10. On a mismatch only
            ' a warning dialog is shown, its result is not used, and processing goes on.
            If sl <> 10 Then
                teisei = "ﾃﾞｰﾀ矛盾が発生しました！！。" & vbNewLine & vbNewLine
                MsgBox(teisei, MsgBoxStyle.OkCancel, "4158 ﾃﾞｰﾀ矛盾")
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If

            AppState.CurrentProjectName = AppState.CurrentProjectName

            sn = sn + 1           '行数をカウント（ｎ）

            Offset = sp + (sn - 1) * LineHeight

            _currentText = Trim(sm(0))
            If _currentText = "" Then
            Else
                _measuredWidth = g.MeasureString(_currentText, AppState.SmallBodyFont).Width
                ' Right-aligns the text so its right edge sits _labelOffset left of the column
                ' edge; fields 1, 2 and 6 to 10 use the same pattern against their own edges.
                _currentX = _firstColumnX - _measuredWidth - _labelOffset
                g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)   '品1
            End If

            _currentText = Trim(sm(1))
            If _currentText = "" Then
            Else
                _measuredWidth = g.MeasureString(_currentText, AppState.SmallBodyFont).Width
                _currentX = _cellX - _measuredWidth - _labelOffset
                g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)    '品2
            End If

            _currentText = Trim(sm(2))
            If _currentText = "" Then
            Else
                _measuredWidth = g.MeasureString(_currentText, AppState.SmallBodyFont).Width
                _currentX = _cellY - _measuredWidth - _labelOffset
                g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)    'JAN
            End If

            '数量
            _currentText = Trim(sm(3))
            If _currentText = "" Then
            Else
                ' Quantity is the only field that is left-aligned, starting just right of the edge
                ' where the JAN field ends.
                _currentX = _cellY + _labelOffset
                g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)    '数量
            End If

            '単位
            _currentText = Trim(sm(4))
            ' Only the unit value "B" is printed; any other unit, including an empty one, leaves
            ' the cell blank.
            If _currentText = "B" Then
                _currentX = _fifthColumnEdge + 0.5 + _labelOffset
                g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)    '単位
            End If

            '手動
            _currentText = Trim(sm(5))
            ' A manual row prints the single letter H instead of the word.
            If _currentText = "手動" Then
                _currentText = "H"
                _currentX = _fifthColumnX + 0.5 + _labelOffset
                g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)    '手動
            End If

            '価格・金額
            _currentText = Trim(sm(6))
            ' A price equal to the previous row's price is drawn as a ditto mark at a fixed
            ' offset. Because an empty price resets the comparison, prices 100, 100, empty, 100
            ' print as 100, 〃, blank, 100.
            If _currentText = "" Then
            ElseIf ukko = _currentText Then
                '単価＝前行の単価 の時は〃 を印字
                wkSave = _currentText
                _currentText = "〃"
                _currentX = _boxY - 9.8
                g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)   '単価
                ' Restores the real price so that ukko keeps comparing against it rather than
                ' against the ditto mark.
                _currentText = wkSave
            Else
                _measuredWidth = g.MeasureString(_currentText, AppState.SmallBodyFont).Width
                _currentX = _boxY - _measuredWidth - _labelOffset
                g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)   '単価
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If
            ukko = _currentText

            '税率
            _currentText = Trim(sm(7))
            If _currentText = "" Then
            Else
                _measuredWidth = g.MeasureString(_currentText, AppState.SmallBodyFont).Width
                _currentX = _boxWidth - _measuredWidth - _labelOffset
                g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)   '税率
            End If

            '内消費税等
            _currentText = Trim(sm(8))
            If _currentText = "" Then
            Else
                _measuredWidth = g.MeasureString(_currentText, AppState.SmallBodyFont).Width
                _currentX = _boxHeight - _measuredWidth - _labelOffset
                g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)   '税額
            End If

            '軽減
            _currentText = Trim(sm(9))
            If _currentText = "" Then
            Else
                _measuredWidth = g.MeasureString(_currentText, AppState.SmallBodyFont).Width
                _currentX = _fontSize - _measuredWidth - _labelOffset
                g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)   '軽減
            End If

            '備考
            _currentText = Trim(sm(10))
            If _currentText = "" Then
            Else
                _measuredWidth = g.MeasureString(_currentText, AppState.SmallBodyFont).Width
                _currentX = _bottomMargin - _measuredWidth - _labelOffset
                g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)   '摘要
            End If

            ' Only an exact match with LinesPerPage ends the page partway through the range.
            If DetailState = LinesPerPage Then   '1ﾍﾟｰｼﾞの行数でブレイク
                _rowCount = wkL0
                ' Entering with DetailState 3 and printing 5 rows gives DetailState 8 and LastPage
                ' 6.
                LastPage = DetailState - wkL0 + 1
                Call DrawPlanTable(g)  '合計印刷
                Offset = TopMargin - LineHeight + BottomMargin2
                Call DrawPageLabel(g, Offset)
                If AppState.InitialIndex >= 2 Then
                    Call DrawRightAlignedText(g, Offset)
                End If
                Call RowPrinter.DrawPrintSideMarks(g, PrintPlacement)

                ' Records the row that filled the page, so the next call's loop starts its range
                ' from that index.
                PageLineIndex = wkL

                PrintPhase = "明細本体印刷中"
                Exit Sub
            End If
        Next wkL
        ' Reached only when the range ran out before the page filled; the page-break closing steps
        ' repeat here.
        _rowCount = wkL0
        LastPage = DetailState - wkL0 + 1
        Call DrawPlanTable(g)
        Offset = TopMargin - LineHeight + BottomMargin2
        Call DrawPageLabel(g, Offset)
        If AppState.InitialIndex >= 2 Then
            Call DrawRightAlignedText(g, Offset)
        End If
        Call RowPrinter.DrawPrintSideMarks(g, PrintPlacement)

        PrintPhase = "明細本体印刷完了"

        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub
End Class
