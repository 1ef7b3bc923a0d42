' Windows Forms handlers that turn option choices into shared string flags, check text and numeric
' entries, rebuild the displayed item list, and draw a ruled table frame. Radio buttons write
' fixed Japanese strings into fields such as BasicCondition6, _printPosition, FormStyle and
' _sortOrder. Company text boxes are limited by Shift_JIS byte count, and number boxes by a range
' checked when Enter is pressed; a rejected entry puts the previous value back in the box. The
' parts-order handlers copy CuttingData.fes into feu, call RowPrinter.BuildSummaryRows, then copy
' feu back into _items, passing the count through AppState.Limit. DrawEstimateSheet2 draws a
' 48-row frame with column labels onto a late-bound graphics target.
Partial Public Class DestinationEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Block geometry is reloaded from ComputedWidth, ContentWidth, ComputedHeight and zero at the
    ''' start of every DrawEstimateSheet2 call. The _draw fields are scratch coordinates reused for
    ''' each line and label drawn there.
    ''' </summary>
    Private _blockLeft As Single
    Private _blockWidth As Single
    Private _blockTop As Single
    Private _blockOffset As Single
    Private _drawX1 As Single
    Private _drawY1 As Single
    Private _drawX2 As Single
    Private _drawY2 As Single
    Private _cellText As String
    Private _labelX As Single
    ''' <summary>
    ''' DrawEstimateSheet2 reads elements 1 through 10 of both this array and _columnNames, so each
    ''' needs at least 11 elements before drawing.
    ''' </summary>
    Private _columnWidths() As Single '各項目の幅
    '                                                            アレーの番号０（ゼロ）は使用しません
    Private _columnNames() As String '項目名
    Private _rowX As Single
    Private _cumulativeX As Single
    Private _rowWidth As Single '文字列を描く時のＹ座標
    Private _rowSpacing As Single
    Private _elapsedSeconds As Single
    ''' <summary>
    ''' When a validator rejects text that is too long, the box is set back to one of these values;
    ''' _originalMail and _originalContact serve the mail and contact boxes.
    ''' </summary>
    Private _originalCompanyName As String
    Private _originalCompanyAddress As String
    Private _originalMail As String
    Private _originalContact As String
    ''' <summary>
    ''' HandleTabChanged sets these to "選択済" when tab 0 or tab 1 is selected, and nothing in this
    ''' file clears them.
    ''' </summary>
    Private _operatorName As String
    Private _departmentName As String
    Private _rowHeight, _balanceY, _insuranceX, _insuranceY As Single

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, and these handlers do not test Checked, so
    ''' each field holds whatever the last fired handler of its group wrote.
    ''' </summary>
    Private Sub SelectScreenAsIs(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonochromeRadio.CheckedChanged
        AppState.Text47 = "そのままの画面"
    End Sub
    Private Sub SelectReturnNow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorRadio.CheckedChanged
        AppState.Text47 = "直ちに戻る"
    End Sub
    Private Sub SetTargetToSupplier(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QualityHighRadio.CheckedChanged
        BasicCondition6 = "手配先"
    End Sub
    Private Sub SetTargetToDelivery(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QualityNormalRadio.CheckedChanged
        BasicCondition6 = "納入先"
    End Sub
    Private Sub SetTargetToTerms(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoRotateRadio.CheckedChanged
        BasicCondition6 = "諸条件"
    End Sub
    Private Sub SetTargetToDetails(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QualityDraftRadio.CheckedChanged
        BasicCondition6 = "手配明細"
    End Sub
    Private Sub SetPrintLeft(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarginCustomRadio.CheckedChanged
        _printPosition = "左に印刷"
    End Sub
    Private Sub SetPrintTop(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarginWideRadio.CheckedChanged
        _printPosition = "上に印刷"
    End Sub
    Private Sub SetPrintBoth(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarginNormalRadio.CheckedChanged
        _printPosition = "両方に印刷"
    End Sub
    Private Sub SetPrintNone(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarginNarrowRadio.CheckedChanged
        _printPosition = "印刷しない"
    End Sub
    ''' <summary>
    ''' FormStyle is set before CalculateLayout runs, and DrawEstimateSheet2 later prints the same
    ''' value after "印刷様式：".
    ''' </summary>
    Private Sub SelectBasicFormat(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaperLetterRadio.CheckedChanged
        FormStyle = "基本様式"
        CalculateLayout()
    End Sub
    Private Sub SelectKmFormat(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaperA4Radio.CheckedChanged
        FormStyle = "KM様式"
        CalculateLayout()
    End Sub
    Private Sub SetSortLongFirst(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LandscapeRadio.CheckedChanged
        _sortOrder = "長い順"
    End Sub
    Private Sub SetSortShortFirst(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortraitRadio.CheckedChanged
        _sortOrder = "短い順"
    End Sub
    Private Sub SetPropertyInfoOff(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondOptionRadio.CheckedChanged
        _propertyInfoOption = "物件情報は書かない"
    End Sub
    Private Sub SetPropertyInfoOn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstOptionRadio.CheckedChanged
        _propertyInfoOption = "物件情報を書く"
    End Sub
    Private Sub HandleAddressValidating(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseButton.Click
        Call ValidateAddress()
    End Sub
    ''' <summary>
    ''' Counts Shift_JIS bytes, where a half-width character takes 1 byte and a full-width one takes
    ''' 2, against a 60-byte limit. For example, 30 full-width characters make 60 bytes and are
    ''' stored trimmed in _companyAddress. Thirty-one make 62 bytes: a message reports 62, the box
    ''' returns to _originalCompanyAddress, and _companyAddress stays as it was. In both cases the
    ''' box colours are reset and focus moves to EditButton.
    ''' </summary>
    Private Sub ValidateAddress()
        Dim byteCount As Integer, inputText As String
        Dim maxBytes As String = CType(60, String)
        inputText = ""
        byteCount = 0
        inputText = Trim(CopiesBox.Text)
        byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(inputText)
        ' The limit is kept as a string and turned back into a Double here, so the comparison is
        ' numeric.
        If byteCount <= CType(maxBytes, Double) Then
            _companyAddress = Trim(CopiesBox.Text)
        Else
            Dim message As String = ""
            message += "会社住所は半角 " & maxBytes.ToString & " 文字以内です。" & vbCrLf & vbCrLf
            message += "現在入力されている文字数 " & byteCount.ToString & " 文字" & vbCrLf & vbCrLf
            MsgBox(message, vbOKOnly, "会社住所が長すぎる")
            CopiesBox.Text = _originalCompanyAddress
        End If
        ResetInputBackColors()
        EditButton.Focus()
    End Sub
    Private Sub ResetInputBackColors()
        CopiesBox.BackColor = Color.White
        ToPageBox.BackColor = Color.White
        FromPageBox.BackColor = Color.White
        SettingsPathTextBox.BackColor = Color.White
    End Sub
    Private Sub HandleCompanyNameValidating(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Call ValidateCompanyName()
    End Sub
    ''' <summary>
    ''' Uses the same byte rule as ValidateAddress with a 40-byte limit and stores the result in
    ''' _companyName. Twenty full-width characters pass; twenty-one (42 bytes) put
    ''' _originalCompanyName back in the box.
    ''' </summary>
    Private Sub ValidateCompanyName()
        Dim byteCount As Integer, inputText As String
        Dim maxBytes As String = CType(40, String)
        inputText = ""
        byteCount = 0
        inputText = Trim(ToPageBox.Text)
        byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(inputText)
        If byteCount <= CType(maxBytes, Double) Then
            _companyName = Trim(ToPageBox.Text)
        Else
            Dim message As String = ""
            message += "会社名は半角 " & maxBytes.ToString & " 文字以内です。" & vbCrLf & vbCrLf
            message += "現在入力されている文字数 " & byteCount.ToString & " 文字" & vbCrLf & vbCrLf
            MsgBox(message, vbOKOnly, "会社名が長すぎる")
            ToPageBox.Text = _originalCompanyName
        End If
        ResetInputBackColors()
        EditButton.Focus()
    End Sub
    Private Sub HandleContactValidating(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        Call ValidateContact()
    End Sub
    ''' <summary>
    ''' Uses the same byte rule with a 40-byte limit on FromPageBox and stores the trimmed text in
    ''' BasicCondition3; a rejected entry brings back _originalContact.
    ''' </summary>
    Private Sub ValidateContact()
        Dim byteCount As Integer, inputText As String
        Dim maxBytes As String = CType(40, String)
        inputText = ""
        byteCount = 0
        inputText = Trim(FromPageBox.Text)
        byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(inputText)
        If byteCount <= CType(maxBytes, Double) Then
            BasicCondition3 = Trim(FromPageBox.Text)
        Else
            Dim message As String = ""
            message += "会社連絡先は半角 " & maxBytes.ToString & " 文字以内です。" & vbCrLf & vbCrLf
            message += "現在入力されている文字数 " & byteCount.ToString & " 文字" & vbCrLf & vbCrLf
            MsgBox(message, vbOKOnly, "会社連絡先が長すぎる")
            FromPageBox.Text = _originalContact
        End If
        ResetInputBackColors()
        EditButton.Focus()
    End Sub
    Private Sub HandleMailValidating(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettingsButton.Click
        Call ValidateMail()
    End Sub
    ''' <summary>
    ''' Uses a 30-byte limit, so 31 half-width characters are rejected and SettingsPathTextBox
    ''' returns to _originalMail; accepted text goes to BasicCondition4.
    ''' </summary>
    Private Sub ValidateMail()
        Dim byteCount As Integer, inputText As String
        Dim maxBytes As String = CType(30, String)
        inputText = ""
        byteCount = 0
        inputText = Trim(SettingsPathTextBox.Text)
        byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(inputText)
        If byteCount <= CType(maxBytes, Double) Then
            BasicCondition4 = Trim(SettingsPathTextBox.Text)
        Else
            Dim message As String = ""
            message += "ﾒｰﾙ連絡先は半角 " & maxBytes.ToString & " 文字以内です。" & vbCrLf & vbCrLf
            message += "現在入力されている文字数 " & byteCount.ToString & " 文字" & vbCrLf & vbCrLf
            MsgBox(message, vbOKOnly, "ﾒｰﾙ連絡先が長すぎる")
            SettingsPathTextBox.Text = _originalMail
        End If
        ResetInputBackColors()
        EditButton.Focus()
    End Sub
    ''' <summary>
    ''' Only indexes 0 and 1 set a flag; selecting any other tab changes nothing.
    ''' </summary>
    Private Sub HandleTabChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles MainTabs.Selected
        Select Case MainTabs.SelectedIndex
            Case Is = 0
                _operatorName = "選択済"
            Case Is = 1
                _departmentName = "選択済"
        End Select
    End Sub
    ''' <summary>
    ''' target is late-bound, so at run time it must provide Graphics-style methods (drawline,
    ''' DrawString, MeasureString, transforms). The frame is RowsPerPage rows of RowHeightMm tall,
    ''' starting at y = 15. Labels go in the first text row and captions above the frame.
    ''' </summary>
    Private Sub DrawEstimateSheet2(ByVal target As Object)
        _blockLeft = ComputedWidth
        _blockWidth = ContentWidth
        _blockTop = ComputedHeight
        _blockOffset = 0
        RowsPerPage = 48
        Dim rowCount As Int16
        Dim topY As Single = 15
        Dim frameHeight As Single
        frameHeight = RowsPerPage * RowHeightMm '外形線までの高さ
        ' These shared values are set just before RowPrinter.DrawCornerMarks, so anything reading
        ' them during that call sees this frame's left, top, width and height, plus 1.5.
        AppState.Measure10 = _blockLeft
        AppState.Measure11 = topY
        AppState.Measure12 = _blockWidth
        AppState.Measure13 = frameHeight
        AppState.Measure14 = 1.5
        RowPrinter.DrawCornerMarks(target)
        _drawX1 = _blockLeft
        _drawX2 = _blockLeft + _blockWidth
        rowCount = RowsPerPage
        AppState.CurrentProjectName = AppState.CurrentProjectName
        ' Draws the 47 inner row lines. With RowHeightMm = 5 the first is at y = 20 and the last
        ' at 250, and the frame bottom is 15 + 240 = 255.
        For lineIndex As Integer = 1 To (RowsPerPage - 1)
            _drawY1 = topY + (RowHeightMm * lineIndex)
            _drawY2 = _drawY1
            target.drawline(AppState.HairlinePen, _drawX1, _drawY1, _drawX2, _drawY2)
        Next
        ' Two of the 48 rows are left out of _itemsPerPage, which gives 46.
        _itemsPerPage = (RowsPerPage - 2)
        ' Vertical line positions are running sums of widths that start from _columnWidths(1)
        ' alone, not from _blockLeft. With widths 20, 15 and 30 for elements 1 to 3, the first
        ' line is at 35 and the second at 65.
        _rowX = _columnWidths(1)
        _cumulativeX = _columnWidths(1)
        _rowWidth = topY + _rowSpacing '文字列を描く時のＹ座標
        For columnIndex As Integer = 1 To 10
            ' Column 10 draws no line, because the frame outline bounds its right side.
            If columnIndex < 10 Then
                _rowX = _rowX + _columnWidths(columnIndex + 1)
                target.drawline(AppState.HairlinePen, _rowX, topY, _rowX, (topY + frameHeight))
            End If
            Select Case columnIndex
                Case Is = 1, 2, 3, 4, 5, 6, 7, 8, 9
                    ' Label i is centred in the span that ends at the new running sum and is
                    ' _columnWidths(i + 1) wide. With sum 65, width 30 and label width 8, x = 65 −
                    ' 15 − 4 = 46.
                    _cumulativeX = _cumulativeX + _columnWidths(columnIndex + 1)
                    _cellText = _columnNames(columnIndex)
                    _labelX = target.MeasureString(_cellText, AppState.SmallBodyFont).Width
                    _drawX1 = _cumulativeX - (_columnWidths(columnIndex + 1) / 2) - (_labelX / 2)
                    target.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _drawX1, _rowWidth)
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                Case Is = 10
                    _cellText = _columnNames(columnIndex)
                    _labelX = target.MeasureString(_cellText, AppState.SmallBodyFont).Width
                    ' The last label is centred between the final running sum and the right edge.
                    ' With right edge 200, sum 180 and label width 6, x = 200 − 10 − 3 = 187.
                    _drawX1 = (_blockLeft + _blockWidth) - ((_blockLeft + _blockWidth) - _cumulativeX) / 2 - _labelX / 2
                    target.DrawString(_cellText, AppState.SmallBodyFont, Brushes.Black, _drawX1, _rowWidth)
            End Select
        Next columnIndex
        _elapsedSeconds = topY
        ' Both header captions sit 2.5 units above the frame top: ValueText05 at the left edge,
        ' and the style caption right-aligned 1 unit inside the right edge.
        target.DrawString(AppState.ValueText05, AppState.TinyFont, Brushes.Black, _blockLeft, (topY) - (2.5))
        RowPrinter.DrawPrintSideMarks(target, _printPosition)
        _cellText = "印刷様式：" & FormStyle
        Dim styleWidth As Single
        Dim styleX As Single
        styleWidth = target.MeasureString(_cellText, AppState.TinyFont).Width
        styleX = (_blockLeft + _blockWidth) - styleWidth - 1
        target.DrawString(_cellText, AppState.TinyFont, Brushes.Black, styleX, (topY) - (2.5))
        ' The anchor is 3 units left of the frame and two rows below its top.
        _drawX1 = (_blockLeft) - 3
        _drawY1 = (topY) + (RowHeightMm * 2) + 0.3
        target.TranslateTransform(_drawX1, _drawY1)
        ' The horizontal stretch and the 270-degree rotation make the small caption run vertically
        ' along the left margin.
        target.ScaleTransform(2.0, 1.0)
        target.RotateTransform(270)
        target.DrawString(" よろずや 2019", AppState.MicroFont, Brushes.Black, 0, 0)
        ' ResetTransform discards any transform target already had, and the following translate by
        ' −Measure01 and −Measure02 is the state left for any later drawing on target.
        target.ResetTransform()
        target.TranslateTransform((AppState.Measure01) * (-1), (AppState.Measure02) * (-1))
    End Sub
    ''' <summary>
    ''' Builds _items in input order straight from CuttingData.fes. It runs on every CheckedChanged
    ''' of DuplexShortEdgeRadio, uncheck included.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplexShortEdgeRadio.CheckedChanged
        BasicCondition12 = "入力順"
        Call ResetSummaryOptions()
        '   印刷データの入力順出力部分はここから始まります。
        _itemCount = AppState.PageCount 'この数字が部材の数を表します。
        ' An upper bound of _itemCount gives _itemCount + 1 elements, and element 0 stays unused.
        ' With PageCount 0 the loop is skipped and only element 0 exists.
        _items = New CuttingData.DetailRow(_itemCount) {}
        For itemIndex As Integer = 1 To _itemCount
            _items(itemIndex) = CuttingData.fes(itemIndex)
            _items(itemIndex).fki = "No"
            _items(itemIndex).fkj = "表示中"
        Next itemIndex
        _rowLimit = _itemCount
        ' ResetSummaryOptions has just set _autoApply to "行う", so the visibility options are
        ' applied here.
        If _autoApply = "行う" Then
            Call ApplyVisibilityOptions()
        End If
        MainGrid.Focus()
    End Sub
    ''' <summary>
    ''' Rebuilds only when CompletionStatus is "完了" and the radio is now checked; the uncheck event
    ''' only sets BasicCondition12. The grid is hidden while _items is replaced.
    ''' </summary>
    Private Sub HandleSortPartsClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplexLongEdgeRadio.CheckedChanged
        BasicCondition12 = "部材順V"
        If CompletionStatus = "完了" Then
            If DuplexLongEdgeRadio.Checked = True Then
                MainGrid.Visible = False
                Call ResetSummaryOptions()
                Call SnapshotPartsOrder()
                AppState.ValueText02 = "部材順VB版互換"
                AppState.Text09 = "大きい順"
                ' feu is filled before this call and read back after it, with AppState.Limit
                ' carrying the count between the two.
                RowPrinter.BuildSummaryRows()
                Call RestorePartsOrder()
                MainGrid.Visible = True
                MainGrid.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does the same as HandleSortPartsClick except for the strings. The BasicCondition12 value set
    ''' here makes RestorePartsOrder write "Non-Non" into fjv.
    ''' </summary>
    Private Sub HandleSortPartsSummaryClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplexNoneRadio.CheckedChanged
        BasicCondition12 = "部材順集計V"
        If CompletionStatus = "完了" Then
            If DuplexNoneRadio.Checked = True Then
                MainGrid.Visible = False
                Call ResetSummaryOptions()
                Call SnapshotPartsOrder()
                AppState.ValueText02 = "部材順集計VB版互換"
                AppState.Text09 = "大きい順"
                RowPrinter.BuildSummaryRows()
                Call RestorePartsOrder()
                MainGrid.Visible = True
                MainGrid.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sizes feu to PageCount + 1 elements and copies fes elements 1 to PageCount into it; element
    ''' 0 keeps its default.
    ''' </summary>
    Private Sub SnapshotPartsOrder()
        '部材集計出力部分整理
        AppState.Limit = AppState.PageCount
        ReDim CuttingData.feu(AppState.Limit)
        For itemIndex As Integer = 1 To AppState.Limit
            CuttingData.feu(itemIndex) = CuttingData.fes(itemIndex)
        Next itemIndex
    End Sub
    ''' <summary>
    ''' Copies feu back into a new _items and numbers fkc 1, 2, 3 … in the current order, replacing
    ''' any earlier fkc values.
    ''' </summary>
    Private Sub RestorePartsOrder()
        '部材集計出力部分ここから
        _itemCount = AppState.Limit
        ReDim _items(_itemCount)
        For itemIndex As Integer = 1 To _itemCount
            _items(itemIndex) = CuttingData.feu(itemIndex)
            _items(itemIndex).fkc = itemIndex
            _items(itemIndex).fki = "No"
            _items(itemIndex).fkj = "表示中"
            If BasicCondition12 = "部材順集計V" Then
                _items(itemIndex).fjv = "Non-Non"
            End If
        Next itemIndex
        _rowLimit = _itemCount
        ' After the copy, Limit returns to 0 and feu shrinks to one element. A second call without
        ' a new SnapshotPartsOrder therefore leaves _items with only element 0.
        AppState.Limit = 0
        ReDim CuttingData.feu(AppState.Limit)
        '部材集計出力部分ここまで
        If _autoApply = "行う" Then
            Call ApplyVisibilityOptions()
        End If
    End Sub
    ''' <summary>
    ''' _autoApply is "行わない" while the four filter boxes are checked, and "行う" afterwards. Any code
    ''' that reads it during those assignments sees "行わない"; in this file the flag gates
    ''' ApplyVisibilityOptions.
    ''' </summary>
    Private Sub ResetSummaryOptions()
        _autoApply = "行わない"
        FilterCheckBox.Checked = True
        FilterCheckBoxTwo.Checked = True
        FilterCheckBoxThree.Checked = True
        FilterCheckBoxFour.Checked = True
        _autoApply = "行う"
    End Sub

    Private Sub HandleWidthEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileNameBox.Click
        FileNameBox.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Only Enter is acted on; setting e.Handled stops the default handling of Enter, and other
    ''' keys are typed as usual. "35" is stored in BasicValue13. "20.5" shows the out-of-range
    ''' message and the box returns to BasicValue13. "abc" fails conversion, gives two beeps and is
    ''' also put back. In every case the background returns to white.
    ''' </summary>
    Private Sub HandleWidthKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FileNameBox.KeyPress
        Dim keyText As String = CType(e.KeyChar, String)
        Dim message As String
        Dim inputValue As System.Single
        Select Case e.KeyChar
            Case ChrW(13)
                e.Handled = True
                Try
                    '基準尺寸をここで指定
                    inputValue = CType(Trim(FileNameBox.Text), Single)
                    ' Both ends are inclusive, so 21 and 50 are accepted.
                    If (21 <= inputValue And inputValue <= 50) Then
                        BasicValue13 = inputValue '    基準尺寸値
                        FileNameBox.BackColor = Color.White
                    Else
                        message = "入力された数値 → " & Trim(FileNameBox.Text) & vbCrLf & vbCrLf
                        message += "上記数字は許容範囲外です。"
                        MsgBox(message, vbOKOnly, "5896_許容範囲外")
                        FileNameBox.Text = CType(BasicValue13, String)
                        FileNameBox.BackColor = Color.White
                    End If
                Catch exc As Exception
                    Dim caughtError As System.Exception = exc
                    Beep()
                    Beep()
                    FileNameBox.Text = CType(BasicValue13, String)
                    FileNameBox.BackColor = Color.White
                End Try
        End Select
    End Sub
    Private Sub HandleDepthEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageRangeBox.Click
        PageRangeBox.BackColor = Color.Yellow
    End Sub
    ''' <summary>
    ''' Works like HandleWidthKeyPress but accepts 35 to 50 into BasicValue14; for example, "30" is
    ''' rejected and the box goes back to BasicValue14.
    ''' </summary>
    Private Sub HandleDepthKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PageRangeBox.KeyPress
        Dim keyText As String = CType(e.KeyChar, String)
        Dim message As String
        Dim inputValue As System.Single
        Select Case e.KeyChar
            Case ChrW(13)
                e.Handled = True
                Try
                    '基準尺寸をここで指定
                    inputValue = CType(Trim(PageRangeBox.Text), Single)
                    If (35 <= inputValue And inputValue <= 50) Then
                        BasicValue14 = inputValue '    基準尺寸値
                        PageRangeBox.BackColor = Color.White
                    Else
                        message = "入力された数値 → " & Trim(PageRangeBox.Text) & vbCrLf & vbCrLf
                        message += "上記数字は許容範囲外です。"
                        MsgBox(message, vbOKOnly, "5896_許容範囲外")
                        PageRangeBox.Text = CType(BasicValue14, String)
                        PageRangeBox.BackColor = Color.White
                    End If
                Catch exc As Exception
                    Dim caughtError As System.Exception = exc
                    Beep()
                    Beep()
                    PageRangeBox.Text = CType(BasicValue14, String)
                    PageRangeBox.BackColor = Color.White
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' ResetInputBackColors does not include OutputPathBox, so nothing in this file turns it white
    ''' again.
    ''' </summary>
    Private Sub HandleFooterEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputPathBox.Click
        OutputPathBox.BackColor = Color.Yellow
    End Sub

End Class
