' Prints one page of the parts list in two columns, and switches the form's editing layout to
' match a chosen group command. DrawPrintPage runs once per page: it takes the next block of parts
' after _endRow and draws each part's number, item name, size with dimension, and unit length. It
' then leaves _endRow, _endColumn, _itemCounter and _printStatus2 ready for the next page. A
' SetupButton click passes the command text in _logText to DispatchCommand, which calls one layout
' method and then, for most commands, reloads the material master and selects the last ItemsList
' entry. Each layout method moves some controls, enables inputs, shows MainTabs and puts the mouse
' pointer on one button.
Partial Public Class GroupEditorForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws one page and advances the paging state, so it must be called again for each page with
    ''' _endRow and _endColumn carried over. The first part printed is at index _endRow + 1, and
    ''' _endColumn must hold the count of parts still to print. printGraphics is typed Object, so
    ''' MeasureString and DrawString are resolved late, at run time.
    ''' </summary>
    Private Sub DrawPrintPage(ByVal printGraphics As Object)

        _lastPage = _lastPage

        ' A page holds two columns of _linesPerColumn - 1 rows each; with _linesPerColumn = 21
        ' that gives 40 parts per page.
        _halfPageItems = (_linesPerColumn - 1) * 2
        _firstIndex = _endRow + 1
        ' _endColumn is the number of parts left. Example with 40 per page and 95 left: the first
        ' page prints 40 and leaves 55, the second leaves 15, and the third prints the last 15 and
        ' sets "印刷終了". Until then the status is "印刷継続".
        If _endColumn <= _halfPageItems Then
            _lastIndex = _firstIndex + _endColumn - 1
            _printStatus2 = "印刷終了"
        Else
            _lastIndex = _firstIndex + _halfPageItems - 1
            _endColumn = _endColumn - _halfPageItems
            _printStatus2 = "印刷継続"
        End If
        ' Keeping the last printed index here makes the next call start right after it.
        _endRow = _lastIndex

        AppState.CurrentProjectName = AppState.CurrentProjectName

        'ф記号の表示
        Dim leftsheetX As Single
        Dim justify As String = "左の列"
        Dim roww As Short = 0
        Dim coll As Short = 0
        Dim itemname As String
        Dim profile As String
        Dim profiledimension As String
        Dim profilelength As Single

        Dim accnt As Short

        Dim temporalX As Single

        leftsheetX = 0
        temporalX = 0
        itemname = ""
        profile = ""
        profiledimension = ""
        profilelength = 0

        ' roww counts rows within the current column and sets the vertical position. coll takes
        ' _itemCounter, which this method never resets, so the printed numbers continue from one
        ' page to the next.
        For row As Short = _firstIndex To _lastIndex
            _itemCounter = _itemCounter + 1
            roww = roww + 1
            accnt = row
            coll = _itemCounter

            ' The loop variable indexes CuttingData.Parts directly, so parts are addressed by
            ' their absolute index, not by their position on the page.
            itemname = CuttingData.Parts(accnt).ItemName
            profile = CuttingData.Parts(accnt).Size
            profiledimension = CuttingData.Parts(accnt).Dimension
            profilelength = CuttingData.Parts(accnt).UnitLength

            ' Once justify becomes the right column, leftsheetX shifts every field of the row by
            ' half of _boxWidth.
            Select Case justify
                Case "左の列"
                    leftsheetX = 0
                Case "右の列"
                    leftsheetX = _boxWidth / 2
            End Select

            _currentText = coll

            'ф記号
            _measuredWidth = printGraphics.MeasureString(_currentText, AppState.SmallBodyFont).Width
            ' Subtracting the measured width right-aligns the number, so its right edge sits at
            ' _boxLeft + 10 - _indent, plus the column shift.
            _drawX = _boxLeft + 10 - _measuredWidth - _indent + leftsheetX
            ' Y depends only on roww, so both columns reuse the same row positions, with
            ' _columnWidth as the step between rows.
            _drawY = _boxTop + roww * _columnWidth + _lineOffset

            printGraphics.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _drawX, _drawY)

            '品名
            _currentText = itemname
            _measuredWidth = printGraphics.MeasureString(_currentText, AppState.SmallBodyFont).Width
            ' The item name is centred on _baseY, plus the column shift, by subtracting half of
            ' its measured width.
            _drawX = _baseY - (_measuredWidth / 2) + leftsheetX
            printGraphics.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _drawX, _drawY)

            '材質と寸法
            _currentText = Trim(profile)
            ' The dimension is appended in parentheses only when it is non-blank after trimming;
            ' size "A" with dimension "10x20" gives "A(10x20)".
            If Trim(profiledimension) = "" Then
            Else
                _currentText = _currentText & "(" & Trim(profiledimension) & ")"
            End If

            temporalX = 37
            _measuredWidth = printGraphics.MeasureString(_currentText, AppState.SmallBodyFont).Width
            _drawX = _boxLeft + 23 + _indent + leftsheetX
            ' If the text measures 37 or more in SmallBodyFont, it is drawn in CaptionFont and 0.5
            ' lower; narrower text stays in SmallBodyFont. Either way it is left-aligned at
            ' _boxLeft + 23 + _indent.
            If _measuredWidth >= temporalX Then
                printGraphics.DrawString(_currentText, AppState.CaptionFont, Brushes.Black, _drawX, _drawY + 0.5)
            Else
                printGraphics.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _drawX, _drawY)
            End If



            '単位長さ
            Select Case profilelength
                ' The number format depends on the value's size: 0.5 prints "0.500", 3.1 prints
                ' "3.10", 12.5 prints "12.5" and 150 prints "150.0". The width used for placement
                ' comes from a fixed template for each band, not from the text itself.
                Case Is < 0.99999
                    _currentText = Format(profilelength, "0.000#")
                    _measuredWidth = printGraphics.MeasureString("0.0000", AppState.SmallBodyFont).Width
                Case 1 To 9.9999
                    _currentText = Format(profilelength, "0.00#")
                    _measuredWidth = printGraphics.MeasureString("0.000", AppState.SmallBodyFont).Width
                Case 10 To 99.9999
                    _currentText = Format(profilelength, "00.0#")
                    _measuredWidth = printGraphics.MeasureString("00.00", AppState.SmallBodyFont).Width
                Case Is >= 100
                    _currentText = Format(profilelength, "000.0")
                    _measuredWidth = printGraphics.MeasureString("000.00", AppState.SmallBodyFont).Width
            End Select

            ' Because the template width is subtracted, every value in the same band starts at the
            ' same X, whatever its actual digits.
            _drawX = _boxLeft + 76 - _measuredWidth - _indent + leftsheetX
            printGraphics.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _drawX, _drawY)

            '右の列へ
            AppState.CurrentProjectName = AppState.CurrentProjectName
            ' After _linesPerColumn - 1 rows, drawing moves to the right column and restarts at
            ' row 1. justify is never set back to the left column, so the rest of the page stays
            ' in the right column.
            If roww = _linesPerColumn - 1 Then
                justify = "右の列"
                roww = 0
            End If

        Next

        AppState.CurrentProjectName = AppState.CurrentProjectName


    End Sub
    '---プロファイル情報処理ここまで------------------------------------------------------

    Private Sub OnCommandSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetupButton.Click

        ' Whatever command string is currently in _logText decides what this click does.
        DispatchCommand()

    End Sub
    ''' <summary>
    ''' Compares _logText with exact command strings, including half-width katakana, so any other
    ''' text does nothing. The new and delete commands select index CuttingData.GroupTotal - 1, and
    ''' the other reselecting commands use GroupCount - 1. "ﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟに変更" neither reloads nor
    ''' reselects, and "部材ﾏｽﾀｰの管理" reloads without reselecting.
    ''' </summary>
    Private Sub DispatchCommand()
        Dim command As String = _logText
        Select Case command
            Case "ｸﾞﾙｰﾌﾟの新規作成"
                ShowNewGroupInput()
                LoadMaterialMaster()
                ItemsList.SelectedIndex = CuttingData.GroupTotal - 1

            Case "現在選択ｸﾞﾙｰﾌﾟの削除"
                ShowDeleteGroupInput()
                LoadMaterialMaster()
                ItemsList.SelectedIndex = CuttingData.GroupTotal - 1

            Case "ｸﾞﾙｰﾌﾟ名称の変更"
                ShowRenameGroupInput()
                LoadMaterialMaster()
                ItemsList.SelectedIndex = GroupCount - 1

            Case "略号の一括変更"
                ShowAbbreviationEditor()
                LoadMaterialMaster()
                ItemsList.SelectedIndex = GroupCount - 1

            Case "計算方法の変更"
                ShowCalcMethodEditor()
                LoadMaterialMaster()
                ItemsList.SelectedIndex = GroupCount - 1

            Case "登録部材の並替え方法の変更"
                ShowSortOrderEditor()
                LoadMaterialMaster()
                ItemsList.SelectedIndex = GroupCount - 1

            Case "ﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟに変更"
                ShowPersonalGroupEditor()

            Case "付加記号の編集"
                ShowSymbolEditor()
                LoadMaterialMaster()
                ItemsList.SelectedIndex = GroupCount - 1

            Case "部材ﾏｽﾀｰの管理"
                EndMasterManagement()
                LoadMaterialMaster()

        End Select

    End Sub
    ''' <summary>
    ''' Prepares the form for entering a new group. It moves the print controls to row 500 and
    ''' enables inputs through SetControlsEnabled, while every other layout method calls
    ''' SetAllControlsEnabled. It also empties the title, source, author and print-height boxes and
    ''' makes PrintTitleBox read-only.
    ''' </summary>
    Private Sub ShowNewGroupInput()

        PrintButton.Top = 500
        SetupButton.Top = 549
        MarginBox.Top = 500
        DuplexGroup.Top = 500

        MainTabs.Visible = True
        Dim enabled As Boolean = True
        SetControlsEnabled(enabled)

        TitleBox.Text = ""
        TitleBox.BackColor = AppState.BackgroundColor
        SourceBox.Text = ""
        SourceBox.BackColor = AppState.BackgroundColor

        AuthorBox.Text = ""
        AuthorBox.BackColor = AppState.BackgroundColor

        PrintHeightBox.Text = ""
        PrintHeightBox.BackColor = AppState.BackgroundColor

        PrintTitleBox.Text = ""
        PrintTitleBox.BackColor = AppState.FormBackColor
        PrintTitleBox.ReadOnly = True

        '新規作成時のカーソルの位置
        _cursorX = Me.Left + MainTabs.Left + ExportButton.Left + ExportButton.Width / 2
        _cursorY = Me.Top + _cursorYOffset + MainTabs.Top + _maxValue + ExportButton.Top + ExportButton.Height / 2

        Dim cursorPoint As New System.Drawing.Point(_cursorX, _cursorY)
        System.Windows.Forms.Cursor.Position = cursorPoint

    End Sub
    ''' <summary>
    ''' Delete layout: puts SaveButton and TopBox on row 647, enables all controls and puts the
    ''' pointer on ResetButton.
    ''' </summary>
    Private Sub ShowDeleteGroupInput()
        SaveButton.Location = New System.Drawing.Point(11, 647)
        SetupButton.Top = 549
        TopBox.Location = New System.Drawing.Point(51, 647)

        MainTabs.Visible = True

        Dim enabled As Boolean = True
        SetAllControlsEnabled(enabled)

        _cursorX = Me.Left + MainTabs.Left + ResetButton.Left + ResetButton.Width / 2
        _cursorY = Me.Top + _cursorYOffset + MainTabs.Top + _maxValue + ResetButton.Top + ResetButton.Height / 2

        Dim cursorPoint As New System.Drawing.Point(_cursorX, _cursorY)
        System.Windows.Forms.Cursor.Position = cursorPoint
    End Sub
    ''' <summary>
    ''' Rename layout: puts LoadButton and BottomBox on row 647 and puts the pointer on
    ''' RefreshButton. ShowAbbreviationEditor uses the same positions for ItemLabel, LeftBox and
    ''' ListLabel and also empties LeftBox.
    ''' </summary>
    Private Sub ShowRenameGroupInput()
        'ＧＰ名の変更
        LoadButton.Location = New System.Drawing.Point(161, 647)
        SetupButton.Top = 549
        BottomBox.Location = New System.Drawing.Point(206, 647)

        Dim enabled As Boolean = True
        SetAllControlsEnabled(enabled)

        _cursorX = Me.Left + MainTabs.Left + RefreshButton.Left + RefreshButton.Width / 2
        _cursorY = Me.Top + _cursorYOffset + MainTabs.Top + _maxValue + RefreshButton.Top + RefreshButton.Height / 2

        Dim cursorPoint As New System.Drawing.Point(_cursorX, _cursorY)
        System.Windows.Forms.Cursor.Position = cursorPoint

        ItemLabel.Location = New System.Drawing.Point(154, 783)
        LeftBox.Location = New System.Drawing.Point(175, 785)
        LeftBox.Text = ""
        ListLabel.Location = New System.Drawing.Point(175, 836)

        MainTabs.Visible = True

    End Sub
    Private Sub ShowAbbreviationEditor()
        '略号の一括変更
        DeleteButton.Location = New System.Drawing.Point(313, 647)
        SetupButton.Top = 549
        RightBox.Location = New System.Drawing.Point(353, 647)

        Dim enabled As Boolean = True
        SetAllControlsEnabled(enabled)

        _cursorX = Me.Left + MainTabs.Left + CancelButton.Left + CancelButton.Width / 2
        _cursorY = Me.Top + _cursorYOffset + MainTabs.Top + _maxValue + CancelButton.Top + CancelButton.Height / 2

        Dim cursorPoint As New System.Drawing.Point(_cursorX, _cursorY)
        System.Windows.Forms.Cursor.Position = cursorPoint

        ItemLabel.Location = New System.Drawing.Point(154, 783)
        LeftBox.Location = New System.Drawing.Point(175, 785)
        LeftBox.Text = ""
        ListLabel.Location = New System.Drawing.Point(175, 836)

        MainTabs.Visible = True

    End Sub
    ''' <summary>
    ''' Calculation-method layout: puts the pointer on CalcAreaButton and moves DuplexGroup to x
    ''' 354, row 500.
    ''' </summary>
    Private Sub ShowCalcMethodEditor()
        '計算方法の変更
        CalcSheetButton.Location = New System.Drawing.Point(466, 647)
        SetupButton.Top = 549
        LengthInputBox.Location = New System.Drawing.Point(506, 647)

        Dim enabled As Boolean = True
        SetAllControlsEnabled(enabled)

        _cursorX = Me.Left + MainTabs.Left + CalcAreaButton.Left + CalcAreaButton.Width / 2
        _cursorY = Me.Top + _cursorYOffset + MainTabs.Top + _maxValue + CalcAreaButton.Top + CalcAreaButton.Height / 2

        Dim cursorPoint As New System.Drawing.Point(_cursorX, _cursorY)
        System.Windows.Forms.Cursor.Position = cursorPoint

        DuplexGroup.Location = New System.Drawing.Point(354, 500)

        MainTabs.Visible = True

    End Sub
    ''' <summary>
    ''' Sort-order layout: stacks ResetMarginsButton above MarginLeftBox at x 700 and moves
    ''' PrintPositionGroup lower on the form.
    ''' </summary>
    Private Sub ShowSortOrderEditor()
        '並び順の変更

        ResetMarginsButton.Location = New System.Drawing.Point(700, 626)
        SetupButton.Top = 549
        MarginLeftBox.Location = New System.Drawing.Point(700, 666)

        Dim enabled As Boolean = True
        SetAllControlsEnabled(enabled)

        _cursorX = Me.Left + MainTabs.Left + PrintPreviewButton.Left + PrintPreviewButton.Width / 2
        _cursorY = Me.Top + _cursorYOffset + MainTabs.Top + _maxValue + PrintPreviewButton.Top + PrintPreviewButton.Height / 2

        Dim cursorPoint As New System.Drawing.Point(_cursorX, _cursorY)
        System.Windows.Forms.Cursor.Position = cursorPoint

        PrintPositionGroup.Location = New System.Drawing.Point(478, 788)

        MainTabs.Visible = True

    End Sub
    ''' <summary>
    ''' Personal-group layout: moves five controls into the block from row 619 to row 714 and puts
    ''' the pointer on CalcCountButton.
    ''' </summary>
    Private Sub ShowPersonalGroupEditor()

        CalcLengthButton.Location = New System.Drawing.Point(14, 619)
        SetupButton.Top = 549
        UnitWeightInputBox.Location = New System.Drawing.Point(154, 619)
        WidthInputBox.Location = New System.Drawing.Point(154, 644)
        WidthCaptionLabel.Location = New System.Drawing.Point(14, 694)
        HeightInputBox.Location = New System.Drawing.Point(81, 714)

        Dim enabled As Boolean = True
        SetAllControlsEnabled(enabled)

        _cursorX = Me.Left + MainTabs.Left + CalcCountButton.Left + CalcCountButton.Width / 2
        _cursorY = Me.Top + _cursorYOffset + MainTabs.Top + _maxValue + CalcCountButton.Top + CalcCountButton.Height / 2

        Dim cursorPoint As New System.Drawing.Point(_cursorX, _cursorY)
        System.Windows.Forms.Cursor.Position = cursorPoint

        MainTabs.Visible = True

    End Sub
    Private Sub ShowSymbolEditor()

        SizeInputsGroup.Location = New System.Drawing.Point(476, 619)
        ' Unlike the other layouts, this one moves SetupButton as a whole instead of only setting
        ' its Top.
        SetupButton.Location = New System.Drawing.Point(14, 540)

        Dim enabled As Boolean = True
        SetAllControlsEnabled(enabled)

        _cursorX = Me.Left + MainTabs.Left + ClearInputsButton.Left + ClearInputsButton.Width / 2
        _cursorY = Me.Top + _cursorYOffset + MainTabs.Top + _maxValue + ClearInputsButton.Top + ClearInputsButton.Height / 2

        Dim cursorPoint As New System.Drawing.Point(_cursorX, _cursorY)
        System.Windows.Forms.Cursor.Position = cursorPoint

        MainTabs.Visible = True

        'ms付加記号のドロップダウンリストの中身をクリアする
        SourceList.Items.Clear()

        'ms付加記号のシーケンスをドロップダウンリストに読み込む
        Dim list As Control = SourceList
        ' SourceList is cast to Control and handed to LoadRemarksIntoList, after its items were
        ' cleared on the line above.
        Call LoadRemarksIntoList(list)

    End Sub
    ''' <summary>
    ''' Master-management layout: moves OutputGroup to row 880 and puts the pointer on ApplyButton.
    ''' </summary>
    Private Sub EndMasterManagement()

        OutputGroup.Location = New System.Drawing.Point(14, 880)

        Dim enabled As Boolean = True
        SetAllControlsEnabled(enabled)

        _cursorX = Me.Left + MainTabs.Left + ApplyButton.Left + ApplyButton.Width / 2
        _cursorY = Me.Top + _cursorYOffset + MainTabs.Top + _maxValue + ApplyButton.Top + ApplyButton.Height / 2

        Dim cursorPoint As New System.Drawing.Point(_cursorX, _cursorY)
        System.Windows.Forms.Cursor.Position = cursorPoint

        MainTabs.Visible = True

        ' Refills SourceList the same way ShowSymbolEditor does: the items are cleared first, then
        ' LoadRemarksIntoList is called.
        SourceList.Items.Clear()
        Dim list As Control = SourceList
        Call LoadRemarksIntoList(list)

    End Sub
    Private Sub HandleEmptyEvent()

    End Sub


End Class
