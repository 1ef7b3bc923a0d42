' Fills four DataGridViews from the shared CuttingData arrays and keeps AppState counters and
' several labels in step with them. StartPlanning drives a planning run: it runs one of the plan
' form's routines, then RefreshResultGrid fills ItemsGrid and computes two percentages, which are
' stored in the last summary before LoadProductRows redraws HistoryGrid. RefreshDetailRows lists
' the products and totals their counts into AppState.Stage. Clicking the candidate grid first
' returns any held pieces in _pieces to the products' remaining counts, then picks a new material
' length. UpdateRatioLabels estimates fill percentages for adding one, two or three more pieces
' and finishes with RunAllocationLoop, which counts how many more times the held set can be cut.
' Every grid fill recomputes MarginTop, MarginBottom and MarginLeft from its own grid height, so
' those values follow whichever grid was filled last.
Partial Class CuttingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The pattern is compared as a string; if it matches neither case, no planning routine runs
    ''' but the grids are still refreshed. Save is disabled only for the one-time run and Cancel
    ''' only for the automatic one, and all four buttons are enabled again at the end.
    ''' </summary>
    Private Sub StartPlanning(ByVal 処理パターン As Object)
        Dim 最終行, i As Integer
        '-------------------------------------------------------------
        Call SetControlsEnabled(False)
        RemoveButton.Enabled = False
        PrintButton.Enabled = False
        AppState.Text13 = "通常取合"
        '-------------------------------------------------------------
        Select Case 処理パターン
            Case "一回限りの材料計画を行う"
                SaveButton.Enabled = False
                Call My.Forms.CuttingPlanForm.RunAutoFit()
                '-------------------------------------------------------------
            Case "おまかせの材料計画を行う"
                CancelButton.Enabled = False
                Call My.Forms.CuttingPlanForm.RunArrangement()
        End Select
        '-------------------------------------------------------------
        ItemsGrid.Enabled = False
        ' This must run before the summary is updated below, because RefreshResultGrid is what
        ' sets Padding20 and Padding21.
        Call RefreshResultGrid()
        ItemsGrid.ClearSelection()
        ItemsGrid.Enabled = True
        '-------------------------------------------------------------
        CuttingData.Summaries(CuttingData.SummaryCount).TotalRate = AppState.Padding20
        CuttingData.Summaries(CuttingData.SummaryCount).ConvertedRate = AppState.Padding21
        ' LoadProductRows sets Count08 to the starred summary row, which the combo selection below
        ' depends on, so it must come first.
        Call LoadProductRows()
        '-----------------------------------------------------
        最終行 = CuttingData.Results(AppState.Mode01).FileCount
        CategoryCombo.Items.Clear()  'ｺﾝﾎﾞによる行設定
        For i = 1 To 最終行
            CategoryCombo.Items.Add(i.ToString)
        Next
        CategoryCombo.SelectedIndex = AppState.Count08 - 1
        '-----------------------------------------------------
        SaveButton.Enabled = True
        CancelButton.Enabled = True
        RemoveButton.Enabled = True
        PrintButton.Enabled = True
        '-------------------------------------------

    End Sub
    ''' <summary>
    ''' One grid row per candidate, with candidate index n written to grid row n-1. With a grid
    ''' height of 250 the visible-row count is Int(220/19) = 11, so MarginBottom becomes 5 and
    ''' MarginLeft 10.
    ''' </summary>
    Private Sub PopulateSummaryGrid()
        Dim 行数, ip, 表行 As Integer
        Dim 額 As Single, 数, 行高 As Integer
        Dim i, j, 表示高さ As Integer
        '------------------------------------------------------------------
        行高 = 19
        表示高さ = SecondaryGrid.Height
        AppState.MarginTop = Int((表示高さ - 30) / 行高)
        AppState.MarginBottom = Int(AppState.MarginTop / 2)
        AppState.MarginLeft = AppState.MarginTop - 1
        ' The grid stays hidden while its cells are written and is shown again at the end.
        SecondaryGrid.Visible = False
        SecondaryGrid.RowCount = AppState.Count06
        SecondaryGrid.ColumnHeadersHeight = 30
        ip = 1 : 表行 = SecondaryGrid.RowCount
        For 行数 = ip To 表行
            i = 行数 - 1
            SecondaryGrid.Rows(i).Height = 行高
            '--- 初期設定 ------------------------------------
            For j = 0 To 2
                SecondaryGrid.Item(j, i).Value = ""
            Next
        Next
        '--- ﾃﾞｰﾀ表示 --------------------------------------
        ip = 1 : 表行 = AppState.Count06
        For 行数 = ip To 表行
            i = 行数 - 1
            SecondaryGrid.Item(0, i).Value = 行数
            '--------------------------------
            額 = CuttingData.Candidates(行数).Length
            ' The format "#,##0.0" shows a length of 12345.6 as "12,345.6".
            SecondaryGrid.Item(1, i).Value = 額.ToString("#,##0.0")
            '--------------------------------
            数 = CuttingData.Candidates(行数).Count
            SecondaryGrid.Item(2, i).Value = 数.ToString
            '--------------------------------
            数 = CuttingData.Candidates(行数).RemainingCount
            SecondaryGrid.Item(3, i).Value = 数.ToString
        Next
        '--------------------------------
        SecondaryGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        SecondaryGrid.Visible = True : SecondaryGrid.ClearSelection()
        '------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Writes product rows to PrimaryGrid. While a new or copied plan is being edited with
    ''' "残本数行のみ", only products with Remaining of 1 or more are listed, so the grid's display row
    ''' differs from the product index. For example, five products with remaining counts 2, 0, 1, 0
    ''' and 3 give three rows, showing products 1, 3 and 5 numbered 1 to 3.
    ''' </summary>
    Private Sub RefreshDetailRows()
        '------------------------------------------------------------------
        Dim 行数, 表行 As Integer
        Dim 数, 残数 As Integer
        Dim 製品額, 高額 As Single, 安額 As Single
        Dim r換算区分, 表Ⅲありなし As String
        Dim 高行, 安行 As Integer
        Dim 下限, 行高 As Integer
        Dim ip, i, 表示高さ, 製品最上行数 As Integer
        '--------------------------------------------------
        行高 = 19
        表示高さ = PrimaryGrid.Height
        AppState.MarginTop = Int((表示高さ - 30) / 行高)
        AppState.MarginBottom = Int(AppState.MarginTop / 2)
        AppState.MarginLeft = AppState.MarginTop - 1
        PrimaryGrid.Visible = False
        '------------------------
        下限 = 1
        ' The grid is cut back to one blank row first, so rows from the previous fill do not
        ' survive the resize below.
        PrimaryGrid.RowCount = 下限
        PrimaryGrid(0, 下限 - 1).Value = ""
        PrimaryGrid(1, 下限 - 1).Value = ""
        PrimaryGrid(2, 下限 - 1).Value = ""
        PrimaryGrid(3, 下限 - 1).Value = ""
        '-------------------------------------------
        i = 0
        表行 = AppState.Count05
        Select Case _editState
            Case "編集中ではない"
            Case "新規取合を編集中", "複写ﾌｧｲﾙを利用し編集中"
                Select Case _outputPath
                    Case "残本数行のみ"
                        ' This only counts the rows to be shown; 表行 ends as the number of products
                        ' with something remaining.
                        For ip = 1 To AppState.Count05
                            数 = CuttingData.Products(ip).Remaining
                            If 数 >= 1 Then i += 1
                            表行 = i
                        Next
                    Case "全ての行を表示"
                End Select
        End Select
        '-------------------------------------------
        r換算区分 = "行う"
        ' Stage sums the Count of every displayed row. 高額 starts at 1 and 安額 at 15000, so only
        ' lengths above 1 or below 15000 can become the scroll target, and with strict comparisons
        ' a tie keeps the first row.
        AppState.Stage = 0
        高額 = 1
        安額 = 15000
        表Ⅲありなし = "表示しない"
        '--------------------------------
        行数 = PrimaryGrid.RowCount
        ' With nothing to show, one blank row is kept instead of none.
        If 表行 = 0 Then
            表行 = 1
            '--------------------------------
            PrimaryGrid(0, 表行 - 1).Value = ""
            PrimaryGrid(1, 表行 - 1).Value = ""
            PrimaryGrid(2, 表行 - 1).Value = ""
            PrimaryGrid(3, 表行 - 1).Value = ""
            '-------------------------
        End If
        PrimaryGrid.RowCount = 表行
        製品最上行数 = -1
        ' Count10 ends as the number of displayed rows; RestoreSelectedRows checks it for zero.
        AppState.Count10 = 0
        ip = 1 : 表行 = AppState.Count05
        For 行数 = ip To 表行
            i = 行数 - 1
            製品額 = CuttingData.Products(行数).Length
            数 = CuttingData.Products(行数).Count
            残数 = CuttingData.Products(行数).Remaining
            ' Visibility is decided per product with the same editing rule used for the count
            ' above, so the rows written match the RowCount already set.
            r換算区分 = "行う"
            Select Case _editState
                Case "編集中ではない"
                Case "新規取合を編集中", "複写ﾌｧｲﾙを利用し編集中"
                    Select Case _outputPath
                        Case "残本数行のみ"
                            Select Case 残数
                                Case 0
                                    r換算区分 = "表示しない"
                                Case Is >= 1
                            End Select
                        Case "全ての行を表示"
                    End Select
            End Select
            If r換算区分 = "行う" Then
                製品最上行数 += 1  '最上行数
                AppState.Count10 = AppState.Count10 + 1
                ' Column 0 shows the display position, not the product index.
                PrimaryGrid.Item(0, 製品最上行数).Value = 製品最上行数 + 1
                PrimaryGrid.Item(1, 製品最上行数).Value = 製品額.ToString("#,##0.0")
                ' "#,###" prints nothing for a count of 0, while "#,##0" in the next column prints
                ' "0".
                PrimaryGrid.Item(2, 製品最上行数).Value = 数.ToString("#,###")
                PrimaryGrid.Item(3, 製品最上行数).Value = 残数.ToString("#,##0")
                AppState.Stage = AppState.Stage + 数
                PrimaryGrid.Rows(製品最上行数).Height = 行高
                ' Only rows with stock left mark the grid as scrollable and compete for longest
                ' and shortest. With remaining lengths 3000, 1200 and 4500, 高行 ends on the 4500
                ' row and 安行 on the 1200 row.
                If 残数 >= 1 Then
                    表Ⅲありなし = "表示する"
                    If 製品額 > 高額 Then
                        高額 = 製品額 : 高行 = 製品最上行数
                    End If
                    If 製品額 < 安額 Then
                        安額 = 製品額 : 安行 = 製品最上行数
                    End If
                End If
            End If
        Next
        '-------------------------------------------------
        PrimaryGrid.ClearSelection()
        PrimaryGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        PrimaryGrid.Visible = True
        ' Scrolling happens only if some shown row has stock left; _formatText picks the longest
        ' row, the shortest row or no scroll.
        If 表Ⅲありなし = "表示する" Then
            Select Case _formatText
                Case "最上段を表示"
                    PrimaryGrid.FirstDisplayedScrollingRowIndex = 高行
                Case "最下段を表示"
                    PrimaryGrid.FirstDisplayedScrollingRowIndex = 安行
                Case "不定位置"
                    '何もしない
            End Select
        End If
        ' Both places show the Stage total just computed, and the plan form gets it with the unit
        ' " 本".
        NoteLabel.Text = AppState.Stage
        My.Forms.MaterialPlanForm.ProductCountValue.Text = AppState.Stage.ToString("####") & " 本"
        '---------------------
    End Sub
    ''' <summary>
    ''' Writes one HistoryGrid row per summary, 1 to SummaryCount, and records the row marked "☆" in
    ''' Count08. If several rows are marked, the last one wins; if none is marked, Count08 keeps its
    ''' earlier value.
    ''' </summary>
    Private Sub LoadProductRows()
        Dim 行数, 行高 As Integer
        Dim 役割, 役職, facTo, r換算区分 As String
        Dim 掛率, 自己 As Single
        Dim i, 表示高さ As Integer
        '--------------------------------------------------
        行高 = 19
        表示高さ = HistoryGrid.Height
        AppState.MarginTop = Int((表示高さ - 30) / 行高)
        AppState.MarginBottom = Int(AppState.MarginTop / 2)
        AppState.MarginLeft = AppState.MarginTop - 1
        HistoryGrid.Enabled = False : HistoryGrid.Visible = False
        '-------------------------------------
        HistoryGrid.ColumnHeadersHeight = 36
        HistoryGrid.RowCount = CuttingData.SummaryCount
        For 行数 = 1 To CuttingData.SummaryCount
            i = 行数 - 1
            HistoryGrid.Item(0, i).Value = 行数
            '---------------------
            役割 = CuttingData.Summaries(行数).CheckMark
            HistoryGrid.Item(1, i).Value = 役割
            '---------------------
            役職 = CuttingData.Summaries(行数).FileName
            HistoryGrid.Item(2, i).Value = 役職
            '---------------------
            掛率 = CuttingData.Summaries(行数).TotalRate
            ' "##.0" shows 87.26 as "87.3" and 0.5 as ".5", with no leading zero.
            HistoryGrid.Item(3, i).Value = 掛率.ToString("##.0")
            '---------------------
            自己 = CuttingData.Summaries(行数).ConvertedRate
            HistoryGrid.Item(4, i).Value = 自己.ToString("##.0")
            '---------------------
            facTo = CuttingData.Summaries(行数).FileDate
            HistoryGrid.Item(5, i).Value = facTo
            '--------------------------------
            r換算区分 = CuttingData.Summaries(行数).StarMark
            HistoryGrid.Item(6, i).Value = r換算区分
            If r換算区分 = "☆" Then
                AppState.Count08 = 行数
            End If
            '---------------------
            HistoryGrid.Rows(i).Height = 行高
        Next
        HistoryGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        ' The grid scrolls so that the starred summary is the first row shown.
        HistoryGrid.FirstDisplayedScrollingRowIndex = AppState.Count08 - 1
        HistoryGrid.Visible = True : HistoryGrid.Enabled = True
        ' Stage is not recomputed here; the label shows the total left by RefreshDetailRows.
        My.Forms.MaterialPlanForm.ProductCountValue.Text = AppState.Stage.ToString("####") & " 本"
        '----------------------
    End Sub
    ''' <summary>
    ''' Fills ItemsGrid with one row per result line, groups the lines by material length into
    ''' LengthSummary, and from the grouped weights computes the total and converted percentages.
    ''' With no lines it clears the first row and reports whether every product's remaining count is
    ''' back to its full count.
    ''' </summary>
    Public Sub RefreshResultGrid()
        Dim 行, j As Integer
        Dim 表LEN As Integer
        Dim cnt As Integer
        Dim h状態 As String
        Dim h値 As Single, h値1 As Single, G行高 As Single
        Dim buf2 As Single
        Dim h数 As Integer, h掛率0 As Single
        Dim h素材C As Short, h掛SW As String
        Dim ip As Integer, cntG As Single
        Dim h取合換算 As String
        Dim LL As Integer, LL1 As String
        Dim 行高, 表高さ, idx As Integer
        Dim LM, t1, 表1, ltv2, h一致, 文, h新規B, h自動手動 As String
        Dim 行数, s額, s数, h額, 掛率, d, 長さ As Single
        Dim p1, p2, G行, ix, ix1, ltv, i As Integer
        Dim h新WTG As Short
        '-------------------------------
        If CuttingData.LineCount = 0 Then
            '製品行数がゼロのとき
            For i = 0 To 11
                ItemsGrid.Item(i, 0).Value = ""
            Next
            ItemsGrid.ClearSelection()
            '------------------------------------------------
            LM = "編集対象の取合いが無くなりました。" & vbCrLf : LM += vbCrLf
            h取合換算 = "一致"
            ' The scan stops at the first product whose Count and Remaining differ, which is
            ' enough to choose the warning message.
            For ip = 1 To AppState.Count05
                If CuttingData.Products(ip).Count <> CuttingData.Products(ip).Remaining Then
                    h取合換算 = "不一致"
                    idx = ip
                    Exit For
                End If
            Next
            Select Case h取合換算
                Case "一致"
                    LM = LM & "製品本数と製品残数も一致しました。" & vbCrLf : LM += vbCrLf
                    Dim msgstr As String = "対象の取合いが無くなりました。"
                    MsgBox(LM, MsgBoxStyle.OkOnly, msgstr)
                Case "不一致"
                    LM = LM & "製品本数と製品残数の数量不一致です" & vbCrLf : LM += vbCrLf
                    ' The style is OkOnly plus Exclamation, stored as text and converted back with
                    ' CInt for the call.
                    LL1 = CStr(MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
                    Dim msgstr As String = "対象の取合いが無くなりました。"
                    MsgBox(LM, CInt(LL1), msgstr)
            End Select
        Else
            行高 = 19
            表高さ = ItemsGrid.Height

            ItemsGrid.Enabled = False : ItemsGrid.Visible = False
            ' Every cell of the 12 columns is blanked before the data pass writes only the columns
            ' that apply to each line.
            ItemsGrid.RowCount = CuttingData.LineCount
            For ip = 1 To ItemsGrid.RowCount
                行 = ip - 1
                ItemsGrid.Rows(行).Height = 行高
                For j = 0 To 11
                    ItemsGrid.Item(j, 行).Value = ""
                Next
            Next
            ' CombinationRows holds 100 entries from index 1, so one result line may span at most
            ' 100 cut pieces. LengthSummary has room for one distinct material length per line.
            ReDim CuttingData.CombinationRows(100)
            t1 = "" : h状態 = ""
            ReDim CuttingData.LengthSummary(CuttingData.LineCount)
            行数 = CuttingData.SavedRatio
            ItemsGrid.RowCount = 1
            ' Setting RowCount to 1 and then to LineCount resizes the grid again before the data
            ' pass.
            ItemsGrid.RowCount = CuttingData.LineCount
            For ip = 1 To CuttingData.LineCount
                行 = ip - 1
                ItemsGrid.Item(0, 行).Value = ip
                '-----------------------------
                s額 = CuttingData.Lines(ip).FirstLength
                ItemsGrid.Item(1, 行).Value = s額.ToString("##,##0.0")
                '-----------------------------
                s数 = CuttingData.Lines(ip).MaterialLength
                ItemsGrid.Item(2, 行).Value = s数.ToString("##,##0.0")
                '-----------------------------
                h数 = CuttingData.Lines(ip).Quantity
                ItemsGrid.Item(3, 行).Value = h数.ToString("#,###")
                '-----------------------------
                LL = 4
                ' Yield of the line as a percentage: 5400 used of 6000 gives 90.0. Column 4 shows
                ' the value as it stands after FormatOneDecimal.
                h掛率0 = CuttingData.Lines(ip).UsedLength / CuttingData.Lines(ip).MaterialLength * 100!
                Call My.Forms.CuttingPlanForm.FormatOneDecimal(h掛率0, LL, h状態)
                LL1 = h状態
                ItemsGrid.Item(4, 行).Value = h掛率0.ToString("##.0") & "%"
                '-----------------------------
                buf2 = CuttingData.Lines(ip).MaterialLength - CuttingData.Lines(ip).UsedLength
                ItemsGrid.Item(5, 行).Value = buf2.ToString("##,##0.0")
                '-----------------------------
                表LEN = CuttingData.Lines(ip).PieceTotal
                ItemsGrid.Item(6, 行).Value = 表LEN.ToString("###")
                '-----------------------------
                h新規B = Trim(CuttingData.Lines(ip).NewFlag)
                ' Only "New" and "B" are expected: "New" leaves column 7 blank, "B" is shown, and
                ' anything else reaches Stop.
                Select Case h新規B
                    Case "New"
                    Case "B"
                        ItemsGrid.Item(7, 行).Value = h新規B
                    Case Else
                        Stop
                End Select
                '-----------------------------
                h自動手動 = Trim(CuttingData.Lines(ip).FitMode) : h掛SW = h自動手動
                ' "自動" leaves column 8 blank, while "手動" and "混合" are shown.
                Select Case h掛SW
                    Case "自動"
                    Case "手動"
                        ItemsGrid.Item(8, 行).Value = h自動手動
                    Case "混合"
                        ItemsGrid.Item(8, 行).Value = h自動手動
                    Case Else
                        Stop
                End Select
                '-----------------------------
                p1 = CuttingData.Lines(ip).FirstPiece : p2 = CuttingData.Lines(ip).LastPiece
                ' Copies the line's pieces, FirstPiece to LastPiece, into CombinationRows from
                ' index 1. FirstPiece 7 and LastPiece 9 give three rows, and ltv becomes 3.
                G行 = 0
                For ix = p1 To p2
                    G行 += 1
                    CuttingData.CombinationRows(G行).Length = CuttingData.CutPieces(ix).PieceLength
                    CuttingData.CombinationRows(G行).Count = CuttingData.CutPieces(ix).PieceCount
                Next
                ltv = G行
                '-----------------------------
                表1 = "取り合い結果をForm11の表1に書くサブ"
                ' 表1 is passed as a text selector, and t1 is read back as the combination text.
                ' Column 9 then shows it in braces followed by "x" and the line quantity.
                Call My.Forms.CuttingPlanForm.BuildCombinationText(表1, t1, ltv)
                h数 = CInt(CuttingData.Lines(ip).Quantity.ToString)
                ltv2 = "{" & t1 & "}x" & h数
                ItemsGrid.Item(9, 行).Value = ltv2
                '-----------------------------                    '区分計以外
                Select Case ip
                    Case 1
                        _lengthSummaryCount = 1
                        CuttingData.LengthSummary(_lengthSummaryCount).Length = s数 : CuttingData.LengthSummary(_lengthSummaryCount).Count = h数
                    Case Else
                        h一致 = "不一致"
                        For ix = 1 To _lengthSummaryCount
                            h額 = CuttingData.LengthSummary(ix).Length
                            If h額 = s数 Then
                                h一致 = "一致" : ix1 = ix : Exit For
                            End If
                        Next
                        Select Case h一致
                            Case "一致"
                                CuttingData.LengthSummary(ix1).Count += h数
                            Case "不一致"
                                _lengthSummaryCount += 1
                                CuttingData.LengthSummary(_lengthSummaryCount).Length = s数 : CuttingData.LengthSummary(_lengthSummaryCount).Count = h数
                        End Select
                End Select
                '-----------------------------
                h新WTG = CuttingData.Lines(ip).GrooveCode  ' 溝C
                ' Column 10 is written only when the code is 0, and column 11 shows "M" only for
                ' material code 5.
                Select Case h新WTG
                    Case 0
                        ItemsGrid.Item(10, 行).Value = h新WTG
                End Select
                '-----------------------------
                h素材C = CuttingData.Lines(ip).MaterialCode
                Select Case h素材C
                    Case 5
                        ItemsGrid.Item(11, 行).Value = "M"
                End Select
                '-----------------------------
                If ip = CuttingData.LineCount Then
                    d = AppState.Padding10
                    長さ = buf2
                    LL = 1
                    Call WeightCalculator.CalculateWeight(d, 長さ, LL, h値)
                    h値1 = h値
                End If
                '-----------------------------
                ItemsGrid.Rows(行).Height = 行高
            Next
            G行高 = ItemsGrid.FirstDisplayedScrollingRowIndex
            Select Case AppState.Path07
                Case "最初の行を表示"
                    ItemsGrid.FirstDisplayedScrollingRowIndex = 0
                Case "最後の行を表示"
                    ItemsGrid.FirstDisplayedScrollingRowIndex = CuttingData.LineCount - 1
            End Select
            ItemsGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            ' This is applied after the Path07 setting, so when both ask for a scroll, _inputPath
            ' decides the final position.
            Select Case _inputPath
                Case "最上段を表示"
                    ItemsGrid.FirstDisplayedScrollingRowIndex = 0
                Case "最下段を表示"
                    ItemsGrid.FirstDisplayedScrollingRowIndex = CuttingData.LineCount - 1
            End Select
            ItemsGrid.Visible = True : ItemsGrid.Enabled = True
            ' The summary array is shrunk from LineCount entries down to the number of distinct
            ' lengths.
            ReDim Preserve CuttingData.LengthSummary(_lengthSummaryCount)
            '---------------------------------
            cnt = 0 : cntG = 0
            ' Total weight is the sum of CalculateWeight for each length group, taking its length
            ' and piece count.
            For i = 1 To _lengthSummaryCount
                h額 = CuttingData.LengthSummary(i).Length
                cnt += CuttingData.LengthSummary(i).Count
                d = AppState.Padding10
                長さ = h額
                LL = CuttingData.LengthSummary(i).Count
                Call WeightCalculator.CalculateWeight(d, 長さ, LL, h値)
                cntG += h値
            Next
            CuttingData.SavedRatio = 行数
            '==================
            AppState.Padding20 = AppState.Padding11 / cntG * 100
            AppState.Padding20 = (Int(AppState.Padding20 * 10 + 0.5)) / 10
            '==================
            掛率 = AppState.Padding11 / cntG * 100
            掛率 = (Int(掛率 * 10 + 0.5)) / 10
            '--------------------
            文 = "総合 " & 掛率.ToString("###.0") & " %"
            GridFooterLabel.BackColor = Color.Yellow : GridFooterLabel.Text = 文
            '-----------------------------

            AppState.Padding21 = AppState.Padding11 / (cntG - h値1) * 100
            AppState.Padding21 = (Int(AppState.Padding21 * 10 + 0.5)) / 10
            '-----------------------
            文 = "換算 " & AppState.Padding21.ToString("###.0") & " %"
            GridNoteLabel.BackColor = Color.SkyBlue : GridNoteLabel.Text = 文
            '=================
        End If

    End Sub
    Private Sub OnSummaryCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SecondaryGrid.CellClick
        Call SelectCurrentRow()
    End Sub
    ''' <summary>
    ''' Runs only when there are candidates. Held pieces are returned to stock first, then the
    ''' clicked grid row index plus 1 becomes the 1-based candidate index.
    ''' </summary>
    Private Sub SelectCurrentRow()
        If AppState.Count06 >= 1 Then
            Call RestoreSelectedRows()
            Dim 行1 As Integer
            Dim 取合表行, 額 As Integer
            取合表行 = SecondaryGrid.CurrentRow.Index
            額 = 取合表行 + 1
            行1 = 額
            _pageIndex = 行1
            _remainingLength = 0
            _materialLength = CuttingData.Candidates(_pageIndex).Length
            Call UpdateSelectionLabels()
        End If
    End Sub
    ''' <summary>
    ''' The usable length is the material length plus Count01 minus Count02; for example 6000 + 10 -
    ''' 20 gives 5990. UserBox shows the ChoicesList count, which is 0 whenever RestoreSelectedRows
    ''' has just cleared it.
    ''' </summary>
    Private Sub UpdateSelectionLabels()
        PathBox.Text = _materialLength
        _remainingLength = _materialLength + AppState.Count01 - AppState.Count02
        ModeNoteLabel.Text = _remainingLength
        SecondaryGrid.FirstDisplayedScrollingRowIndex = 0
        SecondaryGrid.ClearSelection()
        CodeBox.Text = ""
        UserBox.Text = ChoicesList.Items.Count
        HostBox.Text = 0
        PortBox.Text = 0
        TestButton.Enabled = False
        Select Case AppState.Text40
            Case "記録しない"
            Case "記録する"
                AppState.Mode02 += 1
                ' The log entry number is padded to four digits, so Mode02 7 becomes "0007".
                AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0")
                AppState.Text41 = AppState.Text41 & "  →→→  素材欄・ｸﾘｯｸ  " & _materialLength.ToString
                AppState.Text41 = AppState.Text41 & "  →→→ " & vbCrLf
        End Select
    End Sub
    ''' <summary>
    ''' Each held piece adds 1 to the Remaining of every product with the same length. Held pieces
    ''' of 1200, 1200 and 800 give the 1200 product +2 and the 800 product +1.
    ''' </summary>
    Private Sub RestoreSelectedRows()
        If _pieceCount <> 0 Then
            ' The flag is taken before RefreshDetailRows recomputes Count10, so it records whether
            ' the grid was empty before the pieces were returned.
            Dim flg行数 As String = "行数あり"
            If AppState.Count10 = 0 Then
                flg行数 = "行数無し"
            End If
            Dim 前行数, i, j As Integer
            For i = 1 To _pieceCount
                Dim buf As Single = _pieces(i).Length
                For j = 1 To AppState.Count05
                    Dim 額1 As Single = CuttingData.Products(j).Length
                    If buf = 額1 Then
                        CuttingData.Products(j).Remaining = CuttingData.Products(j).Remaining + 1
                        If i = 1 Then
                            前行数 = j
                        End If
                    End If
                Next
            Next
            ReDim Preserve _pieces(_pieceCount)
            Call RefreshDetailRows()
            ChoicesList.Items.Clear()
            Select Case AppState.Text40
                Case "記録しない"
                Case "記録する"
                    AppState.Mode02 += 1
                    AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0")
                    AppState.Text41 = AppState.Text41 & "  素材欄・ｸﾘｯｸ (製品に戻すｻﾌﾞ) " & _pieceCount.ToString & "本 戻した。"
                    AppState.Text41 = AppState.Text41 & " 選択素材は次行" & vbCrLf
            End Select
            ' The held count is cleared only after the redraw and the log entry, which both use
            ' the old count.
            _pieceCount = 0
            Select Case flg行数
                Case "行数あり"
                Case "行数無し"
                    PrimaryGrid.Enabled = True
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Works on a copy of Products, so the real remaining counts are left untouched. Each pass
    ''' takes one of every held piece from the matching product; a pass in which some match would go
    ''' below zero ends the loop. _endIndex starts at 1, so one held 1200 piece against a remaining
    ''' count of 3 shows 4.
    ''' </summary>
    Private Sub RunAllocationLoop()
        Dim i, j, j1, 処理fam As Integer
        Dim 処理額, 汎用 As Single
        Dim 処理loop As String
        ReDim CuttingData.WorkProducts(AppState.Count05)
        For i = 1 To AppState.Count05
            CuttingData.WorkProducts(i) = CuttingData.Products(i)
        Next
        _endIndex = 1
        ' The Do has no condition and ends only through the 取合ＮＧ exit; DoEvents lets the form
        ' process messages between passes.
        Do
            For j = 1 To _pieceCount
                処理額 = _pieces(j).Length
                処理loop = "取合ＯＫ"
                For j1 = 1 To AppState.Count05
                    汎用 = CuttingData.WorkProducts(j1).Length
                    ' A piece matching several products of equal length takes one from each of
                    ' them.
                    Select Case 処理額
                        Case 汎用
                            処理fam = CuttingData.WorkProducts(j1).Remaining - 1
                            Select Case 処理fam
                                Case Is < 0
                                    処理loop = "取合ＮＧ"
                                Case Else
                                    CuttingData.WorkProducts(j1).Remaining = CuttingData.WorkProducts(j1).Remaining - 1
                            End Select
                    End Select
                Next
                Select Case 処理loop
                    Case "取合ＮＧ"
                        Exit Do
                    Case "取合ＯＫ"
                End Select
            Next
            _endIndex = _endIndex + 1
            Application.DoEvents()
        Loop
        CodeBox.Text = _endIndex
    End Sub
    ''' <summary>
    ''' r2 is the total length of the held pieces, and r5 their share of the material. The three
    ''' searches each take the first product, in product order, with stock left whose length plus
    ''' Padding17 fits once, twice or three times into the remaining length; only 1 in stock is
    ''' required even for two or three.
    ''' </summary>
    Private Sub UpdateRatioLabels()
        Dim r2, r5 As Single, tα As Single
        Dim 長さ, αα As Single, α As Integer
        Dim i, j As Integer
        r2 = 0
        For i = 1 To _pieceCount
            長さ = _pieces(i).Length : r2 = r2 + 長さ
        Next
        ModeNoteLabel.Text = _remainingLength.ToString("F1")
        r5 = r2 / _materialLength * 100!
        SyncLabel.Text = r5.ToString("F1") & "%"
        _firstCandidateValue = 0 : _firstCandidateIndex = 0
        For j = 1 To AppState.Count05
            αα = CuttingData.Products(j).Length : α = CuttingData.Products(j).Remaining
            ' With 3000 remaining, Padding17 5 and a first product of 2000, 2005 fits, so 2000 is
            ' the one-piece candidate.
            If αα + AppState.Padding17 <= _remainingLength And α >= 1 Then
                _firstCandidateValue = αα : _firstCandidateIndex = j : Exit For
            End If
        Next
        ApplyLabel.Text = _firstCandidateValue.ToString("F1")
        Select Case _firstCandidateValue
            Case Is > 0
                ' With material 6000, held pieces of 2400 and a candidate of 2000, the label shows
                ' (2400+2000)/6000, which is 73.3%.
                r5 = (r2 + _firstCandidateValue) / _materialLength * 100!
                PrintLabel.Text = r5.ToString("F1") & "%"
            Case Else
                PrintLabel.Text = "---"
        End Select
        _ratioValue = 0 : _secondCandidateIndex = 0
        For j = 1 To AppState.Count05
            αα = CuttingData.Products(j).Length
            ' Two pieces need room for both allowances: with 3000 remaining, a 1000 product gives
            ' 3000 - 1005*2 = 990, so it fits.
            tα = _remainingLength - (αα + AppState.Padding17) * 2
            α = CuttingData.Products(j).Remaining
            If tα >= 0 And α >= 1 Then
                _ratioValue = αα : _secondCandidateIndex = j : Exit For
            End If
        Next
        ApplyNoteLabel.Text = _ratioValue.ToString("F1")
        Select Case _ratioValue
            Case Is > 0
                r5 = (r2 + _ratioValue * 2) / _materialLength * 100!
                ExportLabel.Text = r5.ToString("F1") & "%"
            Case Else
                ExportLabel.Text = "---"
        End Select
        _thirdCandidateValue = 0 : _errorCount = 0
        For j = 1 To AppState.Count05
            αα = CuttingData.Products(j).Length
            ' Three pieces of 1000 give 3000 - 1005*3 = -15, so with 3000 remaining no candidate
            ' is found and the label shows "---".
            tα = _remainingLength - (αα + AppState.Padding17) * 3
            α = CuttingData.Products(j).Remaining
            If tα >= 0 And α >= 1 Then
                _thirdCandidateValue = αα : _errorCount = j : Exit For
            End If
        Next
        ResetLabel.Text = _thirdCandidateValue.ToString("F1")
        Select Case _thirdCandidateValue
            Case Is > 0
                r5 = (r2 + _thirdCandidateValue * 3) / _materialLength * 100!
                ImportLabel.Text = r5.ToString("F1") & "%"
            Case Else
                ImportLabel.Text = "---"
        End Select
        '---------
        Call RunAllocationLoop()
    End Sub
    Private Sub OnDetailCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles PrimaryGrid.CellClick
        ' The selection is cleared after CutProduct so that no row stays highlighted.
        Call CutProduct()
        PrimaryGrid.ClearSelection()
    End Sub
End Class
