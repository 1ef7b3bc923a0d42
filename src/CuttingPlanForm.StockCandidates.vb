' Keeps a list of stock-length candidates, each holding a length, a quantity and a back-calculated
' quantity, in 1-based arrays counted by AppState.Count06 and AppState.Count05 with index 0
' unused. Candidates come from a built-in set of default lengths or from one of eight numbered
' files in AppState.MemoFolder. The user can add, edit, delete or clear them, and the list can be
' written back to those files. New entries are typed in two steps, length box then quantity box,
' and _entryMode decides whether the quantity step adds or edits. Add and edit re-sort the list
' longest first and redraw SecondaryGrid. The form also lists stock rows with a total, switches a
' settings tab panel, prints, and takes sort options and cutting-margin values.
Imports System.Drawing.Printing

Partial Public Class CuttingPlanForm
    Inherits Form

#Region " Dim "
    ''' <summary>
    ''' Tab index of MainTabs, saved when the settings panel closes and restored when it opens
    ''' again.
    ''' </summary>
    Dim _quantity As Integer '設定画面のタブ選択位置を保存
    Dim _printPlacement As String '部品名の印刷位置を保存
    Dim _lengthSortOrder As String '長さの大小並び順を保存
    Dim _dateText As String '印刷内容名
    Dim _pageNumber2 As Integer '印刷ページｶｳﾝﾀ
    ''' <summary>
    ''' Quantity accepted by OnQuantityKeyPress; AddOrMergeItem and ApplyEditedItem read it.
    ''' </summary>
    Dim _entryQuantity As Integer '素材候補　登録修正のための本数入力値
    ''' <summary>
    ''' Set by each file button handler just before LoadCandidateFile or SaveCandidateFile, which
    ''' build the path from it.
    ''' </summary>
    Dim _candidateFileName As String '素材候補ファイル名受渡し
    ''' <summary>
    ''' Length accepted by OnLengthKeyPress, already rounded to one decimal and within 10 to 30000.
    ''' </summary>
    Dim _entryLength As Single '素材候補　登録修正のための素材長入力値
    ''' <summary>
    ''' Holds the 1-based number of the candidate last clicked in SecondaryGrid; 0 means no
    ''' selection, and LoadCandidateFile resets it to 0.
    ''' </summary>
    Dim _discountRate As Single '素材候補一覧表で選択された行番号
    ''' <summary>
    ''' Either "素材種類の追加入力", "素材種類の修正入力" or empty; only the first two make the quantity Enter key
    ''' change the list.
    ''' </summary>
    Dim _entryMode As String '素材候補登録修正分け用
    ''' <summary>
    ''' Toggled between "非表示" and "表示中" by OnSettingsToggleClick; any other value makes that handler
    ''' do nothing.
    ''' </summary>
    Dim _headerText As String '設定画面の表示状態
#End Region

#Region " Private Sub 入力表の行数と高さを設定し、値を初期設定する"
    Private Sub RefreshStockGrid()
        AppState.Mode01 = AppState.Mode01

        '行数と高さを表示に合わせて設定し、値を初期化する
        Dim weight As Integer, rowIndex As Integer '行順取得用
        Dim rowHeight As Integer = 19 '行の高さ
        Dim gridHeight As Integer = DetailGrid.Height '現在の高さを取得
        ' Counts the rows that fit below the 30-pixel header, e.g. a 220-pixel grid gives Int(190
        ' / 19) = 10 rows, so MarginBottom becomes 5 and MarginLeft 9.
        AppState.MarginTop = Int((gridHeight - 30) / rowHeight) '現在の高さに入りきる行数
        AppState.MarginBottom = Int(AppState.MarginTop / 2) 'その１／２
        AppState.MarginLeft = AppState.MarginTop - 1 '最大行インデックス

        '初期化
        DetailGrid.Visible = False '表示を消す
        DetailGrid.RowCount = AppState.Count05 '行数をデーターに合わせる
        DetailGrid.ColumnHeadersHeight = 30 'ヘッダー行の高さを設定

        '最初の行から最後の行まで
        For i1 As Integer = 1 To DetailGrid.RowCount '繰り返し
            rowIndex = i1 - 1 '行インデックス振替え
            DetailGrid.Rows(rowIndex).Height = rowHeight '行の高さ設定
            ' Clears only columns 0 to 2, the ones this method fills.
            For i2 As Integer = 0 To 2 'セルへの列インデックス
                '文字と値をクリヤーする
                DetailGrid(i2, rowIndex).Value = ""
            Next i2
        Next i1
        ' Stage collects the sum of every row's Count, e.g. counts 1200 and 800 give 2000 in
        ' FooterLabel.
        AppState.Stage = 0 '素材重量の合計クリヤー
        '表示し、データーから詳細をセットしなおす
        For i1 As Integer = 1 To AppState.Count05 '行の範囲で繰り返し
            rowIndex = i1 - 1 '行インデックス振替え
            DetailGrid(0, rowIndex).Value = i1 '列00:行順
            Dim length As Single
            ' StockRows is 1-based, so array entry i1 goes to grid row i1 - 1.
            length = CuttingData.StockRows(i1).Length
            DetailGrid(1, rowIndex).Value = length.ToString("#,##0.0") '列01:素材長さ
            weight = CuttingData.StockRows(i1).Count
            ' With the "#,###" format a count of 0 shows as an empty cell rather than "0".
            DetailGrid(2, rowIndex).Value = weight.ToString("#,###") '列02:素材重量
            AppState.Stage = AppState.Stage + weight
        Next i1
        DetailGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow '行色変え

        DetailGrid.Visible = True
        FooterLabel.Text = AppState.Stage

    End Sub
#End Region

#Region " Private Sub 素材データーふるい分け選択ソート "
    ''' <summary>
    ''' Sorts StockRows(1..Count05) into descending Length with a shrinking gap: gap starts at
    ''' Count05 \ 2 and halves until 0. At each gap the pass repeats, scanning only up to the last
    ''' swap position minus the gap, until a pass makes no swap. With 0 or 1 rows the gap is 0 and
    ''' nothing moves.
    ''' </summary>
    Private Sub SortStockByLength()

        '要素を間隔を空けた二つのグループに分け、それぞれのグループで比較して交換し、
        'さらに間隔を半分にして同じことを繰り返すことで長い順に並びかえる。

        ReDim CuttingData.SwapRows(1) '交換用の入れ物
        Dim total As Single
        Dim count, gap, limit As Single
        Dim lastSwap As Single
        Dim i As Single = 1

        total = AppState.Count05 '全体の数
        count = total '全体の数を並び替える要素の数に設定
        ' "\" is integer division even on Single operands, e.g. 5 rows give a first gap of 2, then
        ' 1, then 0.
        gap = count \ 2 '全体の数を２で割った数をセット
        '間隔を０以下になるまで半分づつにして比較を繰り返す
        Do Until gap <= 0
            limit = count - gap
Retry_:
            lastSwap = 0 '最後に交換した位置
            ' Example with lengths 8000, 12000, 9000: gap 1, limit 2; i = 1 swaps to 12000, 8000,
            ' 9000, and i = 2 swaps to 12000, 9000, 8000 with lastSwap 2. The retry pass runs to 1
            ' and finds no swap, and then the gap becomes 0.
            For i = 1 To limit
                If CuttingData.StockRows(i).Length < CuttingData.StockRows(i + gap).Length Then
                    CuttingData.SwapRows(1) = CuttingData.StockRows(i)
                    CuttingData.StockRows(i) = CuttingData.StockRows(i + gap)
                    CuttingData.StockRows(i + gap) = CuttingData.SwapRows(1)
                    lastSwap = i
                End If
            Next
            ' Limiting the next pass to lastSwap - gap keeps it from rescanning the tail; when
            ' lastSwap is 0 the GoTo is skipped and the gap halves.
            limit = lastSwap - gap
            If lastSwap <> 0 Then GoTo Retry_
            gap = gap \ 2
        Loop
    End Sub
#End Region


#Region " Private Sub 素材候補の初期値セット"
    ''' <summary>
    ''' Builds a default candidate list from lengths that fall by 1000 from 12000 down to 8000. That
    ''' gives 5 entries (12000, 11000, 10000, 9000, 8000), already longest first, each with quantity
    ''' 9999. The array is sized to 6, so index 6 stays unused while Count06 is 5.
    ''' </summary>
    Private Sub InitializeDefaultItems(ByVal sender As Object, _
         ByVal e As System.EventArgs) Handles PrintButton.Click
        AppState.Count06 = 0
        ReDim CuttingData.Candidates(6)
        Dim sizm12 As Integer = 12000
        Do
            AppState.Count06 = AppState.Count06 + 1 '素材番号の更新
            CuttingData.Candidates(AppState.Count06).Length = sizm12
            CuttingData.Candidates(AppState.Count06).Quantity = 9999 '素材本数の初期設定
            CuttingData.Candidates(AppState.Count06).CalculatedQuantity = 9999 '重量からの逆算本数の初期設定
            sizm12 = sizm12 - 1000
        Loop Until sizm12 < 8000
        RefreshCandidateGrid()

    End Sub
#End Region

#Region " Private Sub 素材候補ファイル0読込み"
    ''' <summary>
    ''' Each of the eight load handlers differs only in the file number it puts in
    ''' _candidateFileName before loading and redrawing the grid.
    ''' </summary>
    Private Sub OnCandidateFile0Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles PreviousButton.Click
        _candidateFileName = "F10_素材候補0.DAT"
        LoadCandidateFile()
        RefreshCandidateGrid()

    End Sub
#End Region

#Region " Private Sub 素材候補ファイル1読込み"
    Private Sub OnCandidateFile1Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles RemoveButton.Click
        _candidateFileName = "F10_素材候補1.DAT"
        LoadCandidateFile()
        RefreshCandidateGrid()

    End Sub
#End Region

#Region " Private Sub 素材候補ファイル2読込み"
    Private Sub OnCandidateFile2Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles EditButton.Click

        _candidateFileName = "F10_素材候補2.DAT"
        LoadCandidateFile()
        RefreshCandidateGrid()

    End Sub
#End Region

#Region " Private Sub 素材候補ファイル3読込み"
    Private Sub OnCandidateFile3Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles DeleteButton.Click
        _candidateFileName = "F10_素材候補3.DAT"
        LoadCandidateFile()
        RefreshCandidateGrid()
    End Sub
#End Region

#Region " Private Sub 素材候補ファイル4読込み"
    Private Sub OnCandidateFile4Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles CopyButton.Click
        _candidateFileName = "F10_素材候補4.DAT"
        LoadCandidateFile()
        RefreshCandidateGrid()
    End Sub
#End Region

#Region " Private Sub 素材候補ファイル5読込み"
    Private Sub OnCandidateFile5Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles PasteButton.Click
        _candidateFileName = "F10_素材候補5.DAT"
        LoadCandidateFile()
        RefreshCandidateGrid()
    End Sub

#End Region

#Region " Private Sub 素材候補ファイル6読込み"
    Private Sub OnCandidateFile6Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles ResizeButton.Click
        _candidateFileName = "F10_素材候補6.DAT"
        LoadCandidateFile()
        RefreshCandidateGrid()
    End Sub
#End Region

#Region " Private Sub 素材候補ファイル7読込み"
    Private Sub OnCandidateFile7Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles RotateButton.Click
        _candidateFileName = "F10_素材候補7.DAT"


        LoadCandidateFile()
        RefreshCandidateGrid()

    End Sub
#End Region


#Region " 素材候補を読込みセット"
    ''' <summary>
    ''' Reads the file named by _candidateFileName. Each line must be "length,quantity", the same
    ''' form SaveCandidateFile writes, and a line without a comma fails at fields(1). Quantity and
    ''' CalculatedQuantity both get the file's quantity, since the calculated value is not stored in
    ''' the file. The entries are kept in file order and not re-sorted.
    ''' </summary>
    Private Sub LoadCandidateFile()

        'LoadCandidateFile()で素材候補ファイルを読み、素材番号と値(材長と本数)をセット
        'RefreshCandidateGrid()で素材候補一覧表を表示する

        AppState.StatusNote = "未選択"
        ' Clearing the selection makes edit and delete show their guidance until a row is clicked
        ' again.
        _discountRate = 0

        'ファイルから素材候補一覧表に素材データーを転送
        Dim fno As Integer '番号
        Dim lineText, bya As String
        lineText = "" '行
        bya = "" '読み込んだ行
        fno = FreeFile() 'ファイルオブジェクトに使われていない番号
        'パス名にファイル名をアサインしてオープン
        Dim fpn As String
        fpn = AppState.MemoFolder & "\" & _candidateFileName
        ' FileOpen raises an exception if the file does not exist, so the load stops before
        ' Count06 is reset.
        FileOpen(fno, fpn, OpenMode.Input)
        AppState.Count06 = 0 '素材番号
        Dim fields(2) As String 'stringの一次元動的配列
        ' Starts with room for 20 entries at indexes 1..20 and grows while reading. The ReDim
        ' Preserve after reading trims the array to the number of lines read. An empty file leaves
        ' Count06 at 0.
        ReDim CuttingData.Candidates(20) '素材数の入れ物を空にし初期化
        While EOF(fno) = False
            bya = LineInput(fno) 'コンマ区切りの行を取得
            fields = Split(bya, ",") 'コンマで分ける
            AppState.Count06 = AppState.Count06 + 1
            ' Doubles the capacity when it runs out, e.g. the 21st line grows the array to index
            ' 42.
            If AppState.Count06 > UBound(CuttingData.Candidates) Then ReDim Preserve CuttingData.Candidates(AppState.Count06 * 2)
            CuttingData.Candidates(AppState.Count06).Length = CSng(fields(0).ToString) '素材長さ
            CuttingData.Candidates(AppState.Count06).Quantity = CInt(fields(1).ToString) '素材本数を入れておく
            CuttingData.Candidates(AppState.Count06).CalculatedQuantity = CInt(fields(1).ToString) '重量から逆算した本数を入れておく
        End While
        Dim tig(0) As Integer 'FileClose()の引き数を設定
        tig(0) = fno 'その引き数にファイルオブジェクト番号を設定
        FileClose(tig) 'ファイルcloseを行う
        ' Trims the array back so that UBound(Candidates) equals Count06.
        ReDim Preserve CuttingData.Candidates(AppState.Count06) 'ファイル読込み終わり番号で再設定
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub
#End Region


#Region " 素材候補一覧表示"
    ''' <summary>
    ''' Sizes SecondaryGrid to Count06 rows and writes number, length, quantity and back-calculated
    ''' quantity into columns 0 to 3 from Candidates(1..Count06). The row-fit values in AppState are
    ''' worked out the same way as in RefreshStockGrid, from this grid's height. Callers change
    ''' Candidates and Count06 first and then call this to show the result.
    ''' </summary>
    Private Sub RefreshCandidateGrid()

        '素材候補一覧表の行数と高さを表示に合わせて設定する
        Dim i1, rowIndex, in1 As Integer
        Dim rowHeight As Integer = 19 '行の高さ
        Dim gridHeight As Integer = SecondaryGrid.Height '現在の高さを取得
        AppState.MarginTop = Int((gridHeight - 30) / rowHeight) '現在の高さに入りきる行数
        AppState.MarginBottom = Int(AppState.MarginTop / 2) 'その１／２
        AppState.MarginLeft = AppState.MarginTop - 1 '最大行インデックス

        '現素材候補一覧表の内容を消す
        SecondaryGrid.Visible = False '表示クリヤー
        SecondaryGrid.RowCount = AppState.Count06 '行数をデーターに合わせる
        SecondaryGrid.ColumnHeadersHeight = 30 'ヘッダー行の高さを設定

        Dim calcQuantity As Integer

        For i1 = 1 To SecondaryGrid.RowCount
            rowIndex = i1 - 1 '行インデックス振り替え

            '行ごとの高さ設定
            SecondaryGrid.Rows(rowIndex).Height = rowHeight

            ' The clearing pass covers columns 0 to 2 only; column 3 is overwritten in the next
            ' loop for every row that has data.
            For in1 = 0 To 2 '素材候補欄の文字と値をクリヤーする:列n(0～2)
                SecondaryGrid(in1, rowIndex).Value = ""
            Next in1
        Next i1

        For i1 = 1 To AppState.Count06
            rowIndex = i1 - 1 '行インデックス振り替え

            SecondaryGrid(0, rowIndex).Value = i1            '列00:行順(番号)
            Dim length As Single
            length = CuttingData.Candidates(i1).Length
            ' Formats with thousands separators and one decimal, e.g. 12000 shows as "12,000.0".
            SecondaryGrid(1, rowIndex).Value = length.ToString("#,##0.0") '列01:素材長さ
            Dim quantity As Integer
            quantity = CuttingData.Candidates(i1).Quantity
            SecondaryGrid(2, rowIndex).Value = quantity.ToString    '列02:素材本数
            calcQuantity = CuttingData.Candidates(i1).CalculatedQuantity
            SecondaryGrid(3, rowIndex).Value = calcQuantity.ToString    '列03:重量から逆算した本数
        Next i1

        SecondaryGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow '行色変え

        SecondaryGrid.Visible = True
        ' No row is left selected after a redraw, so edit and delete depend on a fresh click that
        ' sets _discountRate.
        SecondaryGrid.ClearSelection()

    End Sub
#End Region

#Region " 素材候補 登録入力"
    ''' <summary>
    ''' Starts add mode. The length box gets the warning color and focus, and the chain then runs
    ''' length Enter, quantity Enter, AddOrMergeItem.
    ''' </summary>
    Private Sub OnAddTypeClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles ExportButton.Click

        _entryMode = "素材種類の追加入力"
        FilterTextBox.BackColor = AppState.WarningColor : FilterTextBox.Focus()

    End Sub
#End Region

#Region " 素材候補 素材長さ入力"
    ''' <summary>
    ''' On Enter, accepts a length from 10 to 30000 after rounding to one decimal, then hands focus
    ''' to the quantity box. Out-of-range text, including text Val reads as 0, shows a message and
    ''' empties the box. The "*" key empties the box, and other keys pass through unchanged.
    ''' </summary>
    Private Sub OnLengthKeyPress(ByVal sender As Object, _
          ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FilterTextBox.KeyPress
        '素材長入力時の制御
        '入力後[return]で素材長さが範囲内なら値を得、次の本数入力へ進む
        '値が範囲外であればエラーメッセージを出す

        Dim keyText As String
        Dim number As Short
        Dim aap, abk As Single

        '[return]時の下限値上限値設定値
        aap = 10 : abk = 30000


        keyText = e.KeyChar 'キー文字を取得
        Select Case e.KeyChar
            Case vbCr '[return]入力されたとき

                e.KeyChar = Chr(0) 'eventを無効にする
                _entryLength = Val(FilterTextBox.Text) '長さを数値に変換
                ' Rounds half up at the first decimal, e.g. 1234.56 becomes Int(12345.6 + 0.5) /
                ' 10 = 1234.6.
                _entryLength = Int(_entryLength * 10 + 0.5) / 10 '小数第２位を四捨五入
                ' Only an accepted length moves focus on; a rejected one leaves _entryLength at
                ' the rejected value until the next Enter.
                If _entryLength >= aap And _entryLength <= abk Then
                    FilterTextBox.BackColor = AppState.BackgroundColor '長さbox背景を白色へ
                    SearchTextBox.BackColor = AppState.WarningColor '次の入力欄の背景を変える
                    SearchTextBox.Focus()
                Else
                    Dim numberText As String '文字一次元
                    numberText = Trim(Str(number)) '数値から文字に変換
                    Dim message As String '文字一次元
                    message = "入力された素材長さ" & vbCrLf & vbCrLf
                    message = message & _entryLength.ToString & "　　←　は" & vbCrLf & vbCrLf
                    message = message & "製品長さの限界値" & vbCrLf & vbCrLf
                    message = message & Str(aap) & " mm ～ " & Str(abk) & " mm の範囲外です" & vbCrLf & vbCrLf
                    MsgBox(message, MsgBoxStyle.OkOnly, "素材長が範囲外") '範囲外メッセージ
                    FilterTextBox.Text = "" : FilterTextBox.Focus() '長さboxを空にしFocus
                End If
            Case "*" '[*]キーを全クリアに使う
                e.KeyChar = Chr(0) 'eventを無効にする
                FilterTextBox.Text = "" '長さboxを空にする
                Exit Select
        End Select

    End Sub
#End Region

#Region " 素材候補 素材本数入力"
    ''' <summary>
    ''' On Enter, reads the quantity box, turns an empty or zero entry into 9999, and accepts 1 to
    ''' 9999. It then sends the entry to AddOrMergeItem or ApplyEditedItem according to _entryMode.
    ''' With no mode set, the accepted value is only stored.
    ''' </summary>
    Private Sub OnQuantityKeyPress(ByVal sender As Object, _
      ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchTextBox.KeyPress
        Dim keyText As String 'ｷｰ打ち入力された文字
        Dim minValue, maxValue As Short
        minValue = 1 : maxValue = 9999
        keyText = e.KeyChar 'キー文字を取得
        Select Case e.KeyChar
            Case vbCr  '[return]時

                e.KeyChar = Chr(0) 'eventを無効にする
                CuttingData.EnteredQuantity = Val(SearchTextBox.Text) 'boxの本数を取得
                ' Val returns 0 for empty or non-numeric text, so both become the default 9999,
                ' shown back in the box.
                If CuttingData.EnteredQuantity = 0 Then '未入力の時
                    CuttingData.EnteredQuantity = 9999
                    SearchTextBox.Text = "9999"
                End If
                ' Negative numbers and values above 9999 land in the message branch and empty the
                ' box.
                If minValue <= CuttingData.EnteredQuantity And CuttingData.EnteredQuantity <= maxValue Then

                    _entryQuantity = CuttingData.EnteredQuantity


                    Select Case _entryMode '追加か修正かで処理を分ける

                        Case "素材種類の追加入力"
                            AddOrMergeItem()
                        Case "素材種類の修正入力"
                            ApplyEditedItem()


                    End Select

                Else
                    Dim message As String
                    message = "入力された素材本数" & vbCrLf & vbCrLf
                    message = message & Str(CuttingData.EnteredQuantity) & "　　←　は" & vbCrLf & vbCrLf
                    message = message & "素材本数の限界値" & vbCrLf & vbCrLf
                    message = message & Str(minValue) & " 本 ～ " & Str(maxValue) & " 本 の範囲外です" & vbCrLf & vbCrLf
                    MsgBox(message, MsgBoxStyle.OkOnly, "素材本数が範囲外")
                    SearchTextBox.Text = ""
                    SearchTextBox.Focus()
                End If

            Case "*" '[*]キーを全クリアに使う
                e.KeyChar = Chr(0) 'eventを無効にする

                SearchTextBox.Text = "" '本数boxを空にする

        End Select

    End Sub
#End Region

#Region " 素材候補 修正入力"
    ''' <summary>
    ''' Overwrites the candidate numbered _discountRate with the entered length and quantity, resets
    ''' its back-calculated quantity to 9999 and ends edit mode. It relies on OnEditClick having
    ''' checked that _discountRate lies in 1..Count06. Re-sorting afterwards can move the edited
    ''' entry to another position.
    ''' </summary>
    Private Sub ApplyEditedItem()

        '選択された素材候補を入力された長さと本数で置き換える

        CuttingData.Candidates(_discountRate).Length = _entryLength
        CuttingData.Candidates(_discountRate).Quantity = _entryQuantity
        CuttingData.Candidates(_discountRate).CalculatedQuantity = 9999
        FilterTextBox.BackColor = AppState.BackgroundColor '背景を白色へ
        FilterTextBox.Text = ""
        SearchTextBox.BackColor = AppState.BackgroundColor
        SearchTextBox.Text = ""
        ' Moves focus back to the add button now that both entry boxes are reset.
        ExportButton.Focus()
        SortCandidatesByLength()
        RefreshCandidateGrid() : _entryMode = ""

    End Sub
#End Region

#Region " 素材候補 素材種類の入力"
    ''' <summary>
    ''' Adds the entered quantity to every candidate whose length equals _entryLength exactly, or
    ''' appends a new candidate when none matches. For example, an existing 10000 with quantity 5
    ''' plus an entry of 10000 and 3 becomes quantity 8, and the count stays the same. After
    ''' re-sorting and redrawing, it asks whether to keep entering lengths.
    ''' </summary>
    Private Sub AddOrMergeItem()

        '同じ長さの素材候補があれば本数を加え、なければ新しく追加する

        Dim i As Integer
        Dim length As Single
        Dim matchState As String = "不一致"
        ' The loop does not stop at the first match, so duplicate lengths already in the list
        ' would all be increased.
        For i = 1 To AppState.Count06

            length = CuttingData.Candidates(i).Length
            If length = _entryLength Then '一致
                If _entryQuantity >= 0 Then
                    CuttingData.Candidates(i).Quantity += _entryQuantity
                End If
                matchState = "一致"
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If
        Next

        Select Case matchState

            Case "一致"

            Case "不一致"

                '不一致の時は一つ加える
                AppState.Count06 += 1
                ' Grows the array by exactly one slot, keeping Count06 equal to its upper bound.
                ReDim Preserve CuttingData.Candidates(AppState.Count06)
                CuttingData.Candidates(AppState.Count06).Length = _entryLength
                CuttingData.Candidates(AppState.Count06).Quantity = _entryQuantity
                CuttingData.Candidates(AppState.Count06).CalculatedQuantity = 9999


        End Select
        ' Sorting before the redraw keeps the grid in longest-first order with the new or merged
        ' entry in place.
        SortCandidatesByLength()

        RefreshCandidateGrid() '素材候補一覧を表示しなおす
        FilterTextBox.BackColor = AppState.BackgroundColor '背景を白色へ
        FilterTextBox.Text = ""
        SearchTextBox.BackColor = AppState.BackgroundColor
        SearchTextBox.Text = ""

        Dim prompt As String
        Dim answer As Integer
        prompt = "素材長さの入力を継続しますか？" & vbCrLf & vbCrLf '入力継続する場合はYesを押す
        answer = MsgBox(prompt, MsgBoxStyle.YesNo, "素材長さの継続入力確認")
        Select Case answer

            Case DialogResult.Yes '継続入力

                ' Add mode stays set, so the next length and quantity go through AddOrMergeItem
                ' again.
                ContinueEntry()

            Case DialogResult.No '終了
                _entryMode = ""
                ExportButton.Focus()
        End Select

    End Sub
#End Region

#Region " 素材候補 素材種類の継続入力(次の入力を求める)"
    ''' <summary>
    ''' Clears the stored entry values and reopens the length box for another add while _entryMode
    ''' stays unchanged.
    ''' </summary>
    Private Sub ContinueEntry()
        _entryLength = 0 : _entryQuantity = 0
        FilterTextBox.BackColor = AppState.WarningColor '次の入力欄の背景を変える
        FilterTextBox.Focus()
    End Sub
#End Region

#Region " 素材候補 長い順ソート"
    ''' <summary>
    ''' Sorts Candidates(1..Count06) longest first with the same gap-halving, retry-until-no-swap
    ''' method as SortStockByLength, using SwapItems(1) as the exchange slot. An empty or one-entry
    ''' list is left as it is.
    ''' </summary>
    Private Sub SortCandidatesByLength()

        '要素を間隔を空けた二つのグループに分け、それぞれのグループで比較して交換し、
        'さらに間隔を半分にして同じことを繰り返すことで長い順に並びかえる。

        ReDim CuttingData.SwapItems(1) '交換用の入れ物
        Dim total As Single
        Dim count, gap, limit As Single
        Dim lastSwap As Single
        Dim i As Single = 1

        total = AppState.Count06 '全体の数
        count = total
        gap = count \ 2 '全体の数を２で割った数をセット
        Do Until gap <= 0
            limit = count - gap
Retry_:
            lastSwap = 0
            For i = 1 To limit '間隔ごとに比較

                If CuttingData.Candidates(i).Length < CuttingData.Candidates(i + gap).Length Then '短い方を後ろへ
                    CuttingData.SwapItems(1) = CuttingData.Candidates(i)
                    CuttingData.Candidates(i) = CuttingData.Candidates(i + gap)
                    CuttingData.Candidates(i + gap) = CuttingData.SwapItems(1)
                    lastSwap = i
                End If
            Next

            limit = lastSwap - gap

            If lastSwap <> 0 Then GoTo Retry_

            gap = gap \ 2
        Loop


    End Sub

    ''' <summary>
    ''' Sorts CutItems(1..CuttingData.CutItemCount) longest first with the same method, reusing
    ''' SwapItems(1) as the temporary slot. It is the only public member here and works on CutItems,
    ''' not on the candidate list.
    ''' </summary>
    Public Sub SortCutItemsByLength()

        '要素を間隔を空けた二つのグループに分け、それぞれのグループで比較して交換し、
        'さらに間隔を半分にして同じことを繰り返すことで長い順に並びかえる。

        ReDim CuttingData.SwapItems(1) '交換用の入れ物
        Dim total As Single
        Dim count, gap, limit As Single
        Dim lastSwap As Single
        Dim i As Single = 1

        total = CuttingData.CutItemCount '全体の数
        count = total
        gap = count \ 2 '全体の数を２で割った数をセット
        Do Until gap <= 0
            limit = count - gap
Retry_:
            lastSwap = 0

            For i = 1 To limit '間隔ごとに比較

                ' Only a strictly shorter element at the front is moved back, so equal lengths are
                ' never exchanged.
                If CuttingData.CutItems(i).Length < CuttingData.CutItems(i + gap).Length Then '短い方を後ろへ
                    CuttingData.SwapItems(1) = CuttingData.CutItems(i)
                    CuttingData.CutItems(i) = CuttingData.CutItems(i + gap)
                    CuttingData.CutItems(i + gap) = CuttingData.SwapItems(1)
                    lastSwap = i
                End If

            Next

            limit = lastSwap - gap

            If lastSwap <> 0 Then GoTo Retry_

            gap = gap \ 2
        Loop

    End Sub
#End Region

#Region " 素材候補一覧表の行選択"
    Private Sub OnGridCellClick(ByVal sender As Object, _
                    ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                    Handles SecondaryGrid.CellClick
        '現在の行インデックス
        Dim currentIndex, rowNumber As Integer
        ' Guards the click on an empty list, where there is no candidate to copy into the boxes.
        If AppState.Count06 >= 1 Then
            currentIndex = SecondaryGrid.CurrentRow.Index
            ' Grid rows are 0-based and candidates 1-based, e.g. clicking the first row selects
            ' candidate 1.
            rowNumber = currentIndex + 1
            _discountRate = rowNumber '選択された素材候補の番号

            ' Filling the length box is what lets OnEditClick and OnDeleteClick pass their
            ' non-empty text check.
            FilterTextBox.Text = CuttingData.Candidates(_discountRate).Length : SearchTextBox.Text = CuttingData.Candidates(_discountRate).Quantity

        Else
            Return

        End If

    End Sub
#End Region

#Region " 素材種類の修正入力"
    ''' <summary>
    ''' Enters edit mode only when a candidate is selected and its length box is filled; otherwise
    ''' it shows guidance for listing and choosing a candidate. After this, length Enter and
    ''' quantity Enter lead to ApplyEditedItem.
    ''' </summary>
    Private Sub OnEditClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles CloseButton.Click
        '素材候補が無いか未選択の時は案内を表示する
        If AppState.Count06 = 0 Or FilterTextBox.Text = "" Or _discountRate < 1 Or _discountRate > AppState.Count06 Then

            Dim _mssg As String
            _mssg = "・ 『 m ﾋﾟｯﾁ 』 ﾎﾞﾀﾝを押す。" & vbCrLf & vbCrLf
            _mssg = _mssg & "・ 『 呼出し 』 ﾎﾞﾀﾝを押す。   " & vbCrLf & vbCrLf
            _mssg = _mssg & "等を行い欄内に素材を出した後で" & vbCrLf & vbCrLf
            _mssg = _mssg & "欄内の素材をｸﾘｯｸし、修正する素材を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(_mssg, MsgBoxStyle.OkOnly, "素材候補の修正")
            Me.Focus() : Return

        Else

            _entryMode = "素材種類の修正入力"
            FilterTextBox.BackColor = AppState.WarningColor : FilterTextBox.Focus()
        End If

    End Sub
#End Region

#Region " 素材候補全クリヤー"
    ''' <summary>
    ''' Empties both entry boxes and leaves the grid with one blank row, then drops the candidate
    ''' array and sets Count06 to 0. With Count06 at 0, the edit and delete guards reject later
    ''' clicks, and SaveCandidateFile returns without writing.
    ''' </summary>
    Private Sub OnClearClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles NextButton.Click
        FilterTextBox.BackColor = AppState.BackgroundColor '背景を白色へ
        FilterTextBox.Text = ""
        SearchTextBox.BackColor = AppState.BackgroundColor
        SearchTextBox.Text = ""
        SecondaryGrid.RowCount = 1
        Dim i1 As Integer = 0
        SecondaryGrid(0, i1).Value = "" '列00行順
        SecondaryGrid(1, i1).Value = "" '列01素材長さ
        SecondaryGrid(2, i1).Value = "" '列02素材本数
        SecondaryGrid(3, i1).Value = "" '列03逆算本数
        SecondaryGrid.ClearSelection()
        CuttingData.Candidates = Nothing : AppState.Count06 = 0
    End Sub
#End Region

#Region " 素材候補削除"
    ''' <summary>
    ''' Removes the selected candidate by copying all the others, in order, into TempItems and then
    ''' back into a Candidates array resized to one fewer entry. Example: with 4 candidates and
    ''' number 2 selected, entries 1, 3 and 4 become 1, 2 and 3, and Count06 becomes 3. The order
    ''' stays longest first, so no re-sort is needed.
    ''' </summary>
    Private Sub OnDeleteClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles HelpButton.Click
        If AppState.Count06 = 0 Or FilterTextBox.Text = "" Or _discountRate < 1 Or _discountRate > AppState.Count06 Then

            Dim _mssg As String
            _mssg = "・ 『 m ﾋﾟｯﾁ 』 ﾎﾞﾀﾝを押す。" & vbCrLf & vbCrLf
            _mssg = _mssg & "・ 『 呼出し 』 ﾎﾞﾀﾝを押す。   " & vbCrLf & vbCrLf
            _mssg = _mssg & "等を行い欄内に素材を出した後で" & vbCrLf & vbCrLf
            _mssg = _mssg & "欄内の素材をｸﾘｯｸし、削除する素材を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(_mssg, MsgBoxStyle.OkOnly, "素材候補の削除")
            Me.Focus() : Return

        End If

        Dim newCount As Integer


        ' TempItems gets upper bound Count06 - 1, which is exactly enough for the survivors at
        ' indexes 1 and up.
        ReDim CuttingData.TempItems(AppState.Count06 - 1) '削除後の素材候補の入れ物
        newCount = 0

        For i1 As Integer = 1 To AppState.Count06
            If i1 = _discountRate Then

            Else
                newCount = newCount + 1
                CuttingData.TempItems(newCount) = CuttingData.Candidates(i1)
            End If
        Next i1

        AppState.Count06 = newCount '素材候補の個数調整
        ReDim CuttingData.Candidates(AppState.Count06) '素材候補の個数再設定
        For i1 As Integer = 1 To AppState.Count06
            CuttingData.Candidates(i1) = CuttingData.TempItems(i1)
        Next

        CuttingData.TempItems = Nothing

        ' Emptying the length box makes a repeated delete click show the guidance instead of
        ' removing another entry with the old _discountRate.
        FilterTextBox.BackColor = AppState.BackgroundColor '背景を白色へ
        FilterTextBox.Text = ""
        SearchTextBox.BackColor = AppState.BackgroundColor
        SearchTextBox.Text = ""

        RefreshCandidateGrid()

    End Sub
#End Region

#Region " 素材候補 書込み0"
    ''' <summary>
    ''' Each of the eight save handlers differs only in the file number it puts in
    ''' _candidateFileName before writing.
    ''' </summary>
    Private Sub OnSaveCandidateFile0Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles AddButton.Click
        _candidateFileName = "F10_素材候補0.DAT"
        SaveCandidateFile()
    End Sub
#End Region

#Region " 素材候補 書込み1"
    Private Sub OnSaveCandidateFile1Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles BrowseButton.Click
        _candidateFileName = "F10_素材候補1.DAT"
        SaveCandidateFile()
    End Sub
#End Region

#Region " 素材候補 書込み2"
    Private Sub OnSaveCandidateFile2Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles ApplyButton.Click
        _candidateFileName = "F10_素材候補2.DAT"
        SaveCandidateFile()
    End Sub
#End Region

#Region " 素材候補 書込み3"
    Private Sub OnSaveCandidateFile3Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles ResetButton.Click
        _candidateFileName = "F10_素材候補3.DAT"
        SaveCandidateFile()
    End Sub
#End Region

#Region " 素材候補 書込み4"
    Private Sub OnSaveCandidateFile4Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles UndoButton.Click
        _candidateFileName = "F10_素材候補4.DAT"
        SaveCandidateFile()
    End Sub
#End Region

#Region " 素材候補 書込み5"
    Private Sub OnSaveCandidateFile5Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles RedoButton.Click
        _candidateFileName = "F10_素材候補5.DAT"
        SaveCandidateFile()
    End Sub
#End Region

#Region " 素材候補 書込み6"
    Private Sub OnSaveCandidateFile6Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles ZoomOutButton.Click
        _candidateFileName = "F10_素材候補6.DAT"
        SaveCandidateFile()
    End Sub
#End Region

#Region " 素材候補 書込み7"
    Private Sub OnSaveCandidateFile7Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles ZoomInButton.Click
        _candidateFileName = "F10_素材候補7.DAT"
        SaveCandidateFile()
    End Sub
#End Region

#Region " 素材候補書き込み"
    ''' <summary>
    ''' Writes Candidates(1..Count06) as "length,quantity" lines, the form LoadCandidateFile reads
    ''' back. CalculatedQuantity is not written. An empty list returns at once, so clearing the list
    ''' never writes over a file. The file is deleted and written anew only when it already exists.
    ''' </summary>
    Private Sub SaveCandidateFile()
        '素材候補ファイルが存在する時、削除して書き込みなおす
        If AppState.Count06 = 0 Then '素材候補0個(空)のまま
            Return
        End If

        Dim auk As Integer '素材候補一覧表へのカウンター
        Dim fno As Integer '番号
        Dim bya As String
        Dim exists As Boolean
        'パス名にファイル名をアサインしてオープン
        Dim fpn As String
        Dim sxz As Single
        Dim sxc As Integer
        fpn = AppState.MemoFolder & "\" & _candidateFileName 'パス名ファイル名の割り当て
        exists = My.Computer.FileSystem.FileExists(fpn) 'ファイルが存在するかの返り値

        If exists = True Then 'ファイル在り
            My.Computer.FileSystem.DeleteFile(fpn) 'ファイルdelete
            AppState.CurrentProjectName = AppState.CurrentProjectName
            fno = FreeFile() 'ファイルオブジェクトに使われていない番号
            'パス名にファイル名をアサインして書き込み、ファイルｸﾛｰｽﾞ
            FileOpen(fno, fpn, OpenMode.Output)
            For auk = 1 To AppState.Count06
                sxz = CuttingData.Candidates(auk).Length '長さセット
                sxc = CuttingData.Candidates(auk).Quantity '本数セット
                ' Single.ToString drops a zero fraction, e.g. 12000 and 25 are written as
                ' "12000,25".
                bya = sxz.ToString() & "," & sxc.ToString()
                PrintLine(fno, bya)
            Next
            Dim tog(0) As Integer 'FileClose()の引き数を設定
            tog(0) = fno 'その引き数にファイルオブジェクト番号を設定
            FileClose(tog) 'ファイルcloseを行う
        End If
    End Sub
#End Region

#Region " 設定画面の表示切替"
    ''' <summary>
    ''' Opens or closes the settings tab panel. Opening locks the other controls and restores the
    ''' tab saved in _quantity. Closing saves the current tab and unlocks the controls.
    ''' </summary>
    Private Sub OnSettingsToggleClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles StopButton.Click

        Select Case _headerText

            Case "非表示"
                StopButton.Text = "設定終了" '設定終了ボタン表示名変更
                StopButton.BackColor = Color.Yellow
                StopButton.Enabled = True
                ' DisableControls must run before showing MainTabs, because it re-enables MainTabs
                ' and StopButton after its loop turns everything off.
                DisableControls()
                MainTabs.SelectedIndex = _quantity
                MainTabs.Left = 400 : MainTabs.Top = 27 : MainTabs.Show() '表示位置調整表示
                _headerText = "表示中"
            Case "表示中"
                StopButton.Text = "設定変更"
                StopButton.BackColor = System.Drawing.SystemColors.Window
                _quantity = MainTabs.SelectedIndex '最後に選択されたタブを保存
                EnableControls() '他のobject有効に
                MainTabs.Hide()
                _headerText = "非表示"
        End Select

    End Sub
#End Region

#Region " コントロールの有効無効"
    Private Sub DisableControls()
        '全てのcontrol使用不可
        For Each ctl As Control In Controls
            ctl.Enabled = False
        Next
        ' These two are re-enabled after the loop so the open panel and its close button stay
        ' usable.
        MainTabs.Enabled = True
        StopButton.Enabled = True

    End Sub

    Private Sub EnableControls()
        '全てのcontrol使用可
        For Each ctl As Control In Controls
            ' Turns on every direct child, whatever state it had before the panel opened.
            ctl.Enabled = True
        Next

    End Sub
#End Region

#Region " 印刷"
    Private Sub OnPrintClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs)
        PrintStockList()
    End Sub

    Private Sub OnPrintPreviewClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs)
        PrintStockList()
    End Sub
#End Region

#Region " 印刷実行"
    ''' <summary>
    ''' Sets all four page margins to 79 hundredths of an inch, about 20 mm, and names the print job
    ''' before printing. ReportDocument.Print raises PrintPage once per page, which OnPrintPage
    ''' handles.
    ''' </summary>
    Private Sub PrintStockList()

        '四辺の余白を設定
        Dim csr As Margins = ReportDocument.DefaultPageSettings.Margins
        csr.Left = 79
        csr.Top = 79
        csr.Right = 79
        csr.Bottom = 79
        ' Only the local reference is dropped; the margin values have already been written.
        csr = Nothing

        _dateText = "部材・材質の並び順ﾘｽﾄを印刷"

        ReportDocument.Print()

    End Sub
#End Region

#Region " 印刷ページ"
    Private Sub OnPrintPage(ByVal sender As Object, _
                    ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles ReportDocument.PrintPage
        ReportDocument.DocumentName = "よろずや2019 " & AppState.CustomerName _
                        & "  部材・材質の並び順の印刷"

        ' The counter is increased before drawing, so a counter starting at 0 gives page 1 to
        ' DrawPrintPage.
        _pageNumber2 = _pageNumber2 + 1 '印刷ページ加算
        DrawPrintPage(e)
    End Sub

#End Region

#Region " 並び順の選択"
    ''' <summary>
    ''' Each of the three ordering handlers stores a label (Text07) and an example key (Text08) and
    ''' then calls BuildGroups. CheckedChanged fires both when a button is checked and when it is
    ''' unchecked, and these handlers do not test Checked, so one radio switch runs two of them.
    ''' </summary>
    Private Sub OnSortByPartSizeMaterialClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles OptionThreeRadio.CheckedChanged
        AppState.Text07 = "部材・ｻｲｽﾞ・材質"
        AppState.Text08 = "H+500+SS400"
        BuildGroups()
    End Sub

    Private Sub OnSortByMaterialPartSizeClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles OptionTwoRadio.CheckedChanged
        AppState.Text07 = "材質・部材・ｻｲｽﾞ"
        AppState.Text08 = "SS400+H+500"
        BuildGroups()
    End Sub

    Private Sub OnSortByPartMaterialSizeClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles OptionOneRadio.CheckedChanged
        AppState.Text07 = "部材・材質・ｻｲｽﾞ"
        AppState.Text08 = "H+SS400+500"
        BuildGroups()
    End Sub
#End Region

#Region " 大小の並び順の選択"
    ''' <summary>
    ''' Stores the size direction in Text09 and rebuilds the groups; like the handlers above, it
    ''' runs on both checking and unchecking.
    ''' </summary>
    Private Sub OnSortDescendingClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles FilterTwoRadio.CheckedChanged
        AppState.Text09 = "大きい順"
        BuildGroups()
    End Sub
    Private Sub OnSortAscendingClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs) Handles FilterOneRadio.CheckedChanged
        AppState.Text09 = "小さい順"
        BuildGroups()
    End Sub
#End Region

#Region " 印刷位置と長さ順の選択"
    '部品名の印刷位置
    Private Sub OnPrintLeftClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs)
        ' Only records the choice in _printPlacement; nothing in this method prints.
        _printPlacement = "左に印刷"
    End Sub
    Private Sub OnPrintTopClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs)
        _printPlacement = "上に印刷"
    End Sub
    Private Sub OnPrintBothClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs)
        _printPlacement = "両方に印刷"
    End Sub
    Private Sub OnPrintNoneClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs)
        _printPlacement = "印刷しない"
    End Sub


    Private Sub OnLongestFirstClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs)
        ' Only records the choice in _lengthSortOrder; no sort runs here.
        _lengthSortOrder = "長い順"
    End Sub
    Private Sub OnShortestFirstClick(ByVal sender As Object, _
                    ByVal e As System.EventArgs)
        _lengthSortOrder = "短い順"
    End Sub
#End Region

#Region " 切断代余長入力初期化"
    ''' <summary>
    ''' Resets all six input boxes to the normal background so that only the box clicked next shows
    ''' the warning color.
    ''' </summary>
    Private Sub ResetInputColors()
        NameTextBox.BackColor = AppState.BackgroundColor '切断代背景を白色へ
        AddressTextBox.BackColor = AppState.BackgroundColor '余長背景を白色へ
        EmailTextBox.BackColor = AppState.BackgroundColor
        CityTextBox.BackColor = AppState.BackgroundColor
        CountryTextBox.BackColor = AppState.BackgroundColor
        CodeTextBox.BackColor = AppState.BackgroundColor

    End Sub
#End Region

#Region " 切断代入力初期化"
    Private Sub OnCutMarginMouseDown(ByVal sender As Object, _
         ByVal e As System.Windows.Forms.MouseEventArgs) _
         Handles NameTextBox.MouseClick
        ' Clearing every box first leaves exactly one box highlighted.
        ResetInputColors()
        NameTextBox.BackColor = AppState.WarningColor
    End Sub
#End Region

#Region " 切断代入力"
    ''' <summary>
    ''' On Enter, accepts a cutting margin from 0 to 20 after rounding to one decimal, stores it in
    ''' AppState.Padding17 and moves focus to ScanButton. Out-of-range values show a message and put
    ''' the last accepted value back in the box. The "*" key empties the box.
    ''' </summary>
    Private Sub OnCutMarginKeyPress(ByVal sender As Object, _
          ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NameTextBox.KeyPress
        Dim keyText As String 'ｷｰ打ち入力された文字
        Dim minValue, maxValue As Single '最小値最大値設定値
        Dim abn As Single '入力値
        minValue = 0.0 : maxValue = 20
        keyText = e.KeyChar 'キー文字を取得
        Select Case e.KeyChar
            Case vbCr  '[return]時
                e.KeyChar = Chr(0) 'eventを無効にする
                abn = Val(NameTextBox.Text) '入力値を取得
                ' Rounds half up at the first decimal, e.g. 2.35 becomes Int(23.5 + 0.5) / 10 =
                ' 2.4.
                abn = Int(abn * 10 + 0.5) / 10

                If minValue <= abn And abn <= maxValue Then
                    AppState.Padding17 = abn
                    NameTextBox.Text = AppState.Padding17
                    NameTextBox.BackColor = AppState.BackgroundColor '背景を白色へ
                    ScanButton.Focus()

                    If AppState.Count06 = 0 Then '素材未登録時
                        Return
                    End If
                Else


                    Dim message As String '文字一次元
                    message = "入力された切断代" & vbCrLf & vbCrLf
                    message = message & abn.ToString & "　　←　は" & vbCrLf & vbCrLf
                    message = message & "切断代の限界値" & vbCrLf & vbCrLf
                    message = message & minValue.ToString & " mm ～ " & maxValue.ToString _
                        & " mm の範囲外です" & vbCrLf & vbCrLf
                    MsgBox(message, MsgBoxStyle.OkOnly, "切断代が範囲外") '範囲外メッセージ
                    NameTextBox.Text = AppState.Padding17 : NameTextBox.Focus()
                End If

            Case "*" '[*]キーを全クリアに使う
                e.KeyChar = Chr(0) 'eventを無効にする
                NameTextBox.Text = ""
        End Select

    End Sub
#End Region

#Region " 材料余長入力"
    Private Sub OnLossMarginMouseDown(ByVal sender As Object, _
             ByVal e As System.Windows.Forms.MouseEventArgs) _
             Handles AddressTextBox.MouseClick
        ResetInputColors()
        AddressTextBox.BackColor = AppState.WarningColor
    End Sub

    ''' <summary>
    ''' On Enter, accepts a whole-number margin from -1000 to 1000 into AppState.Count01 and moves
    ''' focus to ScanButton. Out-of-range values show a message and restore the last accepted value.
    ''' The "*" key empties the box.
    ''' </summary>
    Private Sub OnLossMarginKeyPress(ByVal sender As Object, _
          ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AddressTextBox.KeyPress
        Dim keyText As String 'ｷｰ打ち入力された文字
        Dim minValue, maxValue As Integer '最小値最大値設定値
        Dim abn As Integer '入力値
        minValue = -1000 : maxValue = 1000
        keyText = e.KeyChar 'キー文字を取得

        Select Case e.KeyChar
            Case vbCr  '[return]時
                e.KeyChar = Chr(0) 'eventを無効にする
                ' Putting Val's Double into an Integer rounds to the nearest whole number with
                ' ties to even, e.g. "12.7" becomes 13 and "12.5" becomes 12.
                abn = Val(AddressTextBox.Text) '入力値を取得
                abn = Int(abn)
                If minValue <= abn And abn <= maxValue Then
                    AppState.Count01 = abn
                    AddressTextBox.Text = AppState.Count01
                    AddressTextBox.BackColor = AppState.BackgroundColor '背景を白色へ
                    ScanButton.Focus()

                    If AppState.Count06 = 0 Then Return '素材未登録時
                Else
                    Dim message As String '文字一次元
                    message = "入力された材料余長" & vbCrLf & vbCrLf
                    message = message & abn.ToString & "　　←　は" & vbCrLf & vbCrLf
                    message = message & "材料余長の限界値" & vbCrLf & vbCrLf
                    message = message & minValue.ToString & " mm ～ "
                    message = message & maxValue.ToString & " mm の範囲外です" & vbCrLf & vbCrLf
                    MsgBox(message, MsgBoxStyle.OkOnly, "材料余長が範囲外") '範囲外メッセージ
                    ' Putting Count01 back into the box keeps the box showing the value that is
                    ' actually stored.
                    AddressTextBox.Text = AppState.Count01 : AddressTextBox.Focus()

                End If


            Case "*" '[*]キーを全クリアに使う
                e.KeyChar = Chr(0) 'eventを無効にする
                AddressTextBox.Text = ""
        End Select

    End Sub
#End Region

#Region " 完成品残り本数入力"
    Private Sub OnEndMarginMouseDown(ByVal sender As Object, _
             ByVal e As System.Windows.Forms.MouseEventArgs) _
             Handles EmailTextBox.MouseClick
        ' Clearing every box first leaves only this box with the warning color.
        ResetInputColors()
        EmailTextBox.BackColor = AppState.WarningColor
    End Sub

#End Region

End Class
