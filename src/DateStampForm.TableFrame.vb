' Draws the header grid of a printed table onto the canvas: a horizontal hairline for each
' interior row, vertical dividers at running sums of column widths, and centred header captions.
' ColumnWidths holds the layout: slot 1 is the left margin and slots 2–11 are the widths of the
' first ten columns, while the last column runs to MarginLeft + PrintHeight. PrintMode decides
' whether captions 3 and 4 get separate cells or share one merged cell.
Partial Class DateStampForm
    Inherits System.Windows.Forms.Form


    Private Sub DrawTable(ByVal canvas As Object)
        Dim headers() As String

        Dim row As Integer

        AppState.Measure10 = MarginLeft
        AppState.Measure12 = PrintHeight
        AppState.Measure11 = TableTop
        ' Full grid height: each vertical divider runs from TableTop down this far.
        AppState.Measure13 = PageRowStart * RowHeight
        AppState.Measure14 = 1.5

        RowPrinter.DrawCornerMarks(canvas)

        CellLeft = MarginLeft

        CellRight = MarginLeft + AppState.Measure12

        ' Only interior rows get a line here; with PageRowStart of 1 or less the loop body never
        ' runs.
        For row = 1 To PageRowStart - 1
            CellTop = TableTop + RowHeight * row
            ' CellBottom equals CellTop so each line is horizontal, spanning MarginLeft to
            ' MarginLeft + PrintHeight.
            CellBottom = CellTop

            canvas.drawline(AppState.HairlinePen, CellLeft, CellTop, CellRight, CellBottom)
        Next


        ReDim ColumnWidths(11)

        ReDim headers(11)

        ' Slot 1 is a starting x, not a width; caption i sits in a cell of width ColumnWidths(i +
        ' 1), so slot 0 is left unused.
        ColumnWidths(1) = MarginLeft
        headers(1) = "No"

        ColumnWidths(2) = 8.5
        headers(2) = "ﾌｧｲﾙ名"

        ColumnWidths(3) = 22.5
        headers(3) = "物　件　名　称"

        ColumnWidths(4) = 50
        headers(4) = "区分名称"


        ColumnWidths(5) = 32
        headers(5) = "No"


        ColumnWidths(6) = 8.5
        headers(6) = "材　質"

        ColumnWidths(7) = 23
        headers(7) = "部材サイズ"

        ColumnWidths(8) = 55
        headers(8) = "製　品"

        ColumnWidths(9) = 18
        headers(9) = "歩留"

        ColumnWidths(10) = 11
        headers(10) = "材　料"

        ColumnWidths(11) = 18
        headers(11) = "備 考"


        Dim textRight As Single
        Dim lineX As Single

        lineX = ColumnWidths(1)
        textRight = ColumnWidths(1)


        Dim textTop As Single = TableTop + 0.95

        ' Divider k sits at MarginLeft plus slots 2 through k+1, e.g. k = 1 gives MarginLeft +
        ' 8.5; from k = 10 on, lineX stays at MarginLeft + 246.5.
        For columnIndex As Integer = 1 To 12 '単位ごとに
            If columnIndex < 11 Then
                lineX = lineX + ColumnWidths(columnIndex + 1)
            End If

            ' The divider between captions 3 and 4 is drawn only in "両方印刷" mode; otherwise the two
            ' cells form one 82-wide cell.
            If columnIndex = 3 And PrintMode <> "両方印刷" Then
                '↓物件名 をキャンセル
            Else
                canvas.drawline(AppState.HairlinePen, lineX, TableTop, lineX, TableTop + AppState.Measure13)
            End If
        Next


        For columnIndex As Integer = 1 To 11
            If columnIndex < 11 Then
                textRight = textRight + ColumnWidths(columnIndex + 1)
            End If

            Select Case columnIndex
                Case 1, 2, 5, 6, 7, 8, 9, 10

                    CellText = headers(columnIndex)
                    TextWidth = canvas.MeasureString(CellText, AppState.SmallBodyFont).Width
                    ' Centres the caption in its cell: the cell's right edge, minus half the cell
                    ' width, minus half the text width.
                    CellLeft = textRight - ColumnWidths(columnIndex + 1) / 2 - TextWidth / 2

                    canvas.DrawString(CellText, AppState.SmallBodyFont, Brushes.Black, CellLeft, textTop)


                Case 3, 4
                    Select Case PrintMode
                        Case "両方印刷"
                            CellText = headers(columnIndex)
                            TextWidth = canvas.MeasureString(CellText, AppState.SmallBodyFont).Width
                            CellLeft = textRight - ColumnWidths(columnIndex + 1) / 2 - TextWidth / 2

                            canvas.DrawString(CellText, AppState.SmallBodyFont, Brushes.Black, CellLeft, textTop)

                        ' Any PrintMode not listed in these cases leaves the cells for captions 3
                        ' and 4 without text.
                        Case "両方（）", "物件名のみ", "区分名のみ"
                            ' Index 3 draws nothing in these modes; at index 4 one title is
                            ' centred across ColumnWidths(4) + ColumnWidths(5) = 50 + 32, ending
                            ' at textRight.
                            If columnIndex = 4 Then
                                Select Case PrintMode
                                    Case "両方（）"
                                        CellText = "物　件　名　称 (区分名称)"
                                    Case "物件名のみ"
                                        CellText = "物　　件　　名　　称"
                                    Case "区分名のみ"
                                        CellText = "区　　分　　名　　称"
                                End Select

                                TextWidth = canvas.MeasureString(CellText, AppState.SmallBodyFont).Width
                                CellLeft = textRight - (ColumnWidths(4) + ColumnWidths(5)) / 2 - TextWidth / 2

                                canvas.DrawString(CellText, AppState.SmallBodyFont, Brushes.Black, CellLeft, textTop)

                                AppState.CurrentProjectName = AppState.CurrentProjectName

                            End If
                    End Select
                Case 11
                    CellText = headers(columnIndex)
                    TextWidth = canvas.MeasureString(CellText, AppState.SmallBodyFont).Width
                    ' textRight is not advanced at index 11, so this caption is centred between
                    ' MarginLeft + 246.5 and the right edge MarginLeft + PrintHeight.
                    CellLeft = (MarginLeft + PrintHeight) - ((MarginLeft + PrintHeight) - textRight) / 2 - TextWidth / 2

                    canvas.DrawString(CellText, AppState.SmallBodyFont, Brushes.Black, CellLeft, textTop)

            End Select

            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next

        RowPrinter.DrawPrintSideMarks(canvas, HeaderLabel)

        AppState.CurrentProjectName = AppState.CurrentProjectName

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub


    Dim CellRight As Single
    Dim CellBottom As Single


    ''' <summary>
    ''' Filled by DrawTable with indices 1 to 11.
    ''' </summary>
    Dim ColumnWidths() As Single
End Class
