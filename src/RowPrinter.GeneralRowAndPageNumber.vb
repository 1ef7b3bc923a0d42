' Draws lines of the list printout: a middle row prints the row key, item name, quantity, weight,
' group name and unit from CuttingData.gr_tasho_col, and the last row prints the group totals.
' Rows share state in AppState: Title03 holds the previous row's group name so a repeat prints as
' a ditto mark, and Flag04 and Flag05 add up quantity and weight for the total line. Rows must
' therefore be drawn in order, with the total line after them. A second routine prints the page
' label and then calls DrawPrintSideMarks.
Partial Module RowPrinter
    '-----------------------------------------------------------------------
    '　一覧印刷　明細行表示
    '-----------------------------------------------------------------------
    Public Sub DrawReportLine(ByVal graphics As Object, ByVal rowIndex As Object, ByVal y As Object, ByVal lineKind As Object)

        Dim text As String                              '　印刷するイメージデータ
        Dim textWidth As Single                         '　印刷した幅
        Dim baseWidth As Single                         '　印刷した幅
        Dim x As Single                                 '　印刷位置
        ' Half-unit gap keeps right-aligned text just left of a column edge and left-aligned text
        ' just right of it.
        Dim gap As Single = 0.5                         '　間隔

        Dim unitName As String                          '　計量単位
        Dim quantity As Integer                         '　数量
        Dim groupName As String                         '　区分名称
        Dim rowKey, itemName, unitType As String
        Dim weight As Single
        Dim source As String                            '　品名
        Dim formatted As String                         '　品名
        Dim offset As Single
        Dim labelX As Single                            '　印刷位置

        Select Case lineKind
            Case "中間の行"
                ' The row index as text is both the collection key and the printed row label.
                rowKey = rowIndex.ToString()

                itemName = Trim(CuttingData.gr_tasho_col(rowKey).ItemName)      '品名

                '--------------------------------------------------------------
                '　品名の印字方法
                Select Case AppState.PathPart06
                    Case "空白"
                        itemName = itemName
                    ' In this mode FormatFirstSpacedWord fills formatted from the trimmed name,
                    ' and its output replaces itemName.
                    Case "----"
                        source = itemName
                        formatted = ""
                        RegistrationModule.FormatFirstSpacedWord(source, formatted)

                        '修正"----"無し
                        itemName = formatted
                End Select

                AppState.CurrentProjectName = AppState.CurrentProjectName      '　改行スイッチ   20201019

                quantity = CuttingData.gr_tasho_col(rowKey).Quantity                    '数量
                weight = CuttingData.gr_tasho_col(rowKey).Weight                        '重量
                groupName = Trim(CuttingData.gr_tasho_col(rowKey).GroupName)            '区分名称
                unitType = Trim(CuttingData.gr_tasho_col(rowKey).UnitType)              '計量単位

                ' Starts empty so the "(Kg/m)x長さ" case, which sets nothing, prints a blank unit
                ' instead of a Nothing value.
                unitName = ""            'nullに為る対応 20201202
                Select Case unitType
                    Case "(Kg/m)x長さ"
                    Case "縦x横x(Kg/㎡)"
                        unitName = "枚"
                    Case "(㎡)x(Kg/㎡)"
                        unitName = "㎡"
                    Case "本数x(Kg/本)"
                        unitName = "本"
                    Case Else
                        Stop
                End Select

                ' The row key itself is printed here.
                text = rowKey                           '行
                ' Right-aligned: x = Measure15 + Columns(1).LeftPos - 0.5 - width, so the key ends
                ' half a unit before column 1 starts.
                textWidth = graphics.MeasureString(text, AppState.SmallBodyFont).Width
                x = AppState.Measure15 + CuttingData.Columns(1).LeftPos - gap - textWidth
                graphics.DrawString(text, AppState.SmallBodyFont, Brushes.Black, x, y)

                text = itemName                         '品名
                x = AppState.Measure15 + CuttingData.Columns(1).LeftPos + gap
                graphics.DrawString(text, AppState.SmallBodyFont, Brushes.Black, x, y)

                text = quantity.ToString                '個数
                textWidth = graphics.MeasureString(text, AppState.SmallBodyFont).Width
                x = AppState.Measure15 + CuttingData.Columns(3).RightPos - gap - textWidth
                graphics.DrawString(text, AppState.SmallBodyFont, Brushes.Black, x, y)

                ' The "#,###" format groups thousands and rounds away decimals, e.g. 1234.5 prints
                ' "1,235"; a zero weight prints an empty string.
                text = weight.ToString("#,###")         '重量
                textWidth = graphics.MeasureString(text, AppState.SmallBodyFont).Width
                x = AppState.Measure15 + CuttingData.Columns(4).RightPos - gap - textWidth
                graphics.DrawString(text, AppState.SmallBodyFont, Brushes.Black, x, y)

                ' A group named "Non" leaves the group column blank.
                If groupName = "Non" Then
                Else
                    ' Same group as the previous row: print "〃" centred under where the name would
                    ' be, e.g. name width 10 and mark width 2 give offset (10-2)/2 = 4.
                    If groupName = AppState.Title03 Then
                        text = "〃"
                        textWidth = graphics.MeasureString(text, AppState.SmallBodyFont).Width
                        baseWidth = graphics.MeasureString(groupName, AppState.SmallBodyFont).Width
                        offset = (baseWidth - textWidth) / 2
                        x = AppState.Measure15 + CuttingData.Columns(4).RightPos + gap + offset
                    Else
                        text = groupName
                        x = AppState.Measure15 + CuttingData.Columns(4).RightPos + gap
                    End If
                    graphics.DrawString(text, AppState.SmallBodyFont, Brushes.Black, x, y)
                End If

                text = unitName                         '計量単位
                x = AppState.Measure15 + CuttingData.Columns(5).RightPos + gap
                graphics.DrawString(text, AppState.SmallBodyFont, Brushes.Black, x, y)


                '今回のグループ名を設定
                AppState.Title03 = groupName
                ' Running totals for the total line; nothing in this routine resets them.
                AppState.Flag04 += quantity
                AppState.Flag05 += weight

            Case "最後の行"

                ' The label is right-aligned to column 2's right edge, with no gap.
                text = "区分毎合計"
                textWidth = graphics.MeasureString(text, AppState.SmallBodyFont).Width
                labelX = AppState.Measure15 + CuttingData.Columns(2).RightPos - textWidth
                graphics.DrawString(text, AppState.SmallBodyFont, Brushes.Black, labelX, y)

                text = AppState.Flag04.ToString         '総数量
                textWidth = graphics.MeasureString(text, AppState.SmallBodyFont).Width
                ' Unlike the middle rows, the totals are right-aligned to fixed offsets 76 and 94
                ' from Measure15, not to column positions.
                x = AppState.Measure15 + 76 - gap - textWidth
                graphics.DrawString(text, AppState.SmallBodyFont, Brushes.Black, x, y)

                ' Uses the same "#,###" format as the row weights, so a zero total prints nothing.
                text = AppState.Flag05.ToString("#,###")    '総重量
                textWidth = graphics.MeasureString(text, AppState.SmallBodyFont).Width
                x = AppState.Measure15 + 94 - gap - textWidth
                graphics.DrawString(text, AppState.SmallBodyFont, Brushes.Black, x, y)

        End Select

    End Sub

    '-----------------------------------------------------------------------
    '　一覧印刷　頁タイトル
    '-----------------------------------------------------------------------
    Public Sub DrawPageNumber(ByVal graphics As Object)

        Dim pageText As String                                      '　頁番号
        Dim x, y As Single
        Dim margin As Single = 0.8

        pageText = ""

        ' InitialIndex becomes the page label, e.g. 3 gives "P-3".
        pageText = "P-" + AppState.InitialIndex.ToString

        x = AppState.Measure15 + 170
        ' Placed 0.8 below Measure19 minus DefaultScale, at a fixed 170 across from Measure15.
        y = AppState.Measure19 - AppState.DefaultScale + margin
        graphics.DrawString(pageText, AppState.BodyFont, Brushes.Black, x, y)

        ' Side marks are drawn after the page number on the same graphics surface, passing
        ' ValueText06.
        Call DrawPrintSideMarks(graphics, AppState.ValueText06)
    End Sub

End Module
