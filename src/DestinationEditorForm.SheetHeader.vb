' Draws the fixed header of the quotation and order request sheet through the late-bound graphics
' object g: a two-row header frame, the ruled frame for the detail rows with its column headings,
' then the blocks above it (era date, addressee, due date, delivery place, company lines, title),
' a vertical caption and, optionally, an item list in a rounded box. Every frame and position is
' derived from _blockLeft, _blockTop, _blockWidth and RowHeightMm, so moving or resizing the block
' moves the whole layout. Before each call to RowPrinter.DrawCornerMarks or DrawRoundedBorder,
' AppState.Measure10 to Measure14 are loaded with left, top, width, height and 1.5, so that order
' must be kept. Many scratch fields such as _cellText, _labelX, _cumulativeX and _rowWidth are
' reused from step to step, and each one is set again before it is read.
Imports System.Globalization

Partial Public Class DestinationEditorForm
    Inherits Form

    Private Sub DrawEstimateSheet(ByVal g As Object)

        ' Fixes the block origin and width that every later coordinate in this method is offset
        ' from.
        _blockLeft = ComputedWidth '左端の位置
        _blockWidth = ContentWidth '用紙幅(左右マージン含まず)
        _blockTop = ComputedHeight
        _blockOffset = 0
        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' The header frame holds two rows: the property and section names on the left, and the
        ' file name and creation time on the right.
        Dim headerRows As Short = 2

        '書き込み枠
        AppState.Measure10 = _blockLeft
        ' Frame for the header: left, width, top, a height of two rows and 1.5, all set before
        ' DrawCornerMarks is called.
        AppState.Measure12 = _blockWidth
        AppState.Measure11 = _blockTop
        AppState.Measure13 = headerRows * RowHeightMm
        AppState.Measure14 = 1.5
        RowPrinter.DrawCornerMarks(g)

        _drawX1 = _blockLeft
        ' Horizontal rule one row below the top, splitting the two header rows across the full
        ' width.
        _drawY1 = _blockTop + RowHeightMm
        _drawX2 = _blockLeft + _blockWidth
        _drawY2 = _drawY1
        g.drawline(AppState.HairlinePen, _drawX1, _drawY1, _drawX2, _drawY2)

        ' _balanceY is used as an x position here: a vertical divider 110 to the right of the left
        ' edge, spanning both header rows and splitting them into left and right halves.
        _balanceY = _blockLeft + 110
        _drawX1 = _balanceY
        _drawY1 = _blockTop
        _drawX2 = _balanceY
        _drawY2 = _blockTop + RowHeightMm * 2
        g.drawline(AppState.HairlinePen, _drawX1, _drawY1, _drawX2, _drawY2)
        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' In the header text, _rowHeight serves as a horizontal inset of 0.5 and _rowSpacing as a
        ' vertical inset of 1 from each cell's corner.
        _rowHeight = 0.5 : _rowSpacing = 1
        Dim propertyName$ = "" : Dim sectionName$ = ""
        ' Any option value other than these two leaves both names as the empty strings they were
        ' initialized to, so only the labels are printed.
        Select Case _propertyInfoOption
            Case Is = "物件情報を書く"
                propertyName = Trim(RemarksTextBox.Text)
                sectionName = Trim(DescriptionTextBox.Text)
            Case Is = "物件情報は書かない"
                propertyName = ""
                sectionName = ""
        End Select

        _cellText = "物件名称：" & propertyName
        _drawX1 = _blockLeft + _rowHeight : _drawY1 = _blockTop + _rowSpacing
        g.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _drawX1, _drawY1)
        _cellText = "区分名称：" & sectionName
        _drawX1 = _blockLeft + _rowHeight : _drawY1 = _blockTop + RowHeightMm + _rowSpacing
        g.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _drawX1, _drawY1)

        ' The file name goes into the right half, first row, starting just past the divider at
        ' _balanceY.
        _cellText = "ﾌｧｲﾙ名称：" & AppState.Option07
        _drawX1 = _balanceY + _rowHeight : _drawY1 = _blockTop + _rowSpacing
        g.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _drawX1, _drawY1)

        '作成日時
        _cellText = "作成日時：" & Date.Now.ToString
        _drawX1 = _balanceY + _rowHeight : _drawY1 = _blockTop + RowHeightMm + _rowSpacing
        g.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _drawX1, _drawY1)
        Dim datePart$, dateParts$(), nowText$, timePart$
        ' The creation text is split on spaces, so dateParts(1) exists only when the current
        ' culture's date-time format puts a space between date and time.
        nowText = Date.Now.ToString
        ReDim dateParts(2)
        dateParts = Split(nowText, " ", , CompareMethod.Binary)
        datePart = dateParts(0) : timePart = dateParts(1)

        '時刻を右端に揃えて書く
        _cellText = timePart
        _labelX = g.MeasureString(_cellText, AppState.FineFont).Width
        ' Measure10 plus Measure12 still hold _blockLeft plus _blockWidth from the header frame,
        ' so the time ends flush with the block's right edge, 10 above the second header row's
        ' text.
        Dim timeX As Single = AppState.Measure10 + AppState.Measure12 - _labelX
        g.DrawString(_cellText, AppState.FineFont, Brushes.Black, timeX, _drawY1 - 10)

        '明細行の枠
        RowsPerPage = CShort(RowsPerPageValue)
        ColumnCount = 1
        ' The detail frame starts three rows below the block top: two header rows plus one gap
        ' row, with ColumnCount serving as that gap count in the height formula below.
        _insuranceX = _blockTop + (headerRows + 1) * RowHeightMm
        ' Example: with 40 rows per page the frame is (40 - 2 - 1) = 37 rows high.
        _insuranceY = (RowsPerPage - headerRows - ColumnCount) * RowHeightMm
        AppState.Measure10 = _blockLeft
        AppState.Measure11 = _insuranceX
        AppState.Measure12 = _blockWidth
        AppState.Measure13 = _insuranceY
        AppState.Measure14 = 1.5
        RowPrinter.DrawCornerMarks(g)
        AppState.CurrentProjectName = AppState.CurrentProjectName

        _drawX1 = _blockLeft
        _drawX2 = _blockLeft + _blockWidth
        Dim bodyRows As Short = RowsPerPage - headerRows
        AppState.CurrentProjectName = AppState.CurrentProjectName
        For lineIndex As Integer = 1 To bodyRows - 2
            _drawY1 = _insuranceX + RowHeightMm * lineIndex
            _drawY2 = _drawY1
            g.drawline(AppState.HairlinePen, _drawX1, _drawY1, _drawX2, _drawY2)
        Next lineIndex
        _pageStartHint = bodyRows - 3

        '欄見出しを書く
        ReDim _columnWidths(10)
        ReDim _columnNames(10)
        ' Entry 1 holds the starting x rather than a width; each heading col is centred in the
        ' width stored at col + 1, and heading 10 takes whatever space is left.
        _columnWidths(1) = _blockLeft : _columnNames(1) = "No"
        _columnWidths(2) = 8.5 : _columnNames(2) = "マーク"
        _columnWidths(3) = 23 : _columnNames(3) = "部 材 サ イ ズ"
        _columnWidths(4) = 50 : _columnNames(4) = "長 さ"
        _columnWidths(5) = 17 : _columnNames(5) = "本数"
        _columnWidths(6) = 10 : _columnNames(6) = "単重"
        _columnWidths(7) = 14 : _columnNames(7) = "重 量"
        _columnWidths(8) = 16 : _columnNames(8) = "材   質"
        _columnWidths(9) = 21 : _columnNames(9) = "単位"
        _columnWidths(10) = 10 : _columnNames(10) = "単価"

        _rowX = _columnWidths(1)
        _cumulativeX = _columnWidths(1)
        _rowWidth = _insuranceX + _rowSpacing
        ' The nine dividers fall at 8.5, 31.5, 81.5, 98.5, 108.5, 122.5, 138.5, 159.5 and 169.5
        ' from the left edge, the running sum of widths 2 to 10.
        For col As Integer = 1 To 10
            If col < 10 Then
                _rowX = _rowX + _columnWidths(col + 1)
                g.drawline(AppState.HairlinePen, _rowX, _insuranceX, _rowX, _insuranceX + _insuranceY)
            End If
            Select Case col
                Case 1 To 9
                    _cumulativeX = _cumulativeX + _columnWidths(col + 1)
                    _cellText = _columnNames(col)
                    _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
                    ' _cumulativeX is now the right edge of heading col's column, so subtracting
                    ' half that column's width and half the text width centres the text. For col 1
                    ' the centre is _blockLeft + 8.5 - 4.25.
                    _drawX1 = _cumulativeX - _columnWidths(col + 1) / 2 - _labelX / 2
                    g.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _drawX1, _rowWidth)
                Case 10
                    _cellText = _columnNames(col)
                    _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
                    ' The last heading is centred between the final divider at _blockLeft + 169.5
                    ' and the block's right edge.
                    _drawX1 = _blockLeft + _blockWidth - (_blockLeft + _blockWidth - _cumulativeX) / 2 - _labelX / 2
                    g.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _drawX1, _rowWidth)
            End Select
        Next col

        _elapsedSeconds = _insuranceX
        ' ValueText05 at the left and the print style at the right share one baseline, 2.5 above
        ' the detail frame.
        g.DrawString(AppState.ValueText05, AppState.TinyFont, Brushes.Black, _blockLeft, _insuranceX - 2.5)
        RowPrinter.DrawPrintSideMarks(g, _printPosition)

        '印刷様式を右端に書く
        _cellText = "印刷様式：" & FormStyle
        Dim styleWidth As Single = g.MeasureString(_cellText, AppState.TinyFont).Width
        Dim styleX As Single = _blockLeft + _blockWidth - styleWidth - 1
        g.DrawString(_cellText, AppState.TinyFont, Brushes.Black, styleX, _insuranceX - 2.5)

        '和暦の日付を書く
        Dim jpCalendar As New JapaneseCalendar()
        Dim jpCulture As New CultureInfo("ja-JP")
        jpCulture.DateTimeFormat.Calendar = jpCalendar
        Dim today As Date = Date.Now
        ' The ggyy pattern with a JapaneseCalendar attached to ja-JP gives the era name and the
        ' year within that era, not the Gregorian year.
        _cellText = today.ToString("ggyy年MM月dd日", jpCulture)
        _labelX = g.MeasureString(_cellText, AppState.BodyFont).Width
        _cumulativeX = _blockLeft + _blockWidth - _labelX - 8
        _rowWidth = _blockTop - 80
        g.DrawString(_cellText, AppState.BodyFont, Brushes.Black, _cumulativeX, _rowWidth)

        '宛先を書く
        Dim ownerCode$ = Trim(CodeTextBox.Text)
        Dim ownerName$ = Trim(OwnerTextBox.Text)
        Dim baseY As Single = _blockTop - 65
        ' With no addressee code, only a blank 65-wide line is drawn for writing the name by hand.
        If ownerCode = "" Then
            g.drawline(AppState.HairlinePen, _blockLeft, baseY, _blockLeft + 65, baseY)
        Else
            _cellText = ownerCode
            _labelX = g.MeasureString(_cellText, AppState.LargeFont).Width
            AppState.CurrentProjectName = AppState.CurrentProjectName
            ' Codes up to 75 wide are printed in LargeFont and wider ones fall back to BodyFont;
            ' both branches otherwise use the same layout.
            If _labelX <= 75.0# Then

                _cumulativeX = _blockLeft + _rowHeight
                _rowWidth = baseY - 6
                g.DrawString(_cellText, AppState.LargeFont, Brushes.Black, _cumulativeX, _rowWidth)
                _labelX = g.MeasureString(_cellText, AppState.LargeFont).Width
                Dim nameWidth As Single = _labelX
                Dim nameRight As Single = _cumulativeX + _labelX
                If ownerName = "" Then
                Else
                    _cellText = ownerName & "様"
                    _labelX = g.MeasureString(_cellText, AppState.LargeFont).Width
                    ' The name with its honorific is right-aligned to the end of the code and
                    ' drawn below the underline, and the underline spans only the code's width.
                    _cumulativeX = nameRight - _labelX
                    _rowWidth = baseY + 1.5
                    g.DrawString(_cellText, AppState.LargeFont, Brushes.Black, _cumulativeX, _rowWidth)
                End If
                g.drawline(AppState.HairlinePen, _blockLeft, baseY, _blockLeft + nameWidth, baseY)
                AppState.CurrentProjectName = AppState.CurrentProjectName

            Else

                _cumulativeX = _blockLeft + _rowHeight
                _rowWidth = baseY - 5.0
                g.DrawString(_cellText, AppState.BodyFont, Brushes.Black, _cumulativeX, _rowWidth)
                _labelX = g.MeasureString(_cellText, AppState.BodyFont).Width
                Dim nameWidth2 As Single = _labelX
                Dim nameRight2 As Single = _cumulativeX + _labelX
                If ownerName = "" Then
                Else
                    _cellText = ownerName & "様"
                    _labelX = g.MeasureString(_cellText, AppState.BodyFont).Width
                    _cumulativeX = nameRight2 - _labelX
                    _rowWidth = baseY + 1.0
                    g.DrawString(_cellText, AppState.BodyFont, Brushes.Black, _cumulativeX, _rowWidth)
                End If
                g.drawline(AppState.HairlinePen, _blockLeft, baseY, _blockLeft + nameWidth2, baseY)
                AppState.CurrentProjectName = AppState.CurrentProjectName

            End If
        End If

        '希望納期を書く
        baseY = _blockTop - 10.5
        ' An empty due date prints blank month and day slots to be filled in by hand.
        If CommentTextBox.Text = "" Then
            _cellText = "希望納期：" & "　　月　　日"
            _cumulativeX = _blockLeft : _rowWidth = baseY - 4.5
            g.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _cumulativeX, _rowWidth)
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Else
            _cellText = "希望納期：" & Trim(CommentTextBox.Text)
            _cumulativeX = _blockLeft : _rowWidth = baseY - 4.5
            g.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _cumulativeX, _rowWidth)
            AppState.CurrentProjectName = AppState.CurrentProjectName
        End If

        '下線を引く
        _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
        Dim dueWidth As Single = _labelX
        g.drawline(AppState.HairlinePen, _blockLeft, baseY, _blockLeft + dueWidth, baseY)

        '持込み先の記入
        _cumulativeX = _blockLeft : _rowWidth = baseY + 1.0
        If StatusTextBox.Text = "" Then
            _cellText = "持込み先："
            g.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _cumulativeX, _rowWidth)
        Else
            _cellText = "持込み先："
            _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
            _cellText = _cellText & Trim(StatusTextBox.Text) & "     " & Trim(TotalTextBox.Text)
            g.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _cumulativeX, _rowWidth)

            '改行して続きを記入
            _cumulativeX = _blockLeft + _labelX : _rowWidth = baseY + 6.0
            _cellText = Trim(PriceTextBox.Text) & "     " & Trim(QuantityTextBox.Text)
            g.DrawString(_cellText, AppState.CaptionFont, Brushes.Black, _cumulativeX, _rowWidth)
        End If

        '会社情報の各項目の文字幅を求める
        Dim titleX(4) As Single
        _cellText = _companyAddress
        _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
        ' Each titleX is the centre at which that text would end exactly at the block's right
        ' edge.
        titleX(1) = _blockLeft + _blockWidth - _labelX / 2

        _cellText = _companyName
        _labelX = g.MeasureString(_cellText, AppState.SubtitleFont).Width
        titleX(2) = _blockLeft + _blockWidth - _labelX / 2

        _cellText = BasicCondition3
        _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
        titleX(3) = _blockLeft + _blockWidth - _labelX / 2

        _cellText = BasicCondition4
        _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
        titleX(4) = _blockLeft + _blockWidth - _labelX / 2

        ' The smallest centre belongs to the widest text. All four lines share it, so the widest
        ' ends 2 short of the right edge; the start value of 300 caps the centre. Example: right
        ' edge 190 and widths 60 and 40 give centres 160 and 170, so all lines are centred on 158.
        Dim minX As Single = 300
        For k As Integer = 1 To 4
            If minX > titleX(k) Then
                minX = titleX(k)
            End If
        Next k
        minX = minX - 2.0

        '最小幅の中央位置に書く
        _rowWidth = _blockTop - 59
        _cellText = _companyAddress
        _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
        _cumulativeX = minX - _labelX / 2
        g.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _cumulativeX, _rowWidth)

        _rowWidth = _blockTop - 53
        _cellText = _companyName
        _labelX = g.MeasureString(_cellText, AppState.SubtitleFont).Width
        _cumulativeX = minX - _labelX / 2
        g.DrawString(_cellText, AppState.SubtitleFont, Brushes.Black, _cumulativeX, _rowWidth)

        _rowWidth = _blockTop - 46
        _cellText = BasicCondition3
        _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
        _cumulativeX = minX - _labelX / 2
        g.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _cumulativeX, _rowWidth)

        _rowWidth = _blockTop - 41
        _cellText = BasicCondition4
        _labelX = g.MeasureString(_cellText, AppState.SmallBodyFont).Width
        _cumulativeX = minX - _labelX / 2
        g.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _cumulativeX, _rowWidth)

        'タイトルを中央に書く
        _rowWidth = _blockTop - 31
        _cellText = "見積り・注文 依頼書"
        _labelX = g.MeasureString(_cellText, AppState.HeadingFont).Width
        ' The title is centred across the full block width, 31 above the header frame.
        _cumulativeX = _blockLeft + _blockWidth / 2 - _labelX / 2
        g.DrawString(_cellText, AppState.HeadingFont, Brushes.Black, _cumulativeX, _rowWidth)

        '縦書きで名称を書く
        _drawX1 = _blockLeft - 3
        _drawY1 = _blockTop + RowHeightMm * 2 + 0.3
        ' The translate, horizontal stretch and 270-degree rotation together make the caption read
        ' bottom to top, just left of the detail frame.
        g.TranslateTransform(_drawX1, _drawY1)
        g.ScaleTransform(2.0, 1.0)
        g.RotateTransform(270)
        g.DrawString(" よろずや 2019", AppState.MicroFont, Brushes.Black, 0, 0)
        ' ResetTransform clears every transform, so the shift by negative Measure01 and Measure02
        ' is applied afterward, and the item list is drawn in that shifted space.
        g.ResetTransform()
        g.TranslateTransform(AppState.Measure01 * -1, AppState.Measure02 * -1)

        '品名一覧を書く
        If BasicCondition19 = "使用する" Then
            Dim itemFont As Font = AppState.FineFont
            ' Size values other than those listed keep FineFont.
            Select Case BasicCondition16
                Case Is = "7"
                    itemFont = AppState.FineFont
                Case Is = "8"
                    itemFont = AppState.CaptionFont
                Case Is = "9"
                    itemFont = AppState.NoteFont
                Case Is = "11"
                    itemFont = AppState.SmallBodyFont
                Case Is = "12"
                    itemFont = AppState.BodyFont
                Case Is = "14"
                    itemFont = AppState.LargeFont
            End Select

            '改行幅を求める
            Dim lineHeight As Single = g.MeasureString("22", itemFont).height
            ' The line pitch is the measured height of "22" in the chosen font plus the extra gap
            ' in BasicValue15.
            Dim lineStep As Single = lineHeight + BasicValue15

            'データ行数を求める
            Dim itemLines As String() = SearchBox.Lines
            ' When SearchBox has no text, Lines is empty, the loop is skipped and maxWidth stays
            ' 0.
            Dim lastLine As Integer = itemLines.GetUpperBound(0)
            _cumulativeX = BasicValue13
            Dim maxWidth As Single = 0
            For row As Integer = 0 To lastLine
                Dim itemText As String = Trim(itemLines(row))
                _rowWidth = BasicValue14 + lineStep * row
                _cellText = itemText
                _labelX = g.MeasureString(_cellText, itemFont).Width
                g.DrawString(_cellText, itemFont, Brushes.Black, _cumulativeX, _rowWidth)
                If maxWidth < _labelX Then
                    maxWidth = _labelX
                End If
            Next row

            If BasicCondition17 = "作図する" Then
                '線幅を指定
                Dim borderPen As Pen = AppState.HairlinePen
                Select Case BasicCondition18
                    Case Is = "0.1"
                        borderPen = AppState.HairlinePen
                    Case Is = "0.2"
                        borderPen = AppState.ThinPen
                    Case Is = "0.5"
                        borderPen = AppState.MediumPen
                End Select
                AppState.CurrentProjectName = AppState.CurrentProjectName

                '枠の位置と大きさを求める
                Dim padX As Single = 1
                Dim padY As Single = 1
                ' The box starts 1 left of and 1 above the list, is maxWidth + 1 wide, and is one
                ' pitch high per line plus 1.5. For example, 3 lines at a pitch of 5 give a height
                ' of 16.5.
                AppState.Measure10 = _cumulativeX - padX
                AppState.Measure11 = BasicValue14 - padY
                AppState.Measure12 = maxWidth + padX
                AppState.Measure13 = lineStep * (lastLine + 1) + padY * 1.5
                AppState.Measure14 = 1.5
                DrawRoundedBorder(g, borderPen)
            End If

        End If

    End Sub

End Class
