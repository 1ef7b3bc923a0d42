' DrawLabel draws the header block of a printed page onto a late-bound drawing target. It draws a
' three-row frame split into four column blocks, fills it with labels and with values read from
' AppState and the form's own members, and puts a centred title above the frame. It can also draw
' the search text with a box around it, and it writes a process line under the frame. The frame
' geometry is kept in the class's shared fields. Before each call to RowPrinter.DrawCornerMarks,
' its box is staged in AppState.Measure10 to Measure14. The method returns with the target still
' translated.
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class ReportForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' _secondWidth is one of the four fixed block widths that DrawLabel sets. _gapY holds the
    ''' height of the last title string it measured, so that string can sit just above the frame.
    ''' </summary>
    Private _secondWidth, _gapY, _lengthColumnWidth As Single


    '印刷に関する宣言
    Private Sub DrawLabel(ByVal target As System.Object)
        'ヘッダ：
        _pitch = FooterMargin 'X
        _cellWidth = 35
        _secondWidth = 35
        _columnWidth = 33
        _firstGap = 45
        'ﾌｯﾀ：
        _leftMargin = FooterMargin 'X
        _baseY = AppState.Measure03
        _bottomMargin = _leftMargin + _baseY
        ' For example, with _baseY = 270, _rowGap = 270 - 148 = 122. The block edges then lie at
        ' _leftMargin + 122, + 157, + 192 and + 225. The last block, 45 wide, runs to the right
        ' edge _bottomMargin.
        _rowGap = _baseY - _cellWidth - _secondWidth - _columnWidth - _firstGap
        '真ん中線X：
        _centerX = _leftMargin + _baseY / 2
        AppState.CurrentProjectName = AppState.CurrentProjectName
        '枠線を描く
        AppState.Measure10 = _leftMargin
        ' The outer frame is _baseY wide and three LineHeights tall, starting at (_leftMargin,
        ' TopMargin). These values are written to shared state because DrawCornerMarks takes only
        ' the target. They are overwritten later for the search-text box.
        AppState.Measure11 = TopMargin
        AppState.Measure12 = _baseY
        AppState.Measure13 = LineHeight * 3
        AppState.Measure14 = 1.5
        RowPrinter.DrawCornerMarks(target)
        AppState.Measure21 = AppState.Measure11 + AppState.Measure13

        ' Only passes 1 and 2 draw. They give the two horizontal rules at TopMargin + LineHeight
        ' and + 2*LineHeight that split the frame into three rows. Pass 3 draws nothing.
        For ix1 As Integer = 1 To 3
            Select Case ix1
                Case 1, 2
                    Dim y1 As Single = TopMargin + LineHeight * ix1
                    target.DrawLine(AppState.HairlinePen, _leftMargin, y1, _bottomMargin, y1)
            End Select
        Next

        'デザイン
        _firstColumnX = _leftMargin + _rowGap '縦線x
        ' _cellX is the left edge of the right-hand block, at _firstColumnX + 103. _cellY and
        ' _fifthColumnEdge split the middle block at + 35 and + 70.
        _cellX = _leftMargin + _rowGap + _cellWidth + _secondWidth + _columnWidth '縦線x
        _cellY = _firstColumnX + _cellWidth '図面文字x
        _fifthColumnEdge = _firstColumnX + _cellWidth + _secondWidth '図面文字x
        _rowTopY = TopMargin + LineHeight '区分文字y
        _padding = TopMargin + LineHeight * 2
        ' The rules at _firstColumnX and _cellX run the full frame height. The rule at _cellY
        ' starts at _padding, so it only splits row 3. The rule at _fifthColumnEdge starts at
        ' _rowTopY, so it splits rows 2 and 3.
        target.DrawLine(AppState.HairlinePen, _firstColumnX, TopMargin, _firstColumnX, TopMargin + AppState.Measure13)
        target.DrawLine(AppState.HairlinePen, _cellX, TopMargin, _cellX, TopMargin + AppState.Measure13)
        target.DrawLine(AppState.HairlinePen, _cellY, _padding, _cellY, TopMargin + AppState.Measure13)
        target.DrawLine(AppState.HairlinePen, _fifthColumnEdge, _rowTopY, _fifthColumnEdge, TopMargin + AppState.Measure13)

        _currentText = "物件名称："
        _currentX = _leftMargin + _labelOffset
        Offset = TopMargin + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        _currentText = "区分名称："
        _currentX = _leftMargin + _labelOffset
        Offset = TopMargin + LineHeight + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        ' The width of "区分名称：" sets the x for both the Designer value (row 1) and the Checker
        ' value (row 2), so the two values line up in one column.
        _measuredWidth = target.MeasureString(_currentText, AppState.SmallBodyFont).Width
        _currentText = AppState.Designer
        _currentX = _leftMargin + _measuredWidth + _labelOffset
        Offset = TopMargin + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        _currentText = AppState.Checker
        _currentX = _leftMargin + _measuredWidth + _labelOffset
        Offset = TopMargin + LineHeight + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        Select Case AppState.Name03
            Case "一般様式"
                _currentText = "　　　　："
                _currentX = _leftMargin + _labelOffset
                Offset = TopMargin + LineHeight * 2 + BottomMargin2
                target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)
            Case "ＱＦ様式"
                ' The width of the "頭マーク：" label decides how much room is left in the left block:
                ' maxWidth = _rowGap - markWidth - 3.
                Dim markWidth As Single = target.MeasureString("頭マーク：", AppState.SmallBodyFont).Width

                _currentText = "頭マーク："
                _currentX = _leftMargin + _labelOffset
                Offset = TopMargin + LineHeight * 2 + BottomMargin2
                target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

                _currentText = AppState.Text17
                _measuredWidth = target.MeasureString(_currentText, AppState.SmallBodyFont).Width
                Dim maxWidth As Single = _rowGap - markWidth - 3
                '幅に合わせて切り落とし
                Dim output1 As String = ""
                Dim tic1 As String = ""
                ' If Text17 is too wide, the loop walks its prefixes from longest to shortest. It
                ' keeps the longest prefix that fits and also ends with ">". For example, "A>B>C"
                ' that is too wide gives "A>B>" on row 3 and "C" on a fourth row below the frame.
                ' If no prefix qualifies, both parts stay empty and nothing shows. When the text
                ' fits, tic1 stays empty.
                If _measuredWidth > maxWidth Then
                    For ic1 As Integer = Len(AppState.Text17) To 1 Step -1
                        Dim s1 As String = AppState.Text17.Substring(0, ic1)
                        _measuredWidth = target.MeasureString(s1, AppState.SmallBodyFont).Width
                        Dim s2 As String = AppState.Text17.Substring(ic1 - 1, 1)
                        If _measuredWidth <= maxWidth And s2 = ">" Then
                            output1 = s1
                            Dim lenth As Short = s1.Length
                            tic1 = AppState.Text17.Substring(lenth)
                            Exit For
                        End If
                    Next
                Else
                    output1 = AppState.Text17
                End If

                _measuredWidth = target.MeasureString("頭マーク：", AppState.SmallBodyFont).Width
                _currentText = output1
                _currentX = _leftMargin + _measuredWidth + _labelOffset
                Offset = TopMargin + LineHeight * 2 + BottomMargin2
                target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

                _currentText = tic1
                _currentX = _leftMargin + _measuredWidth + _labelOffset
                Offset = TopMargin + LineHeight * 3 + BottomMargin2
                target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

                AppState.CurrentProjectName = AppState.CurrentProjectName
        End Select

        _currentText = "部材名称："
        _currentX = _firstColumnX + _labelOffset
        Offset = TopMargin + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        _currentText = "歩留基準："
        _currentX = _firstColumnX + _labelOffset
        Offset = TopMargin + LineHeight * 2 + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        _measuredWidth = target.MeasureString(_currentText, AppState.SmallBodyFont).Width

        _currentText = AppState.Path14
        _currentX = _firstColumnX + _measuredWidth + _labelOffset
        Offset = TopMargin + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        ' A file name narrower than 43 units is written in row 2 of the middle block. A wider one
        ' is written one LineHeight above the frame, starting at the left margin.
        _currentText = AppState.Option07
        _measuredWidth = target.MeasureString(_currentText, AppState.SmallBodyFont).Width
        If _measuredWidth < 43 Then
            _currentText = "ﾌｧｲﾙ名称："
            _currentX = _firstColumnX + _labelOffset
            Offset = TopMargin + LineHeight + BottomMargin2
            target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

            _measuredWidth = target.MeasureString(_currentText, AppState.SmallBodyFont).Width

            _currentText = AppState.Option07
            _currentX = _firstColumnX + _measuredWidth + _labelOffset
            Offset = TopMargin + LineHeight + BottomMargin2
            target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)
        Else
            Offset = TopMargin - LineHeight + BottomMargin2

            _currentText = "ﾌｧｲﾙ名称："
            _currentX = _leftMargin + _labelOffset
            target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

            _measuredWidth = target.MeasureString(_currentText, AppState.SmallBodyFont).Width

            _currentText = AppState.Option07
            _currentX = _leftMargin + _labelOffset + _measuredWidth
            target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)
        End If

        _currentText = FooterY.ToString & "%"
        ' In both branches above, _measuredWidth ends as the width of "ﾌｧｲﾙ名称：". That width, not
        ' the width of "歩留基準：", places the FooterY percentage on row 3.
        _currentX = _firstColumnX + _measuredWidth + _labelOffset
        Offset = TopMargin + LineHeight * 2 + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        _currentText = "材料余長："
        _currentX = _cellY + _labelOffset
        Offset = TopMargin + LineHeight * 2 + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        _currentText = "切 断 代："
        _currentX = _fifthColumnEdge + _labelOffset
        Offset = TopMargin + LineHeight * 2 + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        _currentText = "にぎり代："
        _currentX = _fifthColumnEdge + _labelOffset
        Offset = TopMargin + LineHeight * 1 + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        _measuredWidth = target.MeasureString(_currentText, AppState.SmallBodyFont).Width

        _currentText = HeaderY.ToString & "mm"
        _currentX = _cellY + _measuredWidth + _labelOffset
        Offset = TopMargin + LineHeight * 2 + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        _currentText = HeaderX.ToString
        ' A value with no decimal point gets ".0" added, so 3 prints as "@3.0" and 2.5 prints as
        ' "@2.5".
        Dim tic2 As Integer = _currentText.IndexOf(".")
        If tic2 = -1 Then
            _currentText = _currentText + ".0"
        End If
        _currentText = "@" & _currentText
        _currentX = _fifthColumnEdge + _measuredWidth + _labelOffset
        Offset = TopMargin + LineHeight * 2 + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        '
        _currentText = FooterX & "mm"
        _currentX = _fifthColumnEdge + _measuredWidth + _labelOffset
        Offset = TopMargin + LineHeight + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)


        '下部
        _currentText = FormTitle
        ' FormTitle is right-aligned against the _cellX rule on row 1: x = _cellX - width -
        ' _labelOffset.
        _measuredWidth = target.MeasureString(_currentText, AppState.SmallBodyFont).Width
        _currentText = FormTitle
        _currentX = _cellX - _measuredWidth - _labelOffset
        Offset = TopMargin + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        _currentText = "単位重量："
        _currentX = _cellX + _labelOffset
        Offset = TopMargin + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        _currentText = "作 成 日："
        _currentX = _cellX + _labelOffset
        Offset = TopMargin + LineHeight + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        _currentText = "作成時間："
        _currentX = _cellX + _labelOffset
        Offset = TopMargin + LineHeight * 2 + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        ' The width of "作成時間：" sets the x for all three values in the right-hand block (unit
        ' weight, date and time).
        _measuredWidth = target.MeasureString(_currentText, AppState.SmallBodyFont).Width

        _currentText = FormScale.ToString & "kg/m"
        _currentX = _cellX + _measuredWidth + _labelOffset
        Offset = TopMargin + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        '
        Dim dt As DateTime = System.DateTime.Now
        Dim dtnow As String = dt.ToString

        Dim str2(2) As String
        ' The current date-time string is split on spaces. Piece 0 is printed as the date on row 2
        ' and piece 1 as the time on row 3. This relies on the current culture's format having its
        ' date and time separated by a space.
        str2 = Split(dtnow, " ") : Dim TODAY45 As String = str2(0) : Dim TIME1 As String = str2(1)

        _currentText = TODAY45
        _currentX = _cellX + _measuredWidth + _labelOffset
        Offset = TopMargin + LineHeight + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        _currentText = TIME1
        _currentX = _cellX + _measuredWidth + _labelOffset
        Offset = TopMargin + LineHeight * 2 + BottomMargin2
        target.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, Offset)

        _currentText = FirstNote
        _measuredWidth = target.MeasureString(_currentText, AppState.TitleFont).Width
        _gapY = target.MeasureString(_currentText, AppState.TitleFont).Height
        ' FirstNote is centred on _centerX, the middle of the frame width. Its bottom sits 1 unit
        ' above TopMargin.
        _currentX = _centerX - _measuredWidth / 2
        Offset = TopMargin - 1 - _gapY
        target.DrawString(_currentText, AppState.TitleFont, Brushes.Black, _currentX, Offset)

        If EnableCheckBox.Checked Then
            ' This runs only when the checkbox is ticked and the trimmed text is not empty. The
            ' text is centred 90 units right of the title and sits just above the frame.
            _currentText = Trim(SearchTextBox.Text)  '部材名称とおなじになる
            If _currentText <> "" Then
                _measuredWidth = target.MeasureString(_currentText, AppState.HeadingFont).Width
                _gapY = target.MeasureString(_currentText, AppState.HeadingFont).Height
                _currentX = _centerX + 90 - _measuredWidth / 2
                Offset = TopMargin - 1.5 - _gapY
                target.DrawString(_currentText, AppState.HeadingFont, Brushes.Black, _currentX, Offset)

                'ﾀｲﾄﾙ：-------------------------
                Dim ksc As Single = 0.2
                AppState.Measure10 = _currentX - ksc
                AppState.Measure11 = Offset - ksc
                AppState.Measure12 = _measuredWidth + ksc * 2
                AppState.Measure13 = _gapY + ksc * 2 - 0.5
                AppState.Measure14 = 0.8

                RowPrinter.DrawCornerMarks(target)
                '---------------
            End If
        End If

        ' The process line sits on a fourth row below the frame in TinyFont. _measuredWidth
        ' becomes its width so the extra segments can follow it.
        _currentText = "取合過程：" & AppState.Path12
        _currentX = _firstColumnX + _labelOffset
        Offset = TopMargin + LineHeight * 3 + BottomMargin2
        target.DrawString(_currentText, AppState.TinyFont, Brushes.Black, _currentX, Offset)
        _measuredWidth = target.MeasureString(_currentText, AppState.TinyFont).Width
        Dim MODE As String = "書かない"
        ' Only two values set MODE to "書く": the おまかせ automatic cases from the 材料計画 screen and from
        ' the 複合取合 screen. The combined cases with a 手動 or 再編集 prefix, and any unlisted value,
        ' leave it as "書かない".
        Select Case AppState.Path12
            Case "材料計画画面よりの自動取合い"
            Case "材料計画画面よりのおまかせ自動取合い" : MODE = "書く"
            Case "複合取合画面よりの自動取合い"
            Case "複合取合画面よりのおまかせ自動取合い" : MODE = "書く"
            Case "取合いの再編集"
            Case "手動取合い+複合取合画面よりの自動取合い"
            Case "取合いの再編集+複合取合画面よりの自動取合い"
            Case "手動取合い+複合取合画面よりのおまかせ自動取合い"
            Case "取合いの再編集+複合取合画面よりのおまかせ自動取合い"
        End Select


        If MODE = "書く" Then
            ' Each of the three segments starts where the previous one ended. Its x is the
            ' previous x plus the previous measured width, so they read as one continuous line.
            _currentText = "　（ おまかせﾋﾟｯﾁ → " & DetailSpacing.ToString
            _currentX = _currentX + _measuredWidth
            target.DrawString(_currentText, AppState.TinyFont, Brushes.Black, _currentX, Offset)
            _measuredWidth = target.MeasureString(_currentText, AppState.TinyFont).Width
            _currentText = "・おまかせ回数 → " & ColumnCount.ToString & "回"
            _currentX = _currentX + _measuredWidth
            target.DrawString(_currentText, AppState.TinyFont, Brushes.Black, _currentX, Offset)
            _measuredWidth = target.MeasureString(_currentText, AppState.TinyFont).Width
            _currentText = "・最良歩留基準 → " & ScaleFactor.ToString & " ）"
            _currentX = _currentX + _measuredWidth
            target.DrawString(_currentText, AppState.TinyFont, Brushes.Black, _currentX, Offset)
        End If

        ' These two strings are stored in fields. They are not drawn anywhere in this method.
        _headerText = AppState.Option07 & "    " & AppState.Designer & "(" & AppState.Checker & ")"
        _labelText = AppState.Path13 & "    " & FormTitle

        '左回りの定義
        _currentX = 21.8
        Offset = 35.5
        ' The string is drawn at the fixed point (21.8, 35.5). The default prepend order applies
        ' the rotation first, then the x scale, then the translation. So the text reads upward
        ' with its horizontal extent doubled. ResetTransform then clears all three.
        target.TranslateTransform(_currentX, Offset)
        target.ScaleTransform(2.0, 1.0)
        target.RotateTransform(270)
        target.DrawString(" よろずや 2019", AppState.MicroFont, Brushes.Black, 0, 0)
        target.ResetTransform()
        '
        target.TranslateTransform(AppState.Measure01 * -1, AppState.Measure02 * -1)
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub
End Class
