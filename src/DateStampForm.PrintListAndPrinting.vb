' Lists report records in a grid, lets the user reorder them by creation date or remove selected
' rows, and prints or previews a paged detail list built from each record's item files. Mouse-up
' on the grid collects the distinct selected row indices into AppState.PageBreakPositions, stored
' from index 1 and sorted ascending. The removal routine uses that list to drop the matching
' records from CuttingData.SelectedRecords, then refills the grid. For printing, Text38 is set to
' the mode and ExecutePrint computes the layout and resets the paging fields. The document then
' raises BeginPrint, where BuildPrintData fills CuttingData.PrintRows with item, subtotal and
' total rows, and raises PrintPage once per page, which reads and advances the paging fields, so
' ExecutePrint must run before every print or preview.
Imports System.Drawing.Printing

Partial Public Class DateStampForm
    Inherits Form

#Region "変数"
    ''' <summary>
    ''' Scratch text for the item-name trimming pass at the end of BuildPrintData; no other method
    ''' here reads it.
    ''' </summary>
    Dim CellText As String
    ''' <summary>
    ''' Height left for detail rows once the header and a bottom allowance of Measure06 + 1.5 are
    ''' taken from PrintSetup.PageHeight.
    ''' </summary>
    Dim AvailableHeight As Single
    ''' <summary>
    ''' Set to 33 in ComputeLayout and then recomputed from the page height and the rounded row
    ''' block, so it ends at 33 up to 0.1 rounding.
    ''' </summary>
    Dim HeaderHeight As Single
    Dim RowHeight As Single
    Dim FooterHeight As Single
    Dim MarginLeft As Single
    Dim PrintHeight As Single
    Dim PrintOffset As Single
    ''' <summary>
    ''' How many RowHeight rows fit in AvailableHeight; fixes the first page's capacity, and
    ''' continuation pages get three more.
    ''' </summary>
    Dim RowsPerPage As Short
    ''' <summary>
    ''' 1 while the first page is due; OnPrintPage adds one after each page, and any value above 1
    ''' selects the continuation layout.
    ''' </summary>
    Dim PageState As Short
    Dim ItemOffset As Short
    Dim FirstPageRows As Short
    Dim NextPageRows As Short
    ''' <summary>
    ''' One past the row capacity of the current page kind, set at the start of each page before its
    ''' stamp is drawn.
    ''' </summary>
    Dim PageRowStart As Short
    ''' <summary>
    ''' PageFirstRow through PageLastRow is the inclusive PrintRows range of the page being printed;
    ''' PageEndRow keeps that last row so the next page starts right after it.
    ''' </summary>
    Dim PageFirstRow As Short
    Dim PrintRowCount As Short
    ''' <summary>
    ''' Rows still left after the pages printed so far; above zero means another page is needed.
    ''' </summary>
    Dim RemainingRows As Short
    Dim PageLastRow As Short
    Dim PageEndRow As Short
    ''' <summary>
    ''' "継続" when another page follows and "終了" on the last page; decides e.HasMorePages.
    ''' </summary>
    Dim PageContinuation As String

#End Region

#Region "キー項目をデータベース整列する"

    ''' <summary>
    ''' Sorts AppState.PageBreakPositions(1..ChangeCount) ascending in place with a gap sort: each
    ''' gap, halved from ChangeCount \ 2 down to 1, runs passes comparing and swapping elements that
    ''' far apart until a pass makes no swap. Because the final gap of 1 repeats until a pass is
    ''' clean, the result is fully ordered; fewer than two entries leave the array untouched, and
    ''' index 0 is never read.
    ''' </summary>
    Private Sub SortSelectionIndexes()

        ' RowHeights(1) is only the swap slot; this ReDim discards whatever RowHeights held
        ' before.
        ReDim AppState.RowHeights(1)

        Dim swap As Single
        Dim hh As Single
        Dim rr As Single
        Dim gap As Single
        Dim i As Single
        Dim j As Single

        ' 選択行番号のソート。
        i = 1
        rr = AppState.ChangeCount
        hh = rr
        ' With 5 entries the gaps are 2 then 1; the first gap compares the pairs (1,3), (2,4) and
        ' (3,5).
        gap = hh \ 2
        Do While gap > 0
            j = hh - gap
            Do
                swap = 0
                For i = 1 To j
                    If AppState.PageBreakPositions(i) > AppState.PageBreakPositions(i + gap) Then
                        AppState.RowHeights(1) = AppState.PageBreakPositions(i)
                        AppState.PageBreakPositions(i) = AppState.PageBreakPositions(i + gap)
                        AppState.PageBreakPositions(i + gap) = AppState.RowHeights(1)
                        swap = i
                    End If
                Next i
                ' The last swap position bounds the next pass: with gap 1 and a last swap at 4,
                ' elements from 5 on are in place and the next pass runs i = 1 to 3. When this
                ' drops to zero or below, the For body is skipped, swap stays 0 and the pass loop
                ' ends.
                j = swap - gap
            Loop Until swap = 0
            gap = gap \ 2
        Loop

    End Sub

#End Region

#Region "一覧をデータベース整列する"

    ''' <summary>
    ''' Keeps the first record for each SerialNumber in CuttingData.SelectedRecords, in the original
    ''' order, and shrinks RecordCount to the number kept. Each record is checked against every
    ''' record already kept, so the work grows with the square of RecordCount. Example: serials 7,
    ''' 3, 7, 9 leave 7, 3, 9 and RecordCount 3.
    ''' </summary>
    Private Sub RemoveDuplicateRecords()

        ReDim CuttingData.TempRecords(RecordCount)

        Dim i1 As Short
        Dim sEntry As String
        Dim swa As Short
        Dim j As Integer
        Dim k1 As Integer

        sEntry = ""
        swa = 0

        For j = 1 To RecordCount

            Select Case j

                Case 1

                    ' i1 starts at 0 as a Short, so the first record lands at index 1.
                    i1 = i1 + 1
                    ' 先頭の項目はそのまま登録する。
                    CuttingData.TempRecords(i1) = CuttingData.SelectedRecords(j)

                Case Else

                    sEntry = "不一致"

                    ' 比較対象の番号を取得する。
                    swa = CuttingData.SelectedRecords(j).SerialNumber

                    For k1 = 1 To i1
                        ' 登録済みの番号と一致するかを判定する。
                        If CuttingData.TempRecords(k1).SerialNumber = swa Then
                            sEntry = "一致"
                            Exit For
                        End If
                    Next k1

                    Select Case sEntry

                        Case "一致"

                        Case "不一致"

                            i1 = i1 + 1
                            ' 新しい項目を登録する。
                            CuttingData.TempRecords(i1) = CuttingData.SelectedRecords(j)

                    End Select

            End Select

        Next j

        ' With RecordCount 0 the loop never runs, this keeps it at 0, and the array below has only
        ' index 0.
        RecordCount = i1

        ' ReDim without Preserve yields a fresh array, so every kept record is copied back from
        ' TempRecords.
        ReDim CuttingData.SelectedRecords(RecordCount)

        For j = 1 To RecordCount
            CuttingData.SelectedRecords(j) = CuttingData.TempRecords(j)
        Next j

        ' 一時配列を解放する。
        CuttingData.TempRecords = Nothing

    End Sub

#End Region

#Region "新規で一覧を作る"

    ''' <summary>
    ''' Clears the grid to a single blank row and shows 0 in WidthTextBox; called when no records
    ''' remain. It recomputes the AppState margin values from the grid height exactly as FillGrid
    ''' does.
    ''' </summary>
    Private Sub ResetGrid()

        Dim ix As Integer
        Dim iH As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k1 As Integer

        iH = 19
        ix = PreviewGrid.Height
        ' MarginTop is how many 19-pixel rows fit under the 30-pixel column header: a 410-pixel
        ' grid gives Int(380 / 19) = 20, so MarginBottom is 10 and MarginLeft 19.
        AppState.MarginTop = Int((ix - 30) / iH)
        AppState.MarginBottom = Int(AppState.MarginTop / 2)
        AppState.MarginLeft = AppState.MarginTop - 1

        ' The grid stays hidden until its rows are rebuilt below.
        PreviewGrid.Visible = False

        PreviewGrid.RowCount = 1
        PreviewGrid.ColumnHeadersHeight = 30

        For i = 1 To PreviewGrid.RowCount
            j = i - 1
            PreviewGrid.Rows(j).Height = iH
            ' The loops address exactly five columns, 0 to 4, so the grid must have at least that
            ' many.
            For k1 = 0 To 4
                PreviewGrid.Item(k1, j).Value = ""
            Next k1
        Next i

        AppState.CurrentProjectName = AppState.CurrentProjectName

        PreviewGrid.ClearSelection()

        PreviewGrid.Visible = True

        WidthTextBox.Text = 0

    End Sub

#End Region

#Region "一覧を表示する"

    ''' <summary>
    ''' Rebuilds the grid with one row per CuttingData.SelectedRecords entry: column 0 shows the
    ''' 1-based position, columns 1 to 4 the file name, creation date, title and note, and
    ''' WidthTextBox shows RecordCount. Grid row t holds record t + 1, the offset
    ''' DeleteUnselectedRecords relies on when mapping selected rows back to records.
    ''' </summary>
    Private Sub FillGrid()

        Dim ix As Integer
        Dim iH As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k1 As Integer
        Dim s1 As Short

        Dim t2a As String
        Dim t2b As String
        Dim t3a As String
        Dim t3b As String

        Dim t As Integer

        iH = 19
        ix = PreviewGrid.Height
        AppState.MarginTop = Int((ix - 30) / iH)
        AppState.MarginBottom = Int(AppState.MarginTop / 2)
        AppState.MarginLeft = AppState.MarginTop - 1

        PreviewGrid.Visible = False

        PreviewGrid.RowCount = RecordCount
        PreviewGrid.ColumnHeadersHeight = 30

        ' Rows are first blanked and given the 19-pixel height, then filled by the second loop.
        For i = 1 To PreviewGrid.RowCount
            j = i - 1
            PreviewGrid.Rows(j).Height = iH
            For k1 = 0 To 4
                PreviewGrid.Item(k1, j).Value = ""
            Next k1
        Next i

        AppState.CurrentProjectName = AppState.CurrentProjectName

        t = 0

        t2a = ""
        t2b = ""
        t3a = ""
        t3b = ""

        s1 = 0

        For i = 1 To RecordCount

            t = i - 1

            t2a = CuttingData.SelectedRecords(i).FileName
            t2b = CuttingData.SelectedRecords(i).CreatedAt
            t3a = CuttingData.SelectedRecords(i).Title
            t3b = CuttingData.SelectedRecords(i).Note

            PreviewGrid.Item(0, t).Value = i
            PreviewGrid.Item(1, t).Value = t2a
            PreviewGrid.Item(2, t).Value = t2b
            PreviewGrid.Item(3, t).Value = t3a
            PreviewGrid.Item(4, t).Value = t3b

        Next i

        PreviewGrid.AlternatingRowsDefaultCellStyle.BackColor _
        = Color.LightGoldenrodYellow

        PreviewGrid.ClearSelection()

        PreviewGrid.Visible = True

        WidthTextBox.Text = RecordCount

    End Sub

#End Region

#Region "ヘッダークリック　古い→新しい"

    ''' <summary>
    ''' Runs whenever LandscapeRadio's Checked changes, in either direction, and acts only when
    ''' Status is "完了". It sorts the source records oldest first, refreshes through PopulateGrid,
    ''' and when listed records exist sorts them the same way and redraws the grid.
    ''' </summary>
    Private Sub OnSortAscendingClick(sender As Object, e As EventArgs) Handles LandscapeRadio.CheckedChanged

        Select Case Status

            Case Is = "完了"

                SortOrder = "古い→新しい"

                Call SortSourceAscending()
                ' 作成日のデータベース表示順を確認する。
                Call PopulateGrid()

                ' PopulateGrid runs before this test, so RecordCount is read as it stands after
                ' that call.
                If RecordCount >= 1 Then
                    Call SortRecordsAscending()
                    Call FillGrid()
                End If

        End Select

    End Sub

#End Region

#Region "ヘッダークリック　新しい→古い"

    ''' <summary>
    ''' Newest-first counterpart of OnSortAscendingClick, run on every Checked change of
    ''' PortraitRadio while Status is "完了".
    ''' </summary>
    Private Sub OnSortDescendingClick(sender As Object, e As EventArgs) Handles PortraitRadio.CheckedChanged

        Select Case Status

            Case Is = "完了"

                SortOrder = "新しい→古い"

                Call SortSourceDescending()
                ' 作成日のデータベース表示順を確認する。
                Call PopulateGrid()

                If RecordCount >= 1 Then
                    Call SortRecordsDescending()
                    Call FillGrid()
                End If

        End Select

    End Sub

#End Region

#Region "ヘッダークリック　比較第1キー"

    ''' <summary>
    ''' Orders CuttingData.SourceRecords(1..SourceCount) by CreatedAt, oldest first, with the same
    ''' gap sort as SortSelectionIndexes; whole records move, with SwapRecords(1) as the holding
    ''' slot. CreatedAt is compared with the &gt; operator, so the order is whatever that comparison
    ''' gives for its type.
    ''' </summary>
    Private Sub SortSourceAscending()

        ReDim CuttingData.SwapRecords(1)

        Dim swap As Single
        Dim hh As Single
        Dim rr As Single
        Dim gap As Single
        Dim i As Single
        Dim j As Single

        i = 1
        rr = SourceCount
        hh = rr
        gap = hh \ 2

        Do While gap > 0

            j = hh - gap

            Do

                swap = 0

                For i = 1 To j
                    If CuttingData.SourceRecords(i).CreatedAt > CuttingData.SourceRecords(i + gap).CreatedAt Then
                        CuttingData.SwapRecords(1) = CuttingData.SourceRecords(i)
                        CuttingData.SourceRecords(i) = CuttingData.SourceRecords(i + gap)
                        CuttingData.SourceRecords(i + gap) = CuttingData.SwapRecords(1)
                        swap = i
                    End If
                Next i

                j = swap - gap

            Loop Until swap = 0

            gap = gap \ 2

        Loop

    End Sub

    ''' <summary>
    ''' Mirror of SortSourceAscending with &lt; in the test, so later CreatedAt values come first.
    ''' </summary>
    Private Sub SortSourceDescending()

        ReDim CuttingData.SwapRecords(1)

        Dim swap As Single
        Dim hh As Single
        Dim rr As Single
        Dim gap As Single
        Dim i As Single
        Dim j As Single

        i = 1
        rr = SourceCount
        hh = rr
        gap = hh \ 2

        Do While gap > 0

            j = hh - gap

            Do

                swap = 0

                For i = 1 To j
                    If CuttingData.SourceRecords(i).CreatedAt < CuttingData.SourceRecords(i + gap).CreatedAt Then
                        CuttingData.SwapRecords(1) = CuttingData.SourceRecords(i)
                        CuttingData.SourceRecords(i) = CuttingData.SourceRecords(i + gap)
                        CuttingData.SourceRecords(i + gap) = CuttingData.SwapRecords(1)
                        swap = i
                    End If
                Next i

                j = swap - gap

            Loop Until swap = 0

            gap = gap \ 2

        Loop

    End Sub

#End Region

#Region "ヘッダークリック　比較第1キー 一覧"

    ''' <summary>
    ''' Same gap sort over CuttingData.SelectedRecords(1..RecordCount), the list shown in the grid,
    ''' oldest CreatedAt first.
    ''' </summary>
    Private Sub SortRecordsAscending()

        ReDim CuttingData.SwapRecords(1)

        Dim swap As Single
        Dim hh As Single
        Dim rr As Single
        Dim gap As Single
        Dim i As Single
        Dim j As Single

        i = 1
        rr = RecordCount
        hh = rr
        gap = hh \ 2

        Do While gap > 0

            j = hh - gap

            Do

                swap = 0

                For i = 1 To j
                    If CuttingData.SelectedRecords(i).CreatedAt > CuttingData.SelectedRecords(i + gap).CreatedAt Then
                        CuttingData.SwapRecords(1) = CuttingData.SelectedRecords(i)
                        CuttingData.SelectedRecords(i) = CuttingData.SelectedRecords(i + gap)
                        CuttingData.SelectedRecords(i + gap) = CuttingData.SwapRecords(1)
                        swap = i
                    End If
                Next i

                j = swap - gap

            Loop Until swap = 0

            gap = gap \ 2

        Loop

    End Sub

    ''' <summary>
    ''' Newest-first counterpart of SortRecordsAscending.
    ''' </summary>
    Private Sub SortRecordsDescending()

        ReDim CuttingData.SwapRecords(1)

        Dim swap As Single
        Dim hh As Single
        Dim rr As Single
        Dim gap As Single
        Dim i As Single
        Dim j As Single

        i = 1
        rr = RecordCount
        hh = rr
        gap = hh \ 2

        Do While gap > 0

            j = hh - gap

            Do

                swap = 0

                For i = 1 To j
                    If CuttingData.SelectedRecords(i).CreatedAt < CuttingData.SelectedRecords(i + gap).CreatedAt Then
                        CuttingData.SwapRecords(1) = CuttingData.SelectedRecords(i)
                        CuttingData.SelectedRecords(i) = CuttingData.SelectedRecords(i + gap)
                        CuttingData.SelectedRecords(i + gap) = CuttingData.SwapRecords(1)
                        swap = i
                    End If
                Next i

                j = swap - gap

            Loop Until swap = 0

            gap = gap \ 2

        Loop

    End Sub

#End Region

#Region "列選択　先頭クリック"

    ''' <summary>
    ''' CancelButton and PasteMenuItem both route to DeleteUnselectedRecords.
    ''' </summary>
    Private Sub OnRefreshClick(sender As Object, e As EventArgs) Handles CancelButton.Click

        DeleteUnselectedRecords()

    End Sub

#End Region

#Region "列選択　クリック"

    Private Sub OnRefreshMenuClick(sender As Object, e As EventArgs) Handles PasteMenuItem.Click

        DeleteUnselectedRecords()

    End Sub

#End Region

#Region "列選択　プロシージャ"

    ''' <summary>
    ''' Removes from CuttingData.SelectedRecords each record whose grid row index is in
    ''' AppState.PageBreakPositions(1..ChangeCount), keeps the rest in order, then redraws the grid
    ''' or clears it when none remain. Nothing happens unless there is at least one record and one
    ''' collected row. Example: 5 records with rows 1 and 3 collected drop records 2 and 4, leaving
    ''' old records 1, 3 and 5 as 1 to 3.
    ''' </summary>
    Private Sub DeleteUnselectedRecords()

        If RecordCount >= 1 And AppState.ChangeCount >= 1 Then

            AppState.RefreshCount = 0

            Select Case 6

                Case 6

                    PreviewGrid.ClearSelection()
                    ' エントリーをコピーする。
                    CuttingData.TempRecords = CuttingData.SelectedRecords.Clone()

                    Dim x1 As Short
                    Dim i As Integer
                    Dim x3 As Short
                    Dim iY As Integer
                    Dim jOn As String

                    ReDim CuttingData.SelectedRecords(RecordCount)

                    x1 = 0

                    jOn = ""

                    For i = 1 To RecordCount

                        jOn = "削除しない"

                        For iY = 1 To AppState.ChangeCount
                            ' Each collected row index passes through Str and back into a Short
                            ' before the compare.
                            x3 = Str(AppState.PageBreakPositions(iY))
                            ' Grid rows are 0-based and records 1-based, so row x3 is record x3 +
                            ' 1.
                            If i = x3 + 1 Then
                                jOn = "削除する"
                            End If
                        Next iY

                        Select Case jOn

                            Case Is = "削除する"

                            Case Is = "削除しない"

                                x1 = x1 + 1
                                ' エントリーを複写する。
                                CuttingData.SelectedRecords(x1) = CuttingData.TempRecords(i)

                        End Select

                    Next i

                    ' 一時配列を解放する。
                    CuttingData.TempRecords = Nothing

                    ' 件数を更新する。
                    RecordCount = x1
                    ' Trims the array to the kept count; index 0 still exists when RecordCount is
                    ' 0.
                    ReDim Preserve CuttingData.SelectedRecords(RecordCount)

                    Select Case RecordCount

                        Case Is = 0
                            Call ResetGrid()
                        Case Is >= 1
                            ' 一覧表示する。
                            Call FillGrid()

                    End Select

                Case 7

                    AppState.CurrentProjectName = AppState.CurrentProjectName

            End Select

        End If

    End Sub

#End Region

#Region "選択できる"

#Region "複合選択チェックボックス"

    ''' <summary>
    ''' On mouse-up over the grid, rebuilds AppState.PageBreakPositions from the cell selection:
    ''' each distinct row index is stored once from index 1, ChangeCount holds how many, and the
    ''' list is sorted ascending. Several selected cells in one row count once. Example: cells in
    ''' rows 4, 2 and 4 give positions 2 and 4 with ChangeCount 2.
    ''' </summary>
    Private Sub CollectSelectedRows(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PreviewGrid.MouseUp

        Dim dt As String
        Dim r As Integer
        Dim c1m As Integer
        Dim c2m As Integer

        Dim cl2 As DataGridViewCell

        If RecordCount >= 1 Then

            Dim i As Integer

            ' 選択セルの計数を初期値に設定する。
            r = 0
            ' 選択記録数を初期値に設定する。
            AppState.ChangeCount = 0
            ' 選択記録配列を初期値に設定する。
            AppState.PageBreakPositions = New Int32(AppState.ChangeCount) {}

            ' 選択セルをすべて調べる。
            For Each cl2 In PreviewGrid.SelectedCells

                ' 列番号を取得する。
                c2m = cl2.ColumnIndex
                ' 行番号を取得する。
                c1m = cl2.RowIndex

                r = r + 1

                Select Case r

                    Case Is = 1

                        ' 選択記録数に１を加算する。
                        AppState.ChangeCount = AppState.ChangeCount + 1
                        ' For the first cell the array is recreated with room for index 1; later
                        ' rows grow it by one with Preserve.
                        ReDim AppState.PageBreakPositions(AppState.ChangeCount)
                        ' 選択記録配列に選択行をコピーする。
                        AppState.PageBreakPositions(AppState.ChangeCount) = c1m

                    Case Else

                        dt = "不一致"

                        ' Linear search over the rows already kept, so the check is quadratic in
                        ' the number of distinct rows.
                        For i = 1 To AppState.ChangeCount

                            ' すでに選択配列に格納されている行番と比較する。
                            If c1m = AppState.PageBreakPositions(i) Then

                                dt = "一致"
                                Exit For

                            End If

                        Next i

                        Select Case dt

                            Case Is = "一致"
                            Case Is = "不一致"
                                ' 選択記録数を加算する。
                                AppState.ChangeCount = AppState.ChangeCount + 1
                                ReDim Preserve AppState.PageBreakPositions(AppState.ChangeCount)
                                ' 選択記録配列に選択行をコピーする。
                                AppState.PageBreakPositions(AppState.ChangeCount) = c1m

                        End Select

                End Select

            Next cl2

            ' Returns at once for fewer than two rows.
            Call SortSelectionIndexes()

            Dim dropName As String
            dropName = ""
            ' c2m and c1m hold the last cell the loop visited, or 0 and 0 when no cell was
            ' selected; a cell at column 0, row 0 empties the collected list, so a later removal
            ' does nothing.
            If c2m = 0 And c1m = 0 Then
                ' 選択記録を初期値に戻す。
                AppState.ChangeCount = 0
                ReDim AppState.PageBreakPositions(AppState.ChangeCount)
                dropName = dropName
            End If

        End If

    End Sub

#End Region

#End Region

#Region "印刷する"

    ''' <summary>
    ''' Prints straight away, then calls ExitApplication when PrintAction is "直ちに戻る"; any other
    ''' value leaves the form as it is.
    ''' </summary>
    Private Sub OnPrintClick(sender As Object, e As EventArgs) Handles AddColumnButton.Click

        AppState.Text38 = "印刷"

        Call ExecutePrint()

        Select Case PrintAction

            Case Is = "そのままの画面"

            Case Is = "直ちに戻る"

                Call ExitApplication()

        End Select

    End Sub

#End Region

#Region "印刷プレビュー"

    ''' <summary>
    ''' Sets the preview mode, so ExecutePrint shows the preview form instead of printing.
    ''' </summary>
    Private Sub OnPrintPreviewClick(sender As Object, e As EventArgs) Handles RemoveColumnButton.Click

        AppState.Text38 = "印刷ﾌﾟﾚﾋﾞｭｰ"

        Call ExecutePrint()

    End Sub

#End Region

#Region "印刷呼び出し"

    ''' <summary>
    ''' Prepares Document and, by AppState.Text38, which the two button handlers set first, either
    ''' hands it to the preview form or prints it; any other value only prepares. The paging fields
    ''' are reset here so each run starts at page 1, while the row data is built later when the
    ''' document raises BeginPrint.
    ''' </summary>
    Public Sub ExecutePrint()

        ' The dialog only receives the document and is not shown here, so printing uses the
        ' document's current printer settings.
        PrinterDialog.Document = Document

        PrinterDialog.AllowPrintToFile = False

        Document.OriginAtMargins = False

        Document.DocumentName = "よろずや2019 " & AppState.CustomerName & " 版・総合管理の印刷"

        ' 印刷情報を設定する。
        Call ComputeLayout()

        ' 面数を設定する。
        PageState = 1
        ' ステータスを設定する。
        ItemOffset = 0
        ' めくり開始項目を設定する。
        FirstPageRows = RowsPerPage
        ' めくり表示項目数を設定する。
        NextPageRows = RowsPerPage + 3
        ' 明細参照表タイトル印刷縦ポイントを設定する。
        MarginLeft = FooterHeight
        ' 複数面印刷の縦座標を設定する。
        PrintHeight = AppState.Measure03
        ' 複数面印刷の印字増分を設定する。
        PrintOffset = 0

        Select Case AppState.Text38

            Case Is = "印刷ﾌﾟﾚﾋﾞｭｰ"

                ' The preview control renders by running this document's BeginPrint and PrintPage
                ' handlers.
                My.Forms.PrintPreviewForm.PreviewControl.Document = Document
                AppState.Text45 = "Form21"
                My.Forms.PrintPreviewForm.Show()
                ' プレビューを表示させるのでこの画面を隠す。
                Hide()

            Case Is = "印刷"

                Document.Print()

        End Select

    End Sub

#End Region

#Region "印刷３"

    ''' <summary>
    ''' Derives the row layout from PrintSetup: rows of 5.7 fit between a 33 header and a bottom
    ''' allowance of Measure06 + 1.5, and their count becomes RowsPerPage. With PageHeight 297 and
    ''' Measure06 10: AvailableHeight 297 − 33 − 11.5 = 252.5, Int(252.5 / 5.7) = 44 rows, row block
    ''' ii 250.8, bottom gap t4 13.2, and HeaderHeight 297 − 13.2 − 250.8 = 33.0.
    ''' </summary>
    Private Sub ComputeLayout()

        HeaderHeight = 33
        RowHeight = 5.7
        FooterHeight = 25
        Dim t2 As Single
        t2 = AppState.Measure06 + 1.5

        AvailableHeight = PrintSetup.PageHeight - HeaderHeight - t2

        Dim count As Int16
        Dim ii As Single
        count = CType((Int(AvailableHeight / RowHeight)), Int16)

        ' 画面の高さを再度設定する。
        Dim t4 As Single

        ' Multiplying by 10, adding 0.5 and truncating rounds to one decimal, so a Single product
        ' such as 44 × 5.7 that may not come out exactly is settled at 250.8.
        ii = CType(Int(count * RowHeight * 10 + 0.5) / 10, Single)

        RowsPerPage = count
        t4 = CType(((Int(((PrintSetup.PageHeight - ii - HeaderHeight) * 10 + 0.5))) / 10), Single)

        AppState.CurrentProjectName = AppState.CurrentProjectName

        HeaderHeight = CType(((Int(((PrintSetup.PageHeight - t4 - ii) * 10 + 0.5))) / 10), Single)

        AppState.CurrentProjectName = AppState.CurrentProjectName

        Dim t10 As Single
        ' Measure03 is PageWidth less the 25 footer height and Measure05 + 1.5; width 210 with
        ' Measure05 10 gives 173.5, which ExecutePrint copies into PrintHeight.
        t10 = AppState.Measure05 + 1.5
        ' 下端の座標を設定する。
        AppState.Measure03 = PrintSetup.PageWidth - FooterHeight - t10
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

#End Region

#Region "印刷４放り投げ"

    ''' <summary>
    ''' Builds CuttingData.PrintRows for a print run: for each listed record it loads the record's
    ''' file, adds one row per loaded item with figures from an optional per-item detail file, then
    ''' a subtotal row, and after all records one grand-total row. PrintRowCount ends as the row
    ''' count and the array is trimmed to it.
    ''' </summary>
    Private Sub BuildPrintData()

        Me.Cursor = Cursors.WaitCursor
        AppState.Text37 = CopiesTextBox.Text

        Dim key_current As String
        Dim ix As Int32
        Dim fr As String
        Dim file_path As String
        Dim proce As String
        Dim it As String
        Dim ff As String
        Dim file_data As String
        Dim hf As String
        Dim Data() As String

        Dim kensu As Short
        Dim kosu As Short

        Dim pl_kosu_sum As Single
        Dim pl_metre_sum As Single
        Dim pl_ratio_sum As Single
        Dim pl_heikin As Single

        Dim kosu_sum As Single
        Dim metre_sum As Single
        Dim ratio_sum As Single

        Dim kikaku As String
        Dim shiyou As String
        Dim kazu As Short
        Dim metre As Single
        Dim nagasa As Single
        Dim sd As String
        Dim zs As String
        Dim bangou As String
        Dim exists As Boolean
        Dim file_no As Short

        Dim kubun As String
        Dim gyo_su As Short
        Dim zahyo_x As Single
        Dim zahyo_y As Single
        Dim waku As String
        Dim hj As String
        Dim chushi_temp As String
        Dim chushi_kensu As Short
        Dim kosu_temp As Short
        Dim sum_temp As Single
        Dim metre_sum2 As Single
        Dim kekka As Single
        Dim metre_temp As Single

        Dim column_temp As String

        ix = 0
        key_current = ""
        proce = ""
        ff = ""
        it = ""
        kosu = 0

        ' 分割用配列の最大要素数を設定する。
        ReDim Data(10)

        kosu_sum = 0
        metre_sum = 0
        ratio_sum = 0
        kensu = 0

        ' 明細一覧配列の初期要素数を設定する。
        ReDim CuttingData.PrintRows(500)

        ' 印字件数を初期値にする。
        PrintRowCount = 0

        ' Conditions and the "F21" settings are loaded once, before any record is read.
        Call LoadConditions()

        fr = "F21"

        My.Forms.PartMaterialSortForm.LoadSettingsFile(fr)

        ' 一覧の各項目を処理する。
        For ija As Integer = 1 To RecordCount

            key_current = CuttingData.SelectedRecords(ija).FileName
            proce = CuttingData.SelectedRecords(ija).CreatedAt
            ff = CuttingData.SelectedRecords(ija).Title
            it = CuttingData.SelectedRecords(ija).Note
            kosu = CuttingData.SelectedRecords(ija).Quantity
            kensu = ija

            Data = Split(key_current, ".")
            ' file_data is the file name up to its first dot: "A123.dat" gives "A123"; a name
            ' without a dot is used whole.
            file_data = Data(0)

            ' ファイル呼び出しする。
            AppState.DrawingNumber = "新規"
            ' Option06 names the record's file inside ReportFolder for
            ' MainForm.LoadRecordsFromFile; the items read below are
            ' CuttingData.gr_tasho_col(1..AppState.Flag01) as they stand after these two loads.
            AppState.Option06 = AppState.ReportFolder & "\" & key_current
            My.Forms.MainForm.LoadRecordsFromFile()
            AppState.PageCount = AppState.CopyCount
            Call LoadRecords()
            ' The array grows so that this file's rows, its 小計 and the 合計 still fit.
            If PrintRowCount + AppState.Flag01 + 2 > UBound(CuttingData.PrintRows) Then ReDim Preserve CuttingData.PrintRows(PrintRowCount + AppState.Flag01 + 500)

            ' Per-record sums restart here while the grand totals keep running across records.
            pl_kosu_sum = 0
            pl_metre_sum = 0
            pl_ratio_sum = 0
            pl_heikin = 0

            For i As Integer = 1 To AppState.Flag01

                kikaku = CuttingData.gr_tasho_col(i).ItemName
                shiyou = CuttingData.gr_tasho_col(i).size_name
                kazu = CuttingData.gr_tasho_col(i).Quantity
                metre = CuttingData.gr_tasho_col(i).Weight
                nagasa = CuttingData.gr_tasho_col(i).UnitWeight
                sd = CuttingData.gr_tasho_col(i).Material
                zs = CuttingData.gr_tasho_col(i).CalcMethod
                bangou = CuttingData.gr_tasho_col(i).SortKey

                ' 明細ファイル名を整定する。
                file_path = AppState.ReportFolder & "\" & file_data & ".J" & i.ToString().PadLeft(2, "0"c)

                ' 明細ファイルの存在を確認する。
                exists = My.Computer.FileSystem.FileExists(file_path)

                metre_sum2 = 0
                sum_temp = 0
                metre_temp = 0

                ' The detail file is file_data plus ".J" and the item number padded to two digits,
                ' so item 3 of "A123" reads "A123.J03" and item 100 "A123.J100"; when it is
                ' missing, the row's Rate and Total stay 0.
                If exists = True Then
                    ' ファイルを開く。
                    file_no = FreeFile()
                    ' Lines must come in this fixed order; each is read to reach the later ones,
                    ' but only sum_temp and metre_sum2 feed the row, and a non-numeric line where
                    ' a number is expected makes its CType throw.
                    FileOpen(file_no, file_path, OpenMode.Input)

                    hf = LineInput(file_no)
                    kubun = hf

                    hf = LineInput(file_no)
                    gyo_su = CType(hf, Int16)

                    ' 対象位置X座標。実数。
                    hf = LineInput(file_no)
                    zahyo_x = CType(hf, Single)

                    ' 対象位置Y座標。実数。
                    hf = LineInput(file_no)
                    zahyo_y = CType(hf, Single)

                    ' 枠線種別。文字列。
                    hf = LineInput(file_no)
                    waku = hf

                    hf = LineInput(file_no)
                    hj = hf

                    hf = LineInput(file_no)
                    chushi_temp = hf

                    ' 第１除外項目数を読み込み、その数だけ読み飛ばす。
                    hf = LineInput(file_no)
                    chushi_kensu = CType(hf, Int16)
                    For k As Integer = 1 To chushi_kensu
                        hf = LineInput(file_no)
                    Next k

                    hf = LineInput(file_no)
                    chushi_temp = hf

                    ' 第２除外項目数を読み込み、その数だけ読み飛ばす。
                    hf = LineInput(file_no)
                    kosu_temp = CType(hf, Int16)
                    For k As Integer = 1 To kosu_temp
                        hf = LineInput(file_no)
                    Next k

                    hf = LineInput(file_no)
                    sum_temp = CType(hf, Single)

                    hf = LineInput(file_no)
                    chushi_temp = hf

                    hf = LineInput(file_no)
                    metre_sum2 = CType(hf, Single)

                    hf = LineInput(file_no)
                    kekka = CType(hf, Single)

                    ' ファイルを閉じる。
                    FileClose(file_no)

                End If

                PrintRowCount = PrintRowCount + 1

                CuttingData.PrintRows(PrintRowCount).RecordNo = kensu
                CuttingData.PrintRows(PrintRowCount).FileName = file_data
                CuttingData.PrintRows(PrintRowCount).Title = ff
                CuttingData.PrintRows(PrintRowCount).Note = it
                CuttingData.PrintRows(PrintRowCount).ItemNo = i
                CuttingData.PrintRows(PrintRowCount).Material = sd
                CuttingData.PrintRows(PrintRowCount).ItemName = kikaku
                CuttingData.PrintRows(PrintRowCount).Amount = metre
                CuttingData.PrintRows(PrintRowCount).Length = nagasa
                ' Ratio is Weight over UnitWeight rounded to two decimals: 12.5 / 3 = 4.1666…
                ' gives Int(416.67 + 0.5) / 100 = 4.17; these are Single values, so a zero
                ' UnitWeight yields a non-finite result rather than an exception.
                metre_temp = CType(Int((metre / nagasa * 100) + 0.5) / 100, Single)
                CuttingData.PrintRows(PrintRowCount).Ratio = metre_temp
                CuttingData.PrintRows(PrintRowCount).Rate = metre_sum2
                CuttingData.PrintRows(PrintRowCount).Total = sum_temp
                CuttingData.PrintRows(PrintRowCount).Remark = ""

                ' Amount sums add Weight, Total sums add the detail file's sum_temp, and Ratio
                ' sums add the rounded ratios, both per record and overall.
                pl_kosu_sum = pl_kosu_sum + metre
                pl_metre_sum = pl_metre_sum + sum_temp
                pl_ratio_sum = pl_ratio_sum + metre_temp
                kosu_sum = kosu_sum + metre
                metre_sum = metre_sum + sum_temp
                ratio_sum = ratio_sum + metre_temp

                AppState.CurrentProjectName = AppState.CurrentProjectName

            Next i

            ' pl_heikin is the record's Weight sum as a percentage of its detail sum, truncated to
            ' one decimal: 12.5 against 40 gives Int(312.5) / 10 = 31.2; it is 0 unless both sums
            ' are positive.
            If pl_kosu_sum > 0 And pl_metre_sum > 0 Then

                ' 比率を算出し、小数点第２位以下切り捨てする。
                pl_heikin = Int(pl_kosu_sum / pl_metre_sum * 100 * 10) / 10

            Else
                pl_heikin = 0
            End If

            PrintRowCount = PrintRowCount + 1

            CuttingData.PrintRows(PrintRowCount).RecordNo = 0
            CuttingData.PrintRows(PrintRowCount).FileName = ""
            CuttingData.PrintRows(PrintRowCount).Title = ""
            CuttingData.PrintRows(PrintRowCount).Note = ""
            CuttingData.PrintRows(PrintRowCount).ItemNo = 0
            CuttingData.PrintRows(PrintRowCount).Material = ""

            ' Records whose Weight sum is below 1, including ones with no items, still get this
            ' row, only without the 小計 label.
            If pl_kosu_sum >= 1 Then
                CuttingData.PrintRows(PrintRowCount).ItemName = "小　　計"
            Else
                CuttingData.PrintRows(PrintRowCount).ItemName = ""
            End If

            CuttingData.PrintRows(PrintRowCount).Amount = pl_kosu_sum
            CuttingData.PrintRows(PrintRowCount).Ratio = pl_ratio_sum
            CuttingData.PrintRows(PrintRowCount).Rate = pl_heikin
            CuttingData.PrintRows(PrintRowCount).Total = pl_metre_sum
            CuttingData.PrintRows(PrintRowCount).Remark = ""

            AppState.CurrentProjectName = AppState.CurrentProjectName

        Next ija

        ' The grand-total row has Rate 0; no overall percentage is computed.
        PrintRowCount = PrintRowCount + 1
        CuttingData.PrintRows(PrintRowCount).RecordNo = 0
        CuttingData.PrintRows(PrintRowCount).FileName = ""
        CuttingData.PrintRows(PrintRowCount).Title = ""
        CuttingData.PrintRows(PrintRowCount).Note = ""
        CuttingData.PrintRows(PrintRowCount).ItemNo = 0
        CuttingData.PrintRows(PrintRowCount).Material = ""
        CuttingData.PrintRows(PrintRowCount).ItemName = "合　　計"
        CuttingData.PrintRows(PrintRowCount).Amount = kosu_sum
        CuttingData.PrintRows(PrintRowCount).Ratio = ratio_sum
        CuttingData.PrintRows(PrintRowCount).Rate = 0
        CuttingData.PrintRows(PrintRowCount).Total = metre_sum
        CuttingData.PrintRows(PrintRowCount).Remark = ""

        ' Drops unused slots; with no records the array holds only the total row at index 1.
        ReDim Preserve CuttingData.PrintRows(PrintRowCount)

        Me.Cursor = Cursors.Default

        For i As Integer = 1 To PrintRowCount

            CellText = Trim(CuttingData.PrintRows(i).ItemName)

            ' Names starting with "PL" are cut at the first "x", so "PL9x150" prints as "PL9".
            If Mid(CellText, 1, 2) = "PL" Then
                Data = Split(CellText, "x")
                column_temp = Data(0)
                CuttingData.PrintRows(i).ItemName = column_temp
            End If

        Next i

    End Sub

#End Region

#Region "印刷放り投げ呼び出し"

    ''' <summary>
    ''' BeginPrint fires before the first PrintPage of every print or preview render, so the rows
    ''' are rebuilt from the current list each time.
    ''' </summary>
    Private Sub OnBeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles Document.BeginPrint

        Call BuildPrintData()

    End Sub

#End Region

#Region "明細行印刷"

    ''' <summary>
    ''' Draws one page per call: the first page gets DrawDateStamp and rows 1 to FirstPageRows,
    ''' later pages get DrawTitleStamp and up to NextPageRows rows, with PrintItems reading the
    ''' shared row-range fields. With 120 rows and RowsPerPage 44, page 1 prints 1–44 with 76 left,
    ''' page 2 prints 45–91 with 29 left, and page 3 prints 92–120 and ends the document.
    ''' </summary>
    Private Sub OnPrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles Document.PrintPage

        ' 印刷用の Graphics を取得。
        Dim gr As Object = MillimeterGraphics.Wrap(e.Graphics)
        ' 用紙の左上を原点とする。
        Document.OriginAtMargins = False
        ' 原点を座標変換
        gr.TranslateTransform(AppState.Measure01 * -1, AppState.Measure02 * -1)
        ' Graphics の座標単位を mm にする。
        gr.PageUnit = GraphicsUnit.Millimeter

        ' 印刷面として場合分けする。
        Select Case PageState

            Case 1

                PageRowStart = FirstPageRows + 1

                ' 1面目は、ヘッド、データ行を印字する。
                Call DrawDateStamp(gr)

                PageFirstRow = 1
                ' Rows beyond the first page; zero or below means everything fits on page 1.
                RemainingRows = PrintRowCount - FirstPageRows
                If RemainingRows > 0 Then
                    PageLastRow = FirstPageRows
                    PageEndRow = PageLastRow
                    PageContinuation = "継続"
                Else
                    PageLastRow = PrintRowCount
                    PageEndRow = PageLastRow
                    PageContinuation = "終了"
                End If
                AppState.CurrentProjectName = AppState.CurrentProjectName

                ' 明細項目印刷。
                Call PrintItems(gr)

                PageState = PageState + 1

                ' On "終了" HasMorePages keeps its default False, which makes this the last page.
                Select Case PageContinuation

                    Case Is = "継続"

                        e.HasMorePages = True

                    Case Is = "終了"

                End Select
                AppState.CurrentProjectName = AppState.CurrentProjectName

            Case Else

                PageRowStart = NextPageRows + 1

                ' 2面目以降は、項目名称を付与する。
                Call DrawTitleStamp(gr)

                ' Continues right after the previous page's last row.
                PageFirstRow = PageEndRow + 1
                ' Subtracting before the test leaves the rows beyond this page: with 91 rows, page
                ' 2 starts at 45, leaves 0, and so ends at row 91.
                RemainingRows = RemainingRows - NextPageRows

                If RemainingRows > 0 Then
                    PageLastRow = PageFirstRow + NextPageRows - 1
                    PageEndRow = PageLastRow
                    PageContinuation = "継続"
                Else
                    PageLastRow = PrintRowCount
                    PageEndRow = PageLastRow
                    PageContinuation = "終了"
                End If

                Call PrintItems(gr)

                PageState = PageState + 1

                Select Case PageContinuation

                    Case Is = "継続"

                        e.HasMorePages = True

                    Case Is = "終了"

                        ' 最後の面。

                End Select
                AppState.CurrentProjectName = AppState.CurrentProjectName

        End Select

    End Sub

#End Region

End Class
