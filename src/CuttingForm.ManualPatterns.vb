' Handles the manual cutting workflow. The three length buttons pass a length and a stock row to
' ApplyCut, which adds a piece to _pieces and takes one bar from that stock row's Remaining;
' ReturnCandidate undoes one piece. Mouse-ups on ItemsGrid collect the selected rows into
' AppState.PageBreakPositions and set _currentRowIndex, which ReturnProducts uses to give a
' candidate's material rows back to stock and close the gaps in the material and candidate tables.
' StartNewCollation resets stock and tables and sets _editState, which CompleteCollation and
' FinishCollation check before they record, save and reset. Entries go to the AppState.Text41 log
' numbered by AppState.Mode02; ReturnProducts always writes, and the other methods write only when
' AppState.Text40 is 「記録する」.
Imports My.Forms

Partial Public Class CuttingForm
    Inherits Form

#Region "手持ちの原材長表 "
#End Region

#Region "取合完了ときの処理"
#End Region

#Region "取合を加える楯の処理"
#End Region

#Region "採択長を外す"
#End Region

    ''' <summary>
    ''' Works on the candidate at _currentRowIndex, whose FirstRow..LastRow span in MaterialRows
    ''' holds product lengths and counts. For each of those rows, every stock row with an equal
    ''' Length gets count × multiplier added to Remaining. The candidate is then dropped, and the
    ''' other candidates and their material rows are copied down so both tables stay contiguous and
    ''' each candidate's FirstRow/LastRow point at its moved rows.
    ''' </summary>
    Private Sub ReturnProducts()
        '選んだBnの製品明細を手持ちの原材長表に戻し、原材Bn表と取合候補表から外すサブ

        Dim newCandidateCount As Integer '取合候補表の新しい行数
        Dim newMaterialCount As Integer '原材Bn表の新しい行数
        Dim lastRow As Integer '原材Bn表内の連続最下段行
        Dim firstRow As Integer '原材Bn表内の連続最上段行
        Dim pieceCount As Integer '製品明細の本数
        Dim pieceLength As Single '製品明細の長さ
        Dim detailText As String '戻した製品明細
        Dim firstStockRow As Integer '戻し先の手持ちの原材長表の最初の行
        ' Read before the candidate table is rebuilt, because afterward _currentRowIndex holds the
        ' candidate that followed the removed one.
        Dim multiplier As Integer = CuttingData.CandidateRows(_currentRowIndex).Multiplier '素材本数倍
        Dim remaining As Integer '戻した後の本数
        Dim stockLength As Single '手持ちの原材長表の長さ
        Dim lengthText As String
        Dim lastSourceRow As Integer
        ' Starts as the selected candidate's span; the same two variables are reused for each kept
        ' candidate during the rebuild.
        Dim firstSourceRow As Integer = CuttingData.CandidateRows(_currentRowIndex).FirstRow
        lastSourceRow = CuttingData.CandidateRows(_currentRowIndex).LastRow
        detailText = ""
        firstStockRow = 0
        lengthText = ""
        Dim dotPosition As Integer
        Dim sourceRow As Integer
        Dim stockRow As Integer
        Dim copyRow As Integer
        Dim materialCopyRow As Integer
        Dim candidateIndex As Integer
        Dim materialIndex As Integer
        Dim columnIndex As Integer
        Dim rowIndex As Integer
        For sourceRow = firstSourceRow To lastSourceRow
            '戻す製品明細の長さと本数を求める
            pieceLength = CuttingData.MaterialRows(sourceRow).Length
            ' Example detail line: length 1500, count 2, multiplier 3 gives six spaces, " 1500.0"
            ' (padded to 7), "   2本 →→→ x 素材" and "  3本倍".
            pieceCount = CuttingData.MaterialRows(sourceRow).Count
            'まず文字列を作る
            lengthText = pieceLength.ToString
            dotPosition = lengthText.IndexOf(".") '小数点の位置を求める -1となっていれば「.」がない
            If dotPosition = -1 Then
                'ドットがないので「.0」を付ける　例：1500だった場合 1500.0とする
                lengthText = lengthText & ".0"
            End If
            '長さを表示
            detailText = detailText & "      " & lengthText.PadLeft(7, " ")
            '本数を表示
            detailText = detailText & pieceCount.ToString.PadLeft(4, " ") & "本 →→→ x 素材"
            '素材本数倍を表示する
            detailText = detailText & multiplier.ToString.PadLeft(3, " ") & "本倍" & vbCrLf
            '手持ちの原材長表に本数を戻す
            For stockRow = 1 To AppState.Count05
                stockLength = CuttingData.StockRows(stockRow).Length
                '戻した長さが手持ちの原材長なのか調べる
                If pieceLength = stockLength Then
                    If firstStockRow = 0 Then
                        firstStockRow = stockRow
                        AppState.CurrentProjectName = AppState.CurrentProjectName
                    End If
                    '戻した本数を計算する
                    remaining = CuttingData.StockRows(stockRow).Remaining
                    ' Returned bars are counted per raw bar: a row with count 2 under multiplier 3
                    ' puts 6 back into stock.
                    remaining = remaining + multiplier * pieceCount
                    CuttingData.StockRows(stockRow).Remaining = remaining
                End If
            Next
        Next
        '戻し明細を記録する
        AppState.Mode02 = AppState.Mode02 + 1
        ' The entry number is zero-padded to four digits, so entry 7 is written as 0007.
        AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0")
        AppState.Text41 = AppState.Text41 & "  製品戻しBn・ｸﾘｯｸ  " _
               & "戻した製品明細は下記" & "   vvvvvvvvvv" & vbCrLf
        AppState.Text41 = AppState.Text41 & detailText
        '取合候補表を退避する
        ReDim CuttingData.CandidateBackup(CuttingData.CandidateCount)
        For copyRow = 1 To CuttingData.CandidateCount
            CuttingData.CandidateBackup(copyRow) = CuttingData.CandidateRows(copyRow)
        Next
        ' ReDim without Preserve clears every entry but keeps the old size, so all kept candidates
        ' fit while the table is refilled.
        ReDim CuttingData.CandidateRows(CuttingData.CandidateCount)
        '原材Bn表を退避する
        ReDim CuttingData.RowsWork(CuttingData.LastRowIndex)
        For materialCopyRow = 1 To CuttingData.LastRowIndex
            CuttingData.RowsWork(materialCopyRow) = CuttingData.MaterialRows(materialCopyRow)
        Next
        ReDim CuttingData.MaterialRows(CuttingData.LastRowIndex)
        newCandidateCount = 0
        newMaterialCount = 0
        ' Skips the selected candidate and renumbers the rest. Example: with three candidates and
        ' _currentRowIndex 2, candidate 3 becomes candidate 2, and its material rows are placed
        ' right after candidate 1's.
        For candidateIndex = 1 To CuttingData.CandidateCount
            If candidateIndex = _currentRowIndex Then
                '選択されたBnデータでは何もしない
                AppState.CurrentProjectName = AppState.CurrentProjectName
            Else
                newCandidateCount = newCandidateCount + 1
                CuttingData.CandidateRows(newCandidateCount) = CuttingData.CandidateBackup(candidateIndex)
                '原材Bn表（表2)と取合候補表（表3)の行を対応付ける
                firstSourceRow = CuttingData.CandidateBackup(candidateIndex).FirstRow
                lastSourceRow = CuttingData.CandidateBackup(candidateIndex).LastRow
                For materialIndex = firstSourceRow To lastSourceRow
                    newMaterialCount = newMaterialCount + 1
                    CuttingData.MaterialRows(newMaterialCount) = CuttingData.RowsWork(materialIndex)
                    ' Translates the old first and last material rows into their new positions.
                    ' For a one-row span only the first Case can match, so the check below copies
                    ' firstRow into lastRow.
                    Select Case materialIndex
                        Case firstSourceRow
                            firstRow = newMaterialCount
                        Case lastSourceRow
                            lastRow = newMaterialCount
                    End Select
                    If firstSourceRow = lastSourceRow Then
                        lastRow = firstRow
                    End If
                Next
                CuttingData.CandidateRows(newCandidateCount).FirstRow = firstRow
                CuttingData.CandidateRows(newCandidateCount).LastRow = lastRow
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If
        Next
        ' The counts now leave out the removed candidate and its rows, and the ReDim Preserve
        ' below trims both arrays to those counts.
        CuttingData.CandidateCount = newCandidateCount
        CuttingData.LastRowIndex = newMaterialCount
        '配列要素数の最適化を行う
        ReDim Preserve CuttingData.CandidateRows(CuttingData.CandidateCount)
        ReDim Preserve CuttingData.MaterialRows(CuttingData.LastRowIndex)
        'Form7の表示をもとにもどす
        ReasonLabel.Text = ""
        DetailLabel.Text = ""
        NoteTitleLabel.Text = ""
        SelectedList.Items.Clear()
        '選択対象を解除する
        Select Case _noteText
            Case "１行"
                _currentRowIndex = 0
                ItemsGrid.ClearSelection()
            Case "連続"
                Dim candidateTotal As Integer
                candidateTotal = CuttingData.CandidateCount
                If candidateTotal = 0 Then
                    _currentRowIndex = 0
                    ItemsGrid.ClearSelection()
                Else
                    '現在行が表の最下段行でなければ
                    If _currentRowIndex < CuttingData.CandidateCount Then
                        columnIndex = 2
                        ' In the rebuilt table, candidate _currentRowIndex is the one that
                        ' followed the removed candidate, and its zero-based grid row is one less.
                        ' Removing candidate 2 makes grid row 1, column 2 current.
                        rowIndex = _currentRowIndex - 1
                        ItemsGrid.CurrentCell = ItemsGrid.Item(columnIndex, rowIndex)
                        '指定行を最上段に表示する
                        ItemsGrid.FirstDisplayedScrollingRowIndex = _currentRowIndex
                    Else
                        _currentRowIndex = 0
                        ItemsGrid.ClearSelection()
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Sets the mode string that ReturnProducts compares after a removal.
    ''' </summary>
    Private Sub SetSingleRowMode(ByVal sender As Object, ByVal e As EventArgs) Handles OptionTwoRadio.CheckedChanged
        'ラジオボタン「１行」がクリックされたときのサブ
        _noteText = "１行"
    End Sub

    ''' <summary>
    ''' Sets the mode string for continuous mode, which ReturnProducts checks after a removal.
    ''' </summary>
    Private Sub SetContinuousMode(ByVal sender As Object, ByVal e As EventArgs) Handles OptionOneRadio.CheckedChanged
        'ラジオボタン「連続」がクリックされたときのサブ
        _noteText = "連続"
    End Sub

    ''' <summary>
    ''' Collects the distinct rows of all selected cells into AppState.PageBreakPositions
    ''' (1..ChangeCount) and has MainForm.SortRowIndices order them. It then turns the first and
    ''' last entries into 1-based candidate numbers. Nothing happens while no collation is being
    ''' edited or the candidate table is empty.
    ''' </summary>
    Private Sub OnGridMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ItemsGrid.MouseUp
        '取合候補表をクリックしたときの選択行を取得し
        'またタグデータの表示と記録を行います

        If _editState = "編集中ではない" Then
            '何もしない
            Exit Sub
        End If
        AppState.CurrentProjectName = AppState.CurrentProjectName
        Dim resultText As String
        Dim cellCount As Integer '選択されたセルを数える
        Dim index As Integer
        Dim columnIndex As Integer '列
        Dim rowIndex As Integer '行
        Dim cell As DataGridViewCell
        Dim matchState As String '一致状況
        Dim firstRow As Integer '最上段の行
        Dim lastRow As Integer '最下段の行
        Dim selectedRow As Integer
        Dim rowNumber As Short
        If CuttingData.CandidateCount >= 1 Then
            cellCount = 0
            AppState.ChangeCount = 0 '行数
            ' ChangeCount and the array start over on each mouse-up, so earlier selections never
            ' carry over.
            ReDim AppState.PageBreakPositions(AppState.ChangeCount)
            'クリックした時の処理
            For Each cell In ItemsGrid.SelectedCells
                columnIndex = cell.ColumnIndex
                rowIndex = cell.RowIndex
                cellCount = cellCount + 1
                '行数を数えます
                If cellCount = 1 Then
                    AppState.ChangeCount = AppState.ChangeCount + 1
                    ' Plain ReDim is enough here because position 1 is the first entry stored.
                    ReDim AppState.PageBreakPositions(AppState.ChangeCount)
                    AppState.PageBreakPositions(AppState.ChangeCount) = rowIndex
                Else '２つ目以降のセルのとき
                    matchState = "不一致" '不一致確認スタート
                    For index = 1 To AppState.ChangeCount
                        If rowIndex = AppState.PageBreakPositions(index) Then
                            matchState = "一致"
                            Exit For
                        End If
                    Next
                    Select Case matchState
                        Case "一致"
                            '何もしない
                        Case "不一致"
                            AppState.ChangeCount = AppState.ChangeCount + 1
                            ' Preserve keeps the rows already listed while the new row is appended
                            ' at the end.
                            ReDim Preserve AppState.PageBreakPositions(AppState.ChangeCount)
                            AppState.PageBreakPositions(AppState.ChangeCount) = rowIndex
                    End Select
                End If
            Next
            My.Forms.MainForm.SortRowIndices()
            resultText = ""
            ' With no selected cells the collected rows are discarded.
            If cellCount = 0 Then
                AppState.ChangeCount = 0
                ReDim AppState.PageBreakPositions(AppState.ChangeCount)
                resultText = resultText
            Else '列と行が0でないのなら
                ' A single distinct row clears EnableCheck and several rows check it. It is
                ' disabled in both cases, and _selectionMode records which case applies.
                Select Case AppState.ChangeCount
                    Case 1
                        EnableCheck.Checked = False
                        EnableCheck.Enabled = False
                        _selectionMode = "単独行選択中"
                    Case Else
                        EnableCheck.Checked = True
                        EnableCheck.Enabled = False
                        _selectionMode = "複数行選択中"
                End Select
                ' SortRowIndices put the rows in grid order, so first is the top row and last the
                ' bottom one. Adding 1 turns the zero-based grid row into the 1-based candidate index.
                For index = 1 To AppState.ChangeCount
                    '最上段の行を求める
                    If index = 1 Then
                        firstRow = Str(AppState.PageBreakPositions(index)) + 1
                    End If
                    lastRow = Str(AppState.PageBreakPositions(index)) + 1
                Next
                ' Defaults to the bottom selected row. The 「ﾏｳｽｱｯﾌﾟ」 branch replaces it with the
                ' top row and calls ShowSelectedProduct. Because _clickSource is then set to
                ' 「ﾏｳｽｱｯﾌﾟ」, the next mouse-up takes the same branch unless the value is changed
                ' in between.
                _currentRowIndex = lastRow
                Select Case _clickSource
                    Case "ｸﾘｯｸした"
                        '特にする事はない
                    Case "ﾏｳｽｱｯﾌﾟ"
                        selectedRow = firstRow
                        _currentRowIndex = selectedRow
                        ShowSelectedProduct()
                End Select
                AppState.CurrentProjectName = AppState.CurrentProjectName
                _clickSource = "ﾏｳｽｱｯﾌﾟ"
                'ここでタグを記録
                Select Case AppState.Text40
                    Case "記録しない"
                        '何もしない
                    Case "記録する"
                        AppState.Mode02 = AppState.Mode02 + 1
                        AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0")
                        AppState.Text41 = AppState.Text41 & "  取合完了欄・ｸﾘｯｸ  " _
                                & "製品戻し準備" _
                                & "  現在の選択行は" & vbCrLf
                        rowNumber = 0
                        For index = 1 To AppState.ChangeCount
                            ' Each logged row is 1-based and padded to three digits, so grid row 4
                            ' is written as 005行目.
                            rowNumber = Str(AppState.PageBreakPositions(index)) + 1
                            AppState.Text41 = AppState.Text41 & "      " & rowNumber.ToString.PadLeft(3, "0") & "行目" & vbCrLf
                        Next
                End Select
                'タグデータ表示と記録の終わり
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the choice in _dateText.
    ''' </summary>
    Private Sub SetSaveOn(ByVal sender As Object, ByVal e As EventArgs) Handles ModeTwoRadio.CheckedChanged
        'チェックボックス「行う」がクリックされたときのサブ
        _dateText = "行う"
    End Sub

    ''' <summary>
    ''' Stores the choice in _dateText.
    ''' </summary>
    Private Sub SetSaveOff(ByVal sender As Object, ByVal e As EventArgs) Handles ModeOneRadio.CheckedChanged
        'チェックボックス「行わない」がクリックされたときのサブ
        _dateText = "行わない"
    End Sub

    ''' <summary>
    ''' If a collation is already being edited, asks first and stops on No. It then locks the form
    ''' for editing and restores every stock row's Remaining from Initial. Chosen pieces, the
    ''' material table and the candidate table are emptied, and when logging is on the log restarts
    ''' with the start time.
    ''' </summary>
    Private Sub StartNewCollation(ByVal sender As Object, ByVal e As EventArgs) Handles PrintButton.Click
        '「新規取合」ボタンをクリックされたときのサブ
        AppState.Path11 = "未実施"
        If _editState = "編集中ではない" Then
            '何もしない
        Else 'もし、取合実施が初めてでなく編集中なら
            Dim answer As Integer
            Dim message As String
            message = "  今行われている取合作業を中止し" & vbCrLf & vbCrLf
            message = message & "新たに『新規取合』を始めますか？。" & vbCrLf & vbCrLf
            ' DefaultButton2 makes No the default, so pressing Enter keeps the work in progress.
            answer = MsgBox(message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "『新規取合』の再開始確認")
            Select Case answer
                Case MsgBoxResult.Yes
                    '何もしない
                Case MsgBoxResult.No
                    Return
            End Select
        End If
        RemoveButton.Enabled = False
        ' CompleteCollation and FinishCollation branch on this state, and a new collation skips
        ' SavePlanFiles when it completes.
        _editState = "新規取合を編集中"
        '新規取合中
        PrintButton.BackColor = Color.Yellow
        PrintButton.Text = "新規取合中"
        Dim isLocked As Boolean
        isLocked = True
        ' CompleteCollation makes the same call with False when the collation ends.
        Call SetControlsEnabled(isLocked)
        RemoveButton.Enabled = False
        CancelButton.Enabled = False
        SaveButton.Enabled = False
        LoginButton.Enabled = False
        ApplyButton2.Enabled = False
        BrowseButton.Visible = True
        PathGroup.Visible = True
        HistoryGrid.Enabled = False
        NoteTextBox.BackColor = SystemColors.Control
        NoteTextBox.Text = ""
        TitleTextBox.BackColor = SystemColors.Control
        TitleTextBox.Text = ""
        '手持ちの原材長表の本数を元に戻す
        Dim stockRow As Integer
        For stockRow = 1 To AppState.Count05
            ' Returning Remaining to Initial makes bars cut in an abandoned collation available
            ' again.
            CuttingData.StockRows(stockRow).Remaining = CuttingData.StockRows(stockRow).Initial
        Next
        Call RefreshDetailRows()
        ' A count of zero means no chosen pieces; ApplyCut grows _pieces upward from this count.
        _pieceCount = 0 '設定なし
        ChoicesList.Items.Clear()
        '原材Bn表
        CuttingData.LastRowIndex = 0
        ' The counts are set to zero along with the arrays, so loops bounded by LastRowIndex or
        ' CandidateCount run no iterations.
        CuttingData.MaterialRows = Nothing
        '取合候補表
        CuttingData.CandidateCount = 0
        CuttingData.CandidateRows = Nothing
        Call ClearInputGrid()
        Dim startTime As Date
        startTime = DateTime.Now
        Dim startText As String
        startText = startTime.ToString
        Select Case AppState.Text40
            Case "記録しない"
                '何もしない
            Case "記録する"
                '取合作業のタグ番号初期設定
                AppState.Text39 = "通常記録"
                ' Mode02 restarts at 1 and Text41 is overwritten instead of appended to, so each
                ' new collation starts a fresh log.
                AppState.Mode02 = 1
                AppState.Text41 = AppState.Mode02.ToString.PadLeft(4, "0")
                AppState.Text41 = AppState.Text41 & "  新規取合の開始 "
                AppState.Text41 = AppState.Text41 & startText & "  ------------------  " _
                         & AppState.Option07 & vbCrLf
        End Select
        'タグデータ表示と記録の終わり
    End Sub

    ''' <summary>
    ''' Uses the length and stock row held in _firstCandidateValue and _firstCandidateIndex. A
    ''' length of zero means nothing to cut, so it beeps and returns before ApplyCut.
    ''' </summary>
    Private Sub OnLongestClick(ByVal sender As Object, ByVal e As EventArgs) Handles ApplyButton.Click
        '最長Bnﾎﾞﾀﾝがクリックされたときのサブ
        _currentCutLength = _firstCandidateValue
        _currentCutIndex = _firstCandidateIndex
        '選択された長さ=０のときの処理
        If _currentCutLength = 0 Then
            System.Media.SystemSounds.Beep.Play()
            AppState.CurrentProjectName = AppState.CurrentProjectName
            Exit Sub
        End If
        Select Case AppState.Text40
            Case "記録しない"
                '何もしない
            Case "記録する"
                AppState.Mode02 = AppState.Mode02 + 1
                AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0")
                AppState.Text41 = AppState.Text41 & "  最長Bn・ｸﾘｯｸ  " _
                         & _firstCandidateValue.ToString & vbCrLf
        End Select
        'タグデータ表示と記録の終わり
        ApplyCut()
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' Same flow as the longest button, with _ratioValue as the length and _secondCandidateIndex as
    ''' the stock row.
    ''' </summary>
    Private Sub OnTwoMinuteClick(ByVal sender As Object, ByVal e As EventArgs) Handles ResetButton.Click
        '２分ﾎﾞﾀﾝがクリックされたときのサブ
        _currentCutLength = _ratioValue
        _currentCutIndex = _secondCandidateIndex
        '選択された長さ=０のときの処理
        If _currentCutLength = 0 Then
            System.Media.SystemSounds.Beep.Play()
            Exit Sub
        End If
        Select Case AppState.Text40
            Case "記録しない"
                '何もしない
            Case "記録する"
                AppState.Mode02 = AppState.Mode02 + 1
                AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0")
                AppState.Text41 = AppState.Text41 & "  ２分ﾎﾞﾀﾝ・ｸﾘｯｸ  " _
                         & _ratioValue.ToString & "mm 取合" & vbCrLf
        End Select
        'タグデータ表示と記録の終わり
        ApplyCut()
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' Same flow with _thirdCandidateValue as the length and _errorCount as the stock row index
    ''' passed to ApplyCut.
    ''' </summary>
    Private Sub OnThreeMinuteClick(ByVal sender As Object, ByVal e As EventArgs) Handles ExportButton.Click
        '3分ﾎﾞﾀﾝがクリックされたときのサブ
        _currentCutLength = _thirdCandidateValue
        _currentCutIndex = _errorCount
        '選択された長さ=０のときの処理
        If _currentCutLength = 0 Then
            System.Media.SystemSounds.Beep.Play()
            Exit Sub
        End If
        Select Case AppState.Text40
            Case "記録しない"
                '何もしない
            Case "記録する"
                AppState.Mode02 = AppState.Mode02 + 1
                AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0")
                AppState.Text41 = AppState.Text41 & "  ３分ﾎﾞﾀﾝ・ｸﾘｯｸ  " _
                         & _thirdCandidateValue.ToString & "mm 取合" & vbCrLf
        End Select
        'タグデータ表示と記録の終わり
        ApplyCut()
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' Takes one bar from stock row _currentCutIndex and appends _currentCutLength to _pieces with
    ''' its 1-based position. _remainingLength drops by the cut plus AppState.Padding17; for example
    ''' 6000 with a 1500 cut and a Padding17 of 5 becomes 4495. ReturnCandidate adds the same
    ''' amounts back.
    ''' </summary>
    Private Sub ApplyCut()
        '選んだ長さを採択決定表に加え、手持ちの原材長表の本数を1本減らすサブ
        CuttingData.StockRows(_currentCutIndex).Remaining -= 1
        '採択決定Bn数+1
        _pieceCount = _pieceCount + 1
        ' Preserve keeps earlier pieces. Slot 0 stays unused, which matches the 1-based compaction
        ' loop in ReturnCandidate.
        ReDim Preserve _pieces(_pieceCount)
        _pieces(_pieceCount).Position = _pieceCount
        _pieces(_pieceCount).Length = _currentCutLength
        Call RefreshPieceList()
        Call RefreshDetailRows()
        PrimaryGrid.ClearSelection()
        ' The cut length and Padding17 are subtracted here. A return adds both back.
        _remainingLength = _remainingLength - _currentCutLength - AppState.Padding17
        Call UpdateRatioLabels()
        ' After each cut, UserBox shows the ChoicesList item count, HostBox and PortBox go back to
        ' 0, and TestButton is disabled.
        UserBox.Text = ChoicesList.Items.Count '取合数
        HostBox.Text = 0
        PortBox.Text = 0
        TestButton.Enabled = False
        Call UpdateCutButton()
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' PrimaryGrid is enabled only while AppState.Count10 is nonzero.
    ''' </summary>
    Private Sub UpdateCutButton()
        '取合数に応じて表の使用可否を切り替えるサブ
        If AppState.Count10 = 0 Then
            PrimaryGrid.Enabled = False
        Else
            PrimaryGrid.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever the ChoicesList selection changes. A SelectedIndex of -1, such as after
    ''' Items.Clear, ends it at once. Otherwise it gives one bar back to the stock row matching the
    ''' chosen length, removes that piece from _pieces, and adds the length plus Padding17 back to
    ''' _remainingLength.
    ''' </summary>
    Private Sub ReturnCandidate(ByVal sender As Object, ByVal e As EventArgs) Handles ChoicesList.SelectedIndexChanged
        '採択決定表で選んだ行を手持ちの原材長表に戻すサブ
        Dim stockIndex As Integer '戻した手持ちの原材長表の行
        Dim selected As Integer '採択決定表で選択した行
        selected = ChoicesList.SelectedIndex
        If selected = -1 Then
            '何もしない
            Exit Sub
        End If
        Dim cutLength As Single '採択決定表での取合の長さ
        Dim stockLength As Single '原材長表の長さ
        Dim rowState As String
        rowState = "行数あり"
        ' Records whether Count10 was zero before the return, which decides at the end whether
        ' PrimaryGrid is re-enabled.
        If AppState.Count10 = 0 Then
            rowState = "行数無し"
        End If
        ' The item is converted to Single for the comparison. Only the first stock row of equal
        ' length gets the bar back, unlike ReturnProducts, which adds to every matching row.
        cutLength = ChoicesList.Items(selected)
        Dim stockRow As Integer
        For stockRow = 1 To AppState.Count05
            stockLength = CuttingData.StockRows(stockRow).Length
            If cutLength = stockLength Then
                CuttingData.StockRows(stockRow).Remaining = CuttingData.StockRows(stockRow).Remaining + 1
                stockIndex = stockRow
                Exit For
            End If
        Next
        Call RefreshDetailRows()
        Select Case AppState.Text40
            Case "記録しない"
                '何もしない
            Case "記録する"
                AppState.Mode02 = AppState.Mode02 + 1
                AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0")
                AppState.Text41 = AppState.Text41 & "  取合候補欄・ｸﾘｯｸ  " _
                         & "戻し " & cutLength.ToString & vbCrLf
        End Select
        'タグデータ表示と記録の終わり
        AppState.CurrentProjectName = AppState.CurrentProjectName
        ' With only one piece left, the array and list are cleared outright instead of compacted.
        If _pieceCount = 1 Then
            _pieceCount = 0 '設定なし
            _pieces = Nothing
            ChoicesList.Items.Clear()
        Else
            Dim oldIndex As Integer '古い配列の行  繰り返し変数
            Dim newIndex As Integer '新しい配列の行
            newIndex = 0
            ' Compacts _pieces and renumbers the positions. selected + 1 turns the zero-based list
            ' index into a 1-based piece number. Example: with four pieces and list index 1
            ' selected, piece 2 is dropped and the positions become 1, 2, 3.
            For oldIndex = 1 To _pieceCount
                '選択行でない配列なら詰めて残す
                If oldIndex <> selected + 1 Then
                    newIndex = newIndex + 1
                    _pieces(newIndex) = _pieces(oldIndex)
                    _pieces(newIndex).Position = newIndex
                End If
            Next
            _pieceCount = _pieceCount - 1
            ReDim Preserve _pieces(_pieceCount)
        End If
        Call RefreshPieceList()
        ' A returned piece adds back its length plus AppState.Padding17. ApplyCut subtracts the
        ' same amount.
        _remainingLength = _remainingLength + cutLength + AppState.Padding17
        Call UpdateRatioLabels()
        UserBox.Text = ChoicesList.Items.Count '取合数
        Select Case rowState
            Case "行数あり"
                '何もしない
            Case "行数無し"
                PrimaryGrid.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Beeps and stops if no pieces are chosen or no collation is being edited. Otherwise it
    ''' records the pieces with AddJointRecord, then returns early while any stock row still has
    ''' Remaining above zero. Only when every row is at zero or below does it ask for confirmation,
    ''' unlock the controls, save plan files for copied-file edits and call FinishCollation.
    ''' </summary>
    Private Sub CompleteCollation(ByVal sender As Object, ByVal e As EventArgs) Handles SyncButton.Click
        ' Set before any check, so it keeps this value even when the method returns early.
        AppState.Path11 = "手動取合い"
        Dim answer As Integer
        Dim message As String
        Dim isLocked As Boolean '複数工程で取合済み計画表の行は書き込めないとする値
        Dim remaining As Integer '手持ちの原材長表の残り本数
        Dim pieceTotal As Integer '採択決定表の数
        Dim stockRow As Integer
        Dim fileCount As Integer
        pieceTotal = ChoicesList.Items.Count
        If pieceTotal = 0 Then
            System.Media.SystemSounds.Beep.Play()
            Exit Sub '採択決定表での取合がないから
        Else
            If _editState = "編集中ではない" Then
                System.Media.SystemSounds.Beep.Play()
                Exit Sub
            Else
                'タグデータ表示と記録を行います
                Select Case AppState.Text40
                    Case "記録しない"
                        '何もしない
                    Case "記録する"
                        AppState.Mode02 = AppState.Mode02 + 1
                        AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0")
                        AppState.Text41 = AppState.Text41 & "  同一取合 " & Me.CodeBox.Text & " 本"
                        AppState.Text41 = AppState.Text41 & "  取合確定ﾎﾞﾀﾝ・ｸﾘｯｸ  " & "vvvvvvvvvvvvvvvv" & vbCrLf
                End Select
                'タグデータ表示と記録の終わり
                AppState.CurrentProjectName = AppState.CurrentProjectName
                ' A failure in AddJointRecord is logged, shown and written to the history log, but
                ' execution still continues to the stock check.
                Try
                    Call AddJointRecord()
                Catch ex As Exception
                    Select Case AppState.Text40
                        Case "記録しない"
                            '何もしない
                        Case "記録する"
                            AppState.Mode02 = AppState.Mode02 + 1
                            AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0")
                            AppState.Text41 = AppState.Text41 & "  " & "『今の取合を確定するサブ』 でのｴﾗｰ発生" & vbCrLf
                            AppState.Text41 = AppState.Text41 & "      " & ex.Message & vbCrLf
                    End Select
                    MessageBox.Show(ex.Message, "8759_ｴﾗｰが発生しました", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    AppState.Text39 = "ｴﾗｰ発生"
                    Call WriteHistoryLog()
                End Try
                UserBox.Text = ChoicesList.Items.Count
                remaining = 0
                '手持ちの原材長表に残り本数があれば完了しない
                For stockRow = 1 To AppState.Count05
                    remaining = CuttingData.StockRows(stockRow).Remaining
                    If remaining > 0 Then
                        UserBox.Text = ChoicesList.Items.Count
                        HostBox.Text = 0
                        PortBox.Text = 0
                        TestButton.Enabled = False
                        AppState.CurrentProjectName = AppState.CurrentProjectName
                        Exit Sub
                    End If
                Next
                message = "今行われている取合作業を完了しますか？。" & vbCrLf & vbCrLf
                answer = MsgBox(message, MsgBoxStyle.YesNo, "取合完了確認")
                Select Case answer
                    Case MsgBoxResult.Yes
                        '何もしない
                    Case MsgBoxResult.No
                        Exit Sub
                End Select
                ' False undoes the lock that StartNewCollation set with True.
                isLocked = False '複数工程で取合済み計画表の行は書き込み可
                Call SetControlsEnabled(isLocked)
                RemoveButton.Enabled = True
                PrintButton.Enabled = True
                ApplyButton2.Enabled = True
                CancelButton.Enabled = True
                SaveButton.Enabled = True
                BrowseButton.Visible = False
                PathGroup.Visible = False
                ' Only an edit started from a copied file calls SavePlanFiles, using the file
                ' count of result AppState.Mode01; a new collation saves nothing here.
                Select Case _editState
                    Case "新規取合を編集中"
                    Case "複写ﾌｧｲﾙを利用し編集中"
                        fileCount = CuttingData.Results(AppState.Mode01).FileCount
                        Call SavePlanFiles(fileCount)
                End Select
                Call FinishCollation() '取合い作業を完了するサブ
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets _editState to 「編集中ではない」 first, so later clicks see no active edit even if a step below
    ''' throws. One Try block merges identical joints, clears the session, checks piece counts,
    ''' refreshes grids, adds a summary entry, writes the summary file and rebuilds CategoryCombo.
    ''' stepName names the step in progress so the error log can report where a failure occurred.
    ''' The controls are reset afterward either way.
    ''' </summary>
    Private Sub FinishCollation()
        '今行われている取合い作業を完了するサブ
        _editState = "編集中ではない"
        Dim stepName As String = "" 'ｴﾗｰ発生場所確認用
        Dim comboIndex As Integer
        Dim nextFileNumber As Integer
        Dim stepLabel As String
        Dim supplierValues() As String '原材料入荷先一覧表の退避用
        Dim convertedRatio As Single
        Dim resultRow As Integer
        Dim checkResult As String
        Dim fileCount As Integer
        Dim totalRatio As Single
        Dim savePath As String
        Dim nowText As String
        Dim markRow As Integer
        Dim supplierRow As Integer
        Dim restoreRow As Integer
        Dim comboItem As Integer
        Dim errorTitle As String
        Try
            ' Example: with Mode01 3 and FileCount 4, Text02 becomes 0005 and Text11 becomes
            ' 0005.J03.
            nextFileNumber = CuttingData.Results(AppState.Mode01).FileCount + 1
            AppState.Text02 = nextFileNumber.ToString.PadLeft(4, "0")
            AppState.Text11 = AppState.Text02 & ".J" & AppState.Mode01.ToString.PadLeft(2, "0")
            stepName = "同一の取合をまとめるサブ"
            Call MergeIdenticalJoints()
            stepName = "取合結果をﾌｧｲﾙに保存し再度読み込むサブ"
            Call ClearSession()
            checkResult = ""
            stepLabel = "取合完了直前"
            stepName = "素材で取合った製品明細と製品明細ｵﾘｼﾞﾅﾙとの比較を行うサブ"
            Call ValidatePieceCounts(stepLabel, checkResult)
            stepName = "取り合い結果をForm12の表1に書くサブ"
            Call RefreshResultGrid()
            ItemsGrid.ClearSelection()
            '取合い完了が押された後の処理
            CuttingData.SummaryCount = CuttingData.SummaryCount + 1
            ReDim Preserve CuttingData.Summaries(CuttingData.SummaryCount)
            CuttingData.Summaries(CuttingData.SummaryCount).FileName = AppState.Text11
            totalRatio = OverallPercent
            convertedRatio = ConvertedPercent
            AppState.CurrentProjectName = AppState.CurrentProjectName
            ' Only the newest summary keeps the ☆ mark; every earlier entry is blanked first.
            For markRow = 1 To CuttingData.SummaryCount
                CuttingData.Summaries(markRow).StarMark = "  "
            Next
            CuttingData.Summaries(CuttingData.SummaryCount).CheckMark = "○"
            CuttingData.Summaries(CuttingData.SummaryCount).StarMark = "☆"
            CuttingData.Summaries(CuttingData.SummaryCount).TotalRate = totalRatio
            CuttingData.Summaries(CuttingData.SummaryCount).ConvertedRate = convertedRatio
            nowText = DateTime.Now.ToString
            ' The time goes through ToString and back through CDate, both in the current culture,
            ' so fractions of a second are dropped.
            CuttingData.Summaries(CuttingData.SummaryCount).FileDate = CDate(nowText)
            AppState.Count08 = CuttingData.SummaryCount
            resultRow = AppState.Count08
            AppState.CurrentProjectName = AppState.CurrentProjectName
            stepName = "表4に取合い明細を書く"
            Call LoadProductRows()
            HistoryGrid.FirstDisplayedScrollingRowIndex = CuttingData.SummaryCount - 1
            '原材料入荷先一覧表の5列目を退避する
            ReDim supplierValues(CuttingData.SupplierCount)
            For supplierRow = 1 To CuttingData.SupplierCount
                supplierValues(supplierRow) = CStr(CuttingPlanForm.MainGrid(5, supplierRow - 1).Value)
            Next
            CuttingData.Results(AppState.Mode01).SummaryCount = AppState.Count08
            savePath = AppState.ExportFolder & "\" & CuttingData.Results(AppState.Mode01).FolderName
            stepName = "Form10.取合い原本概要ﾌｧｲﾙを保存するサブ(ﾊﾟｽの名前)"
            CuttingPlanForm.WriteSummaryFile(savePath)
            stepName = "Form10.表1に材料区分を書く"
            CuttingPlanForm.LoadRecordGrid()
            '原材料入荷先一覧表の5列目を元に戻す
            For restoreRow = 1 To CuttingData.SupplierCount
                CuttingPlanForm.MainGrid(5, restoreRow - 1).Value = supplierValues(restoreRow)
            Next
            supplierValues = Nothing
            stepName = "ｺﾝﾎﾞﾎﾞｯｸｽの設定"
            ' FileCount goes up only after the summary is written, so it now equals the number
            ' used in Text02. CategoryCombo lists 1 to FileCount and selects index resultRow - 1;
            ' with a count of 5 the items are "1" to "5".
            CuttingData.Results(AppState.Mode01).FileCount = CuttingData.Results(AppState.Mode01).FileCount + 1
            fileCount = CuttingData.Results(AppState.Mode01).FileCount
            CategoryCombo.Items.Clear()
            For comboItem = 1 To fileCount
                CategoryCombo.Items.Add(comboItem.ToString)
            Next
            comboIndex = resultRow - 1
            CategoryCombo.SelectedIndex = comboIndex
            AppState.CurrentProjectName = AppState.CurrentProjectName
            stepName = "保存ﾃﾞｰﾀと使用中の配列ﾃﾞｰﾀの確認を行うサブ"
            Call VerifyStoredData()
        Catch ex As Exception
            errorTitle = "8749_ｴﾗｰが発生しました。"
            Select Case AppState.Text40
                Case "記録しない"
                    '何もしない
                Case "記録する"
                    AppState.Mode02 = AppState.Mode02 + 1
                    AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0")
                    AppState.Text41 = AppState.Text41 & "  " & "『今の取合作業を完了するサブ』 でのｴﾗｰ発生" & vbCrLf
                    AppState.Text41 = AppState.Text41 & "      " & "このｻﾌﾞのｴﾗｰ発生場所確認 = " & stepName & vbCrLf
                    AppState.Text41 = AppState.Text41 & "      " & errorTitle & vbCrLf
                    AppState.Text41 = AppState.Text41 & "      " & ex.Message & vbCrLf
            End Select
            MessageBox.Show(ex.Message, errorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            AppState.Text39 = "ｴﾗｰ発生"
            Call WriteHistoryLog()
        End Try
        ' This runs whether or not the Try block failed and returns the buttons to their idle
        ' state.
        NoteBox.BackColor = SystemColors.Control
        NoteBox.Text = ""
        RemoveButton.Enabled = True
        PrintButton.BackColor = Color.WhiteSmoke
        PrintButton.Text = "新規取合"
        PrintButton.Enabled = True
        LoginButton.Enabled = True
        CancelButton.Enabled = True
        SaveButton.Enabled = True
        CategoryCombo.Enabled = True
        BrowseButton.Visible = False
        HelpButton.Enabled = True
        CloseButton.Enabled = True
        ApplyButton2.Enabled = True
        PathGroup.Visible = False
        _materialLength = 0
        PathBox.Text = ""
        ' ResetResultLabels has its own handler, so a failure there still lets the box resets and
        ' the final WriteHistoryLog run.
        Try
            ResetResultLabels()
        Catch ex As Exception
            Select Case AppState.Text40
                Case "記録しない"
                    '何もしない
                Case "記録する"
                    AppState.Mode02 = AppState.Mode02 + 1
                    AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0")
                    AppState.Text41 = AppState.Text41 & "  " & "『各長さ情報の表示を消去するサブ』 でのｴﾗｰ発生" & vbCrLf
                    AppState.Text41 = AppState.Text41 & "      " & ex.Message & vbCrLf
            End Select
            MessageBox.Show(ex.Message, "8777_ｴﾗｰが発生しました", MessageBoxButtons.OK, MessageBoxIcon.Error)
            AppState.Text39 = "ｴﾗｰ発生"
            Call WriteHistoryLog()
        End Try
        UserBox.Text = ChoicesList.Items.Count
        HostBox.Text = 0
        PortBox.Text = 0
        TestButton.Enabled = False
        HistoryGrid.ClearSelection()
        _selectedIndex = 0
        ' Runs on every finish. After an earlier error it has already run once with Text39 set to
        ' 「ｴﾗｰ発生」.
        Call WriteHistoryLog()
    End Sub

End Class
