' Draws one page of a parts table onto a late-bound graphics object: one line for each entry of
' _otherItems from _currentRow to _endItem, then a totals line. Each column's x-position comes
' from a running sum of _columnWidths, with _rowHeight used as inner padding, so text can be
' left-aligned or right-aligned within its column. The item, name and material columns replace a
' value that repeats the previous row's with a centred ditto mark. The previous item is tracked
' through the AppState fields Title01 and Padding01; the previous name and material are held in
' locals. During the loop, 単重 and 単数 are added to _currentPage and _blockIndex, printed on the
' totals line, and the watermark is drawn last.
Partial Public Class DestinationEditorForm
    Inherits System.Windows.Forms.Form

    Private Sub DrawReport(ByVal g As Object)

        '線の幅
        Dim lwi As Single = 0.5F
        Dim rec数 As Short = 0

        Dim Y As Single
        Dim tw As Single
        Dim tw2 As Single = 0
        Dim wid As Single
        ' Starts with a value no real name is expected to equal, so the first row prints its name
        ' rather than a ditto mark.
        Dim 前表示字 As String = "524165874"
        Dim 前幅 As Single = 0

        Dim item字 As String
        Dim 表示字 As String
        Dim 項目字 As String
        Dim X1 As Single
        Dim X2 As Single
        Dim X3 As Single
        Dim X5 As Single
        Dim 現材質 As String
        Dim 前材幅 As Single
        Dim dw As Single
        Dim dw2 As Single
        Dim 文字長 As Single
        Dim 寸法X As Single
        Dim 寸法 As String
        Dim 定尺 As String
        Dim table文字 As String
        Dim tate As Short
        Dim yoko As Single

        Dim 本数 As Single
        Dim 本数字 As String
        Dim 本長 As Single
        Dim 単重 As Short
        Dim 単位 As String
        Dim 単数 As Single
        Dim Y01 As Single
        Dim 同記号幅 As Single

        同記号幅 = g.MeasureString("〃", AppState.SmallBodyFont).Width

        Y01 = 0
        現材質 = ""
        前材幅 = 0
        X2 = 0

        ' Seeds Title01 with a value that Title04 should not equal, so the first row never takes
        ' the repeat branch.
        AppState.Title01 = "85974532" 'わざと抹消する
        ' Fixing the mode to "入力順" means the Select below always takes the second Case here; the
        ' "部材順集計" case is never reached from this method.
        AppState.ValueText02 = "入力順"
        For r As Integer = _currentRow To _endItem

            item字 = Trim(_otherItems(r).整理記号)
            表示字 = Trim(_otherItems(r).材料名)
            本数 = _otherItems(r).本数
            単重 = _otherItems(r).単重
            本長 = _otherItems(r).長さ
            単数 = _otherItems(r).単数
            table文字 = Trim(_otherItems(r).単位)
            tate = _otherItems(r).建地
            yoko = _otherItems(r).横地
            寸法 = Trim(_otherItems(r).寸法)
            定尺 = Trim(_otherItems(r).定尺)

            ' These fields are not reset here, so the totals include whatever values the caller
            ' left in them. CInt rounds each addition, so fractional 単数 is lost per row; for
            ' example, 0 + 2.5 gives 2 under banker's rounding.
            _currentPage = _currentPage + 単重
            _blockIndex = CInt(_blockIndex + 単数)

            rec数 = rec数 + 1

            ' rec数 is incremented first, so the first data line sits one row below
            ' _elapsedSeconds.
            Y = _elapsedSeconds + rec数 * RowHeightMm + _rowSpacing

            ' The printed row number is the list index r, not the running line count.
            _cellText = r.ToString

            _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width

            tw2 = _columnWidths(1)
            ' Centres the number in column 2, which starts after column 1. For example, widths 10
            ' and 20 with a text width of 4 give 10 + 10 - 2 = 18.
            tw = tw2 + _columnWidths(2) / 2 - _labelX / 2

            g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, tw, Y)

            _cellText = "〃"
            wid = g.MeasureString(_cellText, AppState.SmallBodyFont).Width

            項目字 = item字
            ' The branches below read AppState.Title04 and Title05, which this method never
            ' assigns itself.
            RowPrinter.MeasureLabelOffset(g, 項目字)

            ' Items marked "Non-Non" or "non" leave the item column blank, but the column width is
            ' still added so later columns stay aligned.
            If 項目字 = "Non-Non" Or 項目字 = "non" Then
                tw2 = tw2 + _columnWidths(2)
            Else
                Select Case AppState.ValueText02
                    Case "部材順集計"
                    Case "入力順", "部材順", "部材順VB版互換"
                        ' Title01 holds the previous row's Title04. When they match, a ditto mark
                        ' is drawn and Title05 is placed at the x saved in Padding01 by an earlier
                        ' row.
                        If AppState.Title04 = AppState.Title01 Then '前回と同じなら
                            dw = g.MeasureString(AppState.Title01, AppState.SmallBodyFont).Width
                            If dw = wid Then
                                dw2 = 0
                            ElseIf dw < wid Then
                                dw2 = (wid - dw) / 2
                            Else
                                dw2 = (dw - wid) / 2
                            End If

                            _cellText = "〃"
                            tw2 = tw2 + _columnWidths(2)

                            tw = tw2 + _rowHeight

                            g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, tw, Y)

                            _cellText = AppState.Title05
                            寸法X = AppState.Padding01

                            g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, 寸法X, Y)

                            AppState.CurrentProjectName = AppState.CurrentProjectName
                        Else

                            _cellText = AppState.Title04

                            文字長 = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
                            If 文字長 < wid Then
                                dw2 = (wid - 文字長) / 2 '中央に来るようにする
                            Else
                                dw2 = 0
                            End If

                            AppState.CurrentProjectName = AppState.CurrentProjectName
                            ' When both parts are empty, the raw item code is printed instead.
                            If AppState.Title04 = "" And AppState.Title05 = "" Then
                                _cellText = 項目字
                                tw2 = tw2 + _columnWidths(2)
                                tw = tw2 + _rowHeight

                                g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, tw, Y)

                                AppState.CurrentProjectName = AppState.CurrentProjectName
                            Else
                                _cellText = AppState.Title04
                                tw2 = tw2 + _columnWidths(2)
                                tw = tw2 + _rowHeight

                                g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, tw, Y)

                                _cellText = AppState.Title05
                                寸法X = tw + 文字長 + dw2 - lwi

                                g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, 寸法X, Y)

                                AppState.CurrentProjectName = AppState.CurrentProjectName
                            End If

                            ' Saves the suffix x so a later repeated row can align its Title05
                            ' under this one. When the empty-title path ran, 寸法X still holds the
                            ' value from the last row that set it.
                            AppState.Padding01 = 寸法X
                            AppState.CurrentProjectName = AppState.CurrentProjectName
                        End If

                        AppState.CurrentProjectName = AppState.CurrentProjectName
                End Select
            End If

            AppState.Title01 = AppState.Title04
            ' An empty Title04 is replaced by a sentinel, so two consecutive empty items never
            ' compare equal and are never shown as a ditto.
            If AppState.Title01 = "" Then
                AppState.Title01 = "896745kdydfgexkck"
            End If
            AppState.CurrentProjectName = AppState.CurrentProjectName

            If 前表示字 = 表示字 Then
                前幅 = g.MeasureString(前表示字, AppState.SmallBodyFont).Width
                ' Shifts the ditto mark to the middle of the previous name's width, for example
                ' (60 / 2) - (8 / 2) = 26.
                Y01 = 前幅 / 2 - 同記号幅 / 2 'センタリングする
                _cellText = "〃"
            Else
                Y01 = 0
                _cellText = 表示字
                前表示字 = 表示字

            End If
            tw2 = tw2 + _columnWidths(3)
            tw = tw2 + _rowHeight + Y01

            g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, tw, Y)

            ' X1 marks the start of the quantity column; the totals label is placed from it.
            X1 = tw2
            tw2 = tw2 + _columnWidths(4)

            If 本数 = 0 Then
            Else
                本数字 = 本数.ToString
                ' Whole numbers get ".0" appended, so 3 prints as "3.0", while 2.5 is left
                ' unchanged. A 本数 of 0 prints nothing.
                If 本数字.Contains(".") Then
                Else
                    本数字 = 本数字 & ".0"
                End If

                _cellText = 本数字
                _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
                ' Right-aligns the value: column end minus padding minus the text width.
                tw = tw2 + _columnWidths(5) - _rowHeight - _labelX

                g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, tw, Y)

            End If

            _cellText = 単重.ToString
            _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
            tw2 = tw2 + _columnWidths(5)
            tw = tw2 + _columnWidths(6) - _rowHeight - _labelX

            g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, tw, Y)

            ' X3 is the right edge of the 単重 column, used to right-align the weight total.
            X3 = tw2 + _columnWidths(6) - _rowHeight

            ' Decimal places shrink as the length grows: 0.5 gives "0.500", 7.25 gives "7.25",
            ' 42.37 gives "42.4", and 1234.6 gives "1,235". Negative values fall into the first
            ' case.
            Select Case 本長
                Case Is < 1
                    _cellText = 本長.ToString("N3")
                Case Is < 10
                    _cellText = 本長.ToString("N2")
                Case Is < 100
                    _cellText = 本長.ToString("N1")
                Case Is >= 100
                    _cellText = 本長.ToString("N0")
            End Select
            _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
            tw2 = tw2 + _columnWidths(6)
            tw = tw2 + _columnWidths(7) - _rowHeight - _labelX

            g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, tw, Y)

            _cellText = 単数.ToString
            _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
            tw2 = tw2 + _columnWidths(7)
            tw = tw2 + _columnWidths(8) - _rowHeight - _labelX

            g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, tw, Y)

            ' X5 is the right edge of the 単数 column, used to right-align the count total.
            X5 = tw2 + _columnWidths(8) - _rowHeight

            ' This works like the name column. Because 現材質 starts as "", a blank material on the
            ' first row counts as a repeat and is drawn as a ditto mark.
            If 現材質 = table文字 Then
                前材幅 = g.MeasureString(現材質, AppState.SmallBodyFont).Width
                Y01 = 前材幅 / 2 - 同記号幅 / 2
                _cellText = "〃"
            Else
                Y01 = 0
                _cellText = table文字
                現材質 = table文字

            End If
            tw2 = tw2 + _columnWidths(8)
            tw = tw2 + _rowHeight + Y01

            g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, tw, Y)

            単位 = ""
            ' 定尺 must be one of these four strings. "(Kg/m)x長さ" prints no unit, and any other
            ' value reaches Stop, which breaks into the debugger.
            Select Case 定尺
                Case "(Kg/m)x長さ"
                Case "縦x横x(Kg/㎡)"
                    単位 = "枚"
                Case "(㎡)x(Kg/㎡)"
                    単位 = "㎡"
                Case "本数x(Kg/本)"
                    単位 = "本"
                Case Else
                    Stop
            End Select
            tw2 = tw2 + _columnWidths(9)
            tw = tw2 + _rowHeight

            g.DrawString(単位, AppState.SmallBodyFont, System.Drawing.Brushes.Black, tw, Y)

        Next r

        ' The totals go on the line after the last data row.
        rec数 = rec数 + 1
        Y = _elapsedSeconds + rec数 * RowHeightMm + _rowSpacing
        _cellText = "合　 　計"
        _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
        ' The label is placed a fixed 25 units right of X1, the quantity column start taken from
        ' the last row drawn.
        tw = X1 + 25

        g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, tw, Y)

        '合計値を表示
        _cellText = _currentPage.ToString
        _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
        tw = X3 - _labelX

        g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, tw, Y)

        _cellText = _blockIndex.ToString
        _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
        tw = X5 - _labelX

        g.DrawString(_cellText, AppState.SmallBodyFont, System.Drawing.Brushes.Black, tw, Y)

        ' Drawn after everything else, so it sits on top of the table.
        RowPrinter.DrawTrialWatermark(g)
    End Sub

End Class
