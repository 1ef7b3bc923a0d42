' Maintains the delivery destination list held in CuttingData.DeliveryList (1-based, with its
' count in AppState.Count14) and prints the order sheet. Clicking a grid row stores that row
' number in _pageHeight and fills the four text boxes; the add, edit, delete, move and
' standard-mark buttons then change the list and redraw the grid through PopulateDeliveryGrid.
' Every handler that needs a row checks that _pageHeight is not 0 first, and most set it back to 0
' when they finish. RewriteDestinationFile2 writes the list back to the data file as fixed-width
' fields, keeping the file's ";" lines. Printing follows this order: PrintOrderSheet keeps only
' the "TH" items and sets up the paper; the document's BeginPrint event resets the page counters;
' then PrintPage draws one page per call until the items run out.
Imports System.Text
Imports System.Drawing.Printing

Partial Public Class DestinationEditorForm
    Inherits Form

    ''' <summary>
    ''' Items whose trimmed OrderType is "TH", copied by PrintOrderSheet into slots
    ''' 1.._otherItemCount; slot 0 is unused.
    ''' </summary>
    Dim _otherItems As CuttingData.DetailRow()
    Dim _otherItemCount As Integer
    ''' <summary>
    ''' Despite the name, this is the 1-based DeliveryList index of the selected grid row, where 0
    ''' means no selection; grid row r maps to index r + 1.
    ''' </summary>
    Dim _pageHeight As Integer
    ''' <summary>
    ''' Counts the pages printed since OnBeginPrint; the value 1 chooses the first-page layout in
    ''' OnPrintPage.
    ''' </summary>
    Dim _firstRow As Integer
    ''' <summary>
    ''' The first _otherItems index for the next page; it is set only when the current page did not
    ''' reach the last item.
    ''' </summary>
    Dim _lastRow As Integer
    ''' <summary>
    ''' _currentRow to _endItem is the inclusive item range of the current page, set in OnPrintPage
    ''' before DrawReport is called.
    ''' </summary>
    Dim _currentRow As Integer
    Dim _endItem As Integer
    ''' <summary>
    ''' The last item index on the first page, so page 1 covers items 1.._pageStartHint, capped at
    ''' _otherItemCount.
    ''' </summary>
    Dim _pageStartHint As Integer
    ''' <summary>
    ''' The number of items on each page after the first.
    ''' </summary>
    Dim _itemsPerPage As Integer
    ''' <summary>
    ''' Both are reset to 0 in OnBeginPrint.
    ''' </summary>
    Dim _currentPage As Integer
    Dim _blockIndex As Integer

    ''' <summary>
    ''' The loop keeps every ";" line in ln, starting at 1, and sorts it by a two-state flag: zyotai
    ''' starts as "前処理中" and switches for good to "後処理中" at the first line that does not start with
    ''' ";". For example, the lines ";A", ";B", data, ";C" give djx = 2, dix = 1 and ln(1..3) =
    ''' ";A", ";B", ";C". The old data lines are dropped and replaced by the current list.
    ''' </summary>
    Private Sub RewriteDestinationFile2()
        '納入先データファイル「F31_手配書_納入先.DAT」を読み込み、「;」で始まる行を
        '納入先データの前と後に分けて保持し、納入先一覧の内容とともにファイルへ書き戻す。

        'ローカル変数の定義
        Dim buf$ = ""
        Dim bye$ = ""
        Dim data$ = ""
        Dim dix As Integer
        Dim djx As Integer
        Dim int3 As Integer
        Dim knt As Integer
        Dim read$ = ""
        Dim strs$ = ""
        Dim trimed$
        Dim yobi$ = ""
        Dim haisen$
        Dim komoku$
        Dim kosuu As Integer           '配列要素番号用インデックス
        Dim las As Object
        Dim ln$()                      '配列宣言
        Dim zyotai As String
        Dim znr As Integer
        Dim fdt$
        Dim i, j, k As Integer

        ReDim ln(50)

        '「F31_手配書_納入先.DAT」を読み込みモードにてオープンする
        las = FreeFile()
        FileOpen(las, AppState.MemoFolder & "\F31_手配書_納入先.DAT", OpenMode.Input)
        '

        '  ★　 1:前処理中　★
        zyotai = "前処理中"
        djx = 0         '納入先データより前の「;」行の行数をカウントする
        dix = 0         '納入先データより後の「;」行の行数をカウントする
        kosuu = 0       '読み込んだ「;」行の行数
        Do Until EOF(las) = True       '読込みデータの終端に到達するまで繰り返す
            read = LineInput(las)
            ' The line in strs after StripEnclosingQuotes is what gets classified and saved, so a
            ' ";" inside quotes still counts as the leading character.
            RegistrationModule.StripEnclosingQuotes(read, strs)

            '　！文字「;」で開始される行のみ保持する
            Select Case Mid(strs, 1, 1)
            Case Is = ";"
                Select Case zyotai
                    Case Is = "前処理中"
                        djx = djx + 1
                    Case Is = "後処理中"
                        dix = dix + 1
                End Select
                kosuu = kosuu + 1
                ln(kosuu) = strs
            Case Else
                ' Once switched, the state never goes back, so a ";" line found between two data
                ' lines is counted with the lines after the data.
                zyotai = "後処理中"
            End Select
            '

        Loop

        FileClose(las)
        '
        '「F31_手配書_納入先.DAT」を新規に作成する
        bye = ""
        '
        las = FreeFile()
        ' Output mode truncates the file, so from here on the kept ";" lines exist only in ln.
        FileOpen(las, AppState.MemoFolder & "\F31_手配書_納入先.DAT", OpenMode.Output)
        knt = 0
        buf = "" : yobi = "" : data = "" : komoku = "" : haisen = ""
        znr = 0 : trimed = "" : fdt = "" : int3 = 0

        '納入先データより前の「;」行を書き戻す
        For i = 1 To djx
            bye = ln(i)
            ' The lines are wrapped in double quotes again, the same form that
            ' StripEnclosingQuotes removed on reading.
            PrintLine(las, """" & bye & """")
        Next

        '納入先データを書き込む
        For j = 1 To AppState.Count14
            bye = ""
            buf = CuttingData.DeliveryList(j).CompanyName
            yobi = CuttingData.DeliveryList(j).ContactName
            data = CuttingData.DeliveryList(j).Address
            komoku = CuttingData.DeliveryList(j).Phone
            haisen = CuttingData.DeliveryList(j).StandardMark

            '会社名
            trimed = buf
            ' The widths 32, 16, 16 and 14 are the same Shift_JIS byte limits that ValidateInputs
            ' enforces, so each padded result in fdt makes a column of fixed width.
            znr = 32
            My.Forms.OrderSheetForm.PadToByteWidth(trimed, znr, fdt)
            bye = bye & fdt & ","

            '担当名称
            trimed = yobi
            znr = 16
            My.Forms.OrderSheetForm.PadToByteWidth(trimed, znr, fdt)
            bye = bye & fdt & ","

            '住所
            trimed = data
            znr = 16
            My.Forms.OrderSheetForm.PadToByteWidth(trimed, znr, fdt)
            bye = bye & fdt & ","

            '電話番号
            trimed = komoku
            znr = 14
            My.Forms.OrderSheetForm.PadToByteWidth(trimed, znr, fdt)
            bye = bye & fdt & ","

            '標準／選択
            bye = bye & haisen

            '行ダンプ
            data = """" & bye & """"
            PrintLine(las, data)
        Next

        '納入先データより後の「;」行を書き戻す
        For k = (djx + 1) To (djx + dix)
            bye = ln(k)
            PrintLine(las, """" & bye & """")
        Next

        FileClose(las)
        '
    End Sub

    ''' <summary>
    ''' This handler runs only when ValidateInputs changes box2_name to "内容ＯＫ". It then looks for a
    ''' row with the same trimmed company name. When there is a match, nothing is added and no
    ''' message is shown. Otherwise the list grows by one row at the end; for example, Count14 = 3
    ''' becomes 4 with the new row at index 4.
    ''' </summary>
    Private Sub OnAddClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintLogButton.Click
        ' <追加ボタン>
        Dim i As Integer
        Dim ida As Integer
        Dim tokusaki$ 'As String

        Const box1_name$ = "追加ﾎﾞﾀﾝ"

        Dim box2_name$ = "内容不十分"   '関数へ引き渡すメッセージ変数
        ValidateInputs(box1_name, box2_name)     '内容が十分か判断する処理を行う

        Select Case box2_name
            Case Is = "内容不十分"
                Exit Sub
            Case Is = "内容ＯＫ"

                tokusaki = Trim(StatusTextBox.Text)
                ida = 0
                For i = 1 To AppState.Count14
                    If tokusaki = Trim(CuttingData.DeliveryList(i).CompanyName) Then
                        ida = i
                        Exit For
                    End If
                Next i

                '
                '同じ会社名が無い場合のみ一行追加する
                If ida = 0 Then
                    AppState.Count14 = AppState.Count14 + 1
                    ' Preserve keeps the rows already in the list; index 0 stays unused.
                    ReDim Preserve CuttingData.DeliveryList(AppState.Count14)
                    CuttingData.DeliveryList(AppState.Count14).CompanyName = Trim(StatusTextBox.Text)
                    CuttingData.DeliveryList(AppState.Count14).ContactName = Trim(TotalTextBox.Text)
                    CuttingData.DeliveryList(AppState.Count14).Address = Trim(PriceTextBox.Text)
                    CuttingData.DeliveryList(AppState.Count14).Phone = Trim(QuantityTextBox.Text)

                    PopulateDeliveryGrid()      '一覧表を再表示する処理へジャンプする
                    StatusTextBox.Text = "" : TotalTextBox.Text = "" : PriceTextBox.Text = "" : QuantityTextBox.Text = ""
                    ' The selection is cleared, so the next row action needs a new grid click.
                    _pageHeight = 0
                    LogGrid.ClearSelection()

                End If

        End Select
        '
    End Sub

    ''' <summary>
    ''' Clears the inputs and the selection, so the row buttons will refuse to act until a row is
    ''' clicked again.
    ''' </summary>
    Private Sub OnClearClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportLogButton.Click
        '<クリアボタン>

        '入力文字のクリア
        StatusTextBox.Text = "" : TotalTextBox.Text = "" : PriceTextBox.Text = "" : QuantityTextBox.Text = ""
        LogGrid.ClearSelection()

        _pageHeight = 0

    End Sub

    ''' <summary>
    ''' Refuses to delete when only one row is left, so this button can never empty the list, and
    ''' also refuses when no row is selected. The rows after the selected one each move up one
    ''' place; for example, with Count14 = 4 and _pageHeight = 2, rows 1, 3 and 4 become rows 1, 2
    ''' and 3.
    ''' </summary>
    Private Sub OnDeleteClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortLogButton.Click
        ' <削除ボタン>
        Dim data1$
        Dim i As Integer

        If AppState.Count14 = 1 Then

            data1 = ""
            data1 = data1 & "これ以上の削除は不可能です。" & vbCrLf & vbCrLf

            MsgBox(data1, , "削除不可能")
            StatusTextBox.Text = "" : TotalTextBox.Text = "" : PriceTextBox.Text = "" : QuantityTextBox.Text = ""
            Exit Sub
            '
        Else
            '
            '行が選択されていない場合、削除出来ない。
            '
            If _pageHeight = 0 Then
                '
                Dim beta As String
                '
                beta = ""
                beta = beta & "削除する行を指示して下さい。" & vbCrLf & vbCrLf
                '
                MsgBox(beta, , "削除行不明")
                '
                Exit Sub
                '
            End If
            '
        End If

        '
        '選択行を除いてデータを一行ずつ詰める

        StatusTextBox.Text = "" : TotalTextBox.Text = "" : PriceTextBox.Text = "" : QuantityTextBox.Text = ""

        ' The copy into DeliveryWork is needed because the ReDim below runs without Preserve and
        ' throws away the current contents of DeliveryList.
        ReDim CuttingData.DeliveryWork(AppState.Count14)
        For i = 1 To AppState.Count14
            CuttingData.DeliveryWork(i) = CuttingData.DeliveryList(i)
        Next i

        Dim alpha As Integer

        ReDim CuttingData.DeliveryList(AppState.Count14 - 1)
        alpha = 0

        For i = 1 To AppState.Count14
            If i = _pageHeight Then
                '削除行（飛ばす)
            Else
                alpha = alpha + 1
                CuttingData.DeliveryList(alpha) = CuttingData.DeliveryWork(i)
            End If
        Next i

        AppState.Count14 = AppState.Count14 - 1
        CuttingData.DeliveryWork = Nothing   '一時メモリー開放
        '
        PopulateDeliveryGrid()      '一覧表を再表示する処理へジャンプする
        _pageHeight = 0
        LogGrid.ClearSelection()
        '

    End Sub

    ''' <summary>
    ''' Overwrites the four text fields of the selected row in place; StandardMark and the row's
    ''' position stay as they were.
    ''' </summary>
    Private Sub OnEditClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterLogButton.Click
        '<修正ボタン>
        Dim box2_name As String

        Const box1_name$ = "修正ﾎﾞﾀﾝ"

        If _pageHeight = 0 Then
            MsgBox("修正する行を指示して下さい。" & vbCrLf & vbCrLf, , "修正行不明")
            Exit Sub
        End If
        box2_name = "内容不十分"
        ValidateInputs(box1_name, box2_name)

        Select Case box2_name
            Case Is = "内容不十分"
                Exit Sub
            Case Is = "内容ＯＫ"
                '

                CuttingData.DeliveryList(_pageHeight).CompanyName = Trim(StatusTextBox.Text)
                CuttingData.DeliveryList(_pageHeight).ContactName = Trim(TotalTextBox.Text)
                CuttingData.DeliveryList(_pageHeight).Address = Trim(PriceTextBox.Text)
                CuttingData.DeliveryList(_pageHeight).Phone = Trim(QuantityTextBox.Text)
                PopulateDeliveryGrid()      '一覧表を再表示する処理へジャンプする
                _pageHeight = 0
                LogGrid.ClearSelection()

        End Select
        '
    End Sub

    ''' <summary>
    ''' baa keeps the original index while _pageHeight moves to the target index. At the top edge
    ''' the target becomes 0, so the original value is put back and the move is refused. For
    ''' example, with row 3 selected, rows 3 and 2 swap and _pageHeight ends at 2, so the selection
    ''' follows the row that moved.
    ''' </summary>
    Private Sub OnMoveUpClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MailLogButton.Click
        '<この上へボタン>

        Dim foo As String
        Dim baa As Integer

        foo = ""
        baa = 0
        '
        If _pageHeight = 0 Then
            foo = foo & "　 『 納入先 』 欄内をｸﾘｯｸし　 " & vbCrLf & vbCrLf
            foo = foo & " 移動したい行を選択して下さい。"
            MsgBox(foo, , "4178_移動したい行を選択")
            Exit Sub
        Else
            baa = _pageHeight
            _pageHeight = _pageHeight - 1
            If _pageHeight = 0 Then
                foo = "  最上位にありますので" & vbCrLf & vbCrLf
                foo = foo & "それ以上移動不可能です。"
                MsgBox(foo, , "4179_移動不可能")
                _pageHeight = baa
                Exit Sub
            Else
                SwapRows2(baa)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Works like the move-up handler but toward higher indices, and refuses once the target would
    ''' pass Count14.
    ''' </summary>
    Private Sub OnMoveDownClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowLogButton.Click
        '<この下へボタン>

        Dim foo As String
        Dim baa As Integer

        foo = ""
        baa = 0
        '
        If _pageHeight = 0 Then
            foo = foo & "　 『 納入先 』 欄内をｸﾘｯｸし　 " & vbCrLf & vbCrLf
            foo = foo & " 移動したい行を選択して下さい。"
            MsgBox(foo, , "7496_移動したい行を選択")
            Exit Sub
        Else
            baa = _pageHeight
            _pageHeight = _pageHeight + 1
            If _pageHeight > AppState.Count14 Then
                foo = "  最下位にありますので" & vbCrLf & vbCrLf
                foo = foo & "それ以上移動不可能です。"
                MsgBox(foo, , "4152_移動不可能")
                _pageHeight = baa
                Exit Sub
            Else
                '
                SwapRows2(baa)
                '
            End If
        End If

    End Sub

    ''' <summary>
    ''' Marks the selected row "標準" and every other row "選択", so after this only one row is the
    ''' standard.
    ''' </summary>
    Private Sub OnSetStandardClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLogButton.Click
        '<標準納入先ボタン>
        Dim foo As String
        Dim nozoki$
        Dim i As Integer

        If _pageHeight = 0 Then
            foo = ""
            foo = foo & "標準納入先に変更する行を指示して下さい。" & vbCrLf & vbCrLf
            MsgBox(foo, , "標準納入先の行不明")
            Exit Sub
        Else
            nozoki = ""
            For i = 1 To AppState.Count14
                If i = _pageHeight Then
                    nozoki = "標準"
                Else
                    nozoki = "選択"
                End If
                CuttingData.DeliveryList(i).StandardMark = nozoki
            Next i

            PopulateDeliveryGrid()

            LogGrid.ClearSelection()
            _pageHeight = 0
        End If

    End Sub

    ''' <summary>
    ''' Sets only the selected row back to "選択"; the other rows keep their marks.
    ''' </summary>
    Private Sub OnClearStandardClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearLogButton.Click
        '<標準解除ボタン>
        Dim foo As String

        If _pageHeight = 0 Then
            foo = ""
            foo = foo & "標準納入先を解除する行を指示して下さい。"
            MsgBox(foo, , "標準納入先の解除行不明")
            Exit Sub
        Else
            CuttingData.DeliveryList(_pageHeight).StandardMark = "選択"
            PopulateDeliveryGrid()

            LogGrid.ClearSelection()
            _pageHeight = 0
            StatusTextBox.Text = "" : TotalTextBox.Text = "" : PriceTextBox.Text = "" : QuantityTextBox.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' Swaps every field between row edc (the original position) and row _pageHeight (the target)
    ''' through the single temporary entry DeliverySwap(1), then redraws the grid.
    ''' </summary>
    Private Sub SwapRows2(ByVal edc As Object)
        ' <交換メソッド>
        ReDim CuttingData.DeliverySwap(1)

        CuttingData.DeliverySwap(1).CompanyName = CuttingData.DeliveryList(_pageHeight).CompanyName
        CuttingData.DeliverySwap(1).ContactName = CuttingData.DeliveryList(_pageHeight).ContactName
        CuttingData.DeliverySwap(1).Address = CuttingData.DeliveryList(_pageHeight).Address
        CuttingData.DeliverySwap(1).Phone = CuttingData.DeliveryList(_pageHeight).Phone
        CuttingData.DeliverySwap(1).StandardMark = CuttingData.DeliveryList(_pageHeight).StandardMark

        CuttingData.DeliveryList(_pageHeight).CompanyName = CuttingData.DeliveryList(edc).CompanyName
        CuttingData.DeliveryList(_pageHeight).ContactName = CuttingData.DeliveryList(edc).ContactName
        CuttingData.DeliveryList(_pageHeight).Address = CuttingData.DeliveryList(edc).Address
        CuttingData.DeliveryList(_pageHeight).Phone = CuttingData.DeliveryList(edc).Phone
        CuttingData.DeliveryList(_pageHeight).StandardMark = CuttingData.DeliveryList(edc).StandardMark

        CuttingData.DeliveryList(edc).CompanyName = CuttingData.DeliverySwap(1).CompanyName
        CuttingData.DeliveryList(edc).ContactName = CuttingData.DeliverySwap(1).ContactName
        CuttingData.DeliveryList(edc).Address = CuttingData.DeliverySwap(1).Address
        CuttingData.DeliveryList(edc).Phone = CuttingData.DeliverySwap(1).Phone
        CuttingData.DeliveryList(edc).StandardMark = CuttingData.DeliverySwap(1).StandardMark

        PopulateDeliveryGrid()

        Dim i As Integer
        ' Grid rows count from 0 and list indices count from 1, so the current cell is set on row
        ' _pageHeight - 1 in column 0 to keep the moved row highlighted.
        i = _pageHeight - 1
        LogGrid.CurrentCell = LogGrid.Item(0, i)

        OwnerTextBox.Text = "" : CodeTextBox.Text = "" : PriceTextBox.Text = "" : QuantityTextBox.Text = ""
        '
    End Sub

    ''' <summary>
    ''' span is the button caption shown in the messages. aaa is changed to "内容ＯＫ" only when every
    ''' check passes; at the first failure a message is shown and the method leaves aaa unchanged,
    ''' so the caller's default value stands. Only the company name is required; empty contact,
    ''' address or phone fields pass.
    ''' </summary>
    Private Sub ValidateInputs(ByVal span As Object, ByRef aaa As Object)
        ' <チェックルーチン>

        Dim tokusaki$ 'As String
        Dim anken$
        Dim banchi$
        Dim siyou$
        Dim kara As Integer
        Dim zen6$

        If StatusTextBox.Text = "" Then
            tokusaki = ""
            tokusaki = tokusaki & "手配先（会社名）を入力した後 " & vbCrLf & vbCrLf
            tokusaki = tokusaki & "『 " & span & " 』を押して下さい。" & vbCrLf & vbCrLf
            MsgBox(tokusaki, , "会社名が無い")
            Exit Sub

        Else
            '　データ長さ（Shift_JISのバイト数）を計測
            tokusaki = Trim(StatusTextBox.Text)
            ' Lengths are counted as Shift_JIS bytes, so a full-width character costs 2 bytes; for
            ' example, a 4-character full-width name is 8 bytes, well under the limit of 32.
            kara = Encoding.GetEncoding("shift_jis").GetByteCount(tokusaki)
            If kara > 32 Then
                anken = ""
                anken = anken & "会社住所の最大長さは(半角換算) " & (16 * 2).ToString & " 文字以内です。" & vbCrLf & vbCrLf
                anken = anken & "現在入力されている文字数 " & kara.ToString & " 文字" & vbCrLf & vbCrLf
                MsgBox(anken, , "会社住所が長すぎる")
                Exit Sub
            End If

            banchi = Trim(TotalTextBox.Text)
            kara = Encoding.GetEncoding("shift_jis").GetByteCount(banchi)
            If kara > 16 Then
                anken = ""
                anken = anken & "担当名称の最大長さは(半角換算) " & (8 * 2).ToString & " 文字以内です。" & vbCrLf & vbCrLf
                anken = anken & "現在入力されている文字数 " & kara.ToString & " 文字" & vbCrLf & vbCrLf
                MsgBox(anken, , "担当名称が長すぎる")
                Exit Sub
            End If

            siyou = Trim(PriceTextBox.Text)
            kara = Encoding.GetEncoding("shift_jis").GetByteCount(siyou)
            If kara > 16 Then
                anken = ""
                anken = anken & "住所の最大長さは(半角換算) " & (8 * 2).ToString & " 文字以内です。" & vbCrLf & vbCrLf
                anken = anken & "現在入力されている文字数 " & kara.ToString & " 文字" & vbCrLf & vbCrLf
                MsgBox(anken, , "住所が長すぎる")
                Exit Sub
            End If

            zen6 = Trim(QuantityTextBox.Text)
            kara = Encoding.GetEncoding("shift_jis").GetByteCount(zen6)
            If kara > 14 Then
                anken = ""
                anken = anken & "電話番号の最大長さは(半角換算) " & (7 * 2).ToString & " 文字以内です。" & vbCrLf & vbCrLf
                anken = anken & "現在入力されている文字数 " & kara.ToString & " 文字" & vbCrLf & vbCrLf
                MsgBox(anken, , "電話番号が長すぎる")
                Exit Sub

            End If
        End If

        aaa = "内容ＯＫ"

    End Sub

    ''' <summary>
    ''' A click on the header row (RowIndex -1) is ignored. The code assumes that grid row order
    ''' matches the order of DeliveryList.
    ''' </summary>
    Private Sub OnGridCellClick2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles LogGrid.CellClick
        Dim c0 As Integer
        Dim item1, item2, item3, item4 As String


        If e.RowIndex < 0 Then Exit Sub
        c0 = e.RowIndex

        Me._pageHeight = c0 + 1

        item1 = CuttingData.DeliveryList(_pageHeight).CompanyName
        item2 = CuttingData.DeliveryList(_pageHeight).ContactName
        item3 = CuttingData.DeliveryList(_pageHeight).Address
        item4 = CuttingData.DeliveryList(_pageHeight).Phone

        StatusTextBox.Text = item1
        TotalTextBox.Text = item2
        PriceTextBox.Text = item3
        QuantityTextBox.Text = item4

        '
    End Sub

    ''' <summary>
    ''' The label "ﾌﾟﾚﾋﾞｭｰ" makes PrintOrderSheet open the preview form instead of printing.
    ''' </summary>
    Private Sub OnPreviewClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton2.Click
        AppState.PreviewLabel = "ﾌﾟﾚﾋﾞｭｰ"
        PrintOrderSheet()
    End Sub

    Private Sub OnPrintClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewButton.Click
        AppState.PreviewLabel = "印刷"
        PrintOrderSheet()
    End Sub

    ''' <summary>
    ''' Returns early with a message and switches to GeneralTab when no "TH" items are found. With
    ''' the label "印刷", Document.Print raises BeginPrint and PrintPage before it returns, and then
    ''' Text47 decides whether the form stays open or CloseAndReturn runs. With the label "ﾌﾟﾚﾋﾞｭｰ",
    ''' the document is handed to the preview form and this form is hidden. Any other label does
    ''' nothing.
    ''' </summary>
    Public Sub PrintOrderSheet()
        Dim dot0 As String
        Dim dot1 As String
        Dim dot2 As String
        Dim dot3 As String
        Dim dot4 As Short
        Dim i As Integer

        '手配書対象品（種別「TH」）のみを格納しなおす
        _otherItemCount = 0
        ' The array is sized for all _itemCount items, enough even if every item is "TH", and is
        ' then cut down to the real count at the Preserve step below.
        ReDim _otherItems(_itemCount)

        For i = 1 To _itemCount
            dot0 = Trim(_items(i).OrderType)
            '手配書対象品の格納判断
            If dot0 = "TH" Then
                _otherItemCount = _otherItemCount + 1
                _otherItems(_otherItemCount) = _items(i)
            End If
        Next i
        ReDim Preserve _otherItems(_otherItemCount)

        If _otherItemCount = 0 Then
            dot3 = ""
            dot3 = "手配書対象品が選択されていません。"
            MsgBox(dot3, , "7432_手配書対象品が無い")
            MainTabs.SelectedTab = GeneralTab
            Exit Sub
        End If

        '　印刷用紙設定を設定する
        dot1 = "A4"
        dot2 = "縦置き"
        Dim assy As String
        assy = "設定NG"
        ' The "設定OK" or "設定NG" result left in assy is not checked here.
        ApplyPaperSettings(dot1, dot2, assy)

        ' 　　段の座標設定
        dot4 = 0

        Select Case FormStyle
            Case Is = "基本様式"
                dot4 = 28
            Case Is = "KM様式"
                dot4 = 25
        End Select

        PrintDialog.Document = Document
        PrintDialog.AllowPrintToFile = False

        Document.OriginAtMargins = False
        '印刷ファイル名称
        Document.DocumentName = "よろずや2019 " & AppState.CustomerName & " 手配書02"

        Select Case AppState.PreviewLabel
            Case Is = "印刷"
                Document.Print()
                Select Case AppState.Text47
                    Case Is = "そのままの画面"
                    Case Is = "直ちに戻る"
                        CloseAndReturn()
                End Select
            Case Is = "ﾌﾟﾚﾋﾞｭｰ"
                AppState.Path01 = "Form31"
                My.Forms.PrintPreviewForm.PreviewControl.Document = Document
                My.Forms.PrintPreviewForm.Show()
                Me.Hide()
        End Select

    End Sub

    ''' <summary>
    ''' Sets the printer name on PrintSetup.PrintDoc, then searches Document's printer settings for
    ''' the first paper size whose Kind matches dot1. assy becomes "設定OK" only when a match is
    ''' found. A dot2 value other than the two known ones leaves the orientation as it was.
    ''' </summary>
    Private Sub ApplyPaperSettings(ByVal dot1 As Object, ByVal dot2 As Object, ByRef assy As Object)
        '      　　　用紙サイズ（dot1）
        '      　　　印刷方向（dot2）

        Dim steff As System.Drawing.Printing.PaperKind
        Dim foo As System.Drawing.Printing.PaperSize

        PrintSetup.PrintDoc.PrinterSettings.PrinterName = AppState.ValueText05
        Select Case dot1
            Case Is = "A3"
                steff = PaperKind.A3
            Case Is = "A4"
                steff = PaperKind.A4
        End Select
        assy = "設定NG"
        Dim dart As Boolean
        dart = False
        Dim dwork As System.Drawing.Printing.PrinterSettings
        dwork = Document.PrinterSettings
        For Each foo In dwork.PaperSizes

            If foo.Kind = steff Then
                Document.DefaultPageSettings.PaperSize = foo
                dart = True
                assy = "設定OK"
                Exit For
            End If

        Next

        '用紙方向の設定
        Select Case dot2
            Case Is = "横置き"
                Document.DefaultPageSettings.Landscape = True
                '
            Case Is = "縦置き"
                Document.DefaultPageSettings.Landscape = False
                '
        End Select

    End Sub

    ''' <summary>
    ''' Resets the page counters at the start of every print job, so printing or previewing the same
    ''' Document again starts at page 1.
    ''' </summary>
    Private Sub OnBeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Document.BeginPrint
        '
        _firstRow = 0
        _currentPage = 0
        _blockIndex = 0

    End Sub

    Private Sub OnPrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Document.PrintPage
        ' The page is drawn through the wrapped object moe; its origin is moved back by the
        ' Measure01 and Measure02 offsets, and its units are millimetres.
        Dim moe As Object = MillimeterGraphics.Wrap(e.Graphics)
        '用紙の左上起点の移動量を設定する
        moe.TranslateTransform(AppState.Measure01 * -1, AppState.Measure02 * -1)
        'ページの単位をセットする
        moe.PageUnit = GraphicsUnit.Millimeter

        _firstRow = _firstRow + 1

        '印刷の継続／終了
        Dim baa As String = "継続"

        ' For example, with _pageStartHint = 20, _itemsPerPage = 30 and 45 items: page 1 covers
        ' items 1 to 20 and sets _lastRow to 21; page 2 would end at 50, which is capped to 45, so
        ' it is marked "終了".
        Select Case FormStyle
            Case Is = "基本様式"
                Select Case _firstRow
                    Case Is = 1
                        '罫線設定
                        DrawEstimateSheet(moe)

                        _currentRow = 1
                        _endItem = _pageStartHint
                        '最終行に到達したことを判断する
                        If _endItem > _otherItemCount Then
                            _endItem = _otherItemCount
                            baa = "終了"
                        Else
                            _lastRow = _endItem + 1
                        End If

                        DrawReport(moe)
                    Case Else
                        DrawEstimateSheet2(moe)

                        _currentRow = _lastRow
                        _endItem = _currentRow + _itemsPerPage - 1
                        '最終行に到達したことを判断する
                        If _endItem > _otherItemCount Then
                            _endItem = _otherItemCount
                            baa = "終了"
                        Else
                            _lastRow = _endItem + 1
                        End If

                        DrawReport(moe)
                End Select
                '
                Select Case baa
                    ' HasMorePages tells the print engine whether to raise PrintPage again for
                    ' another page.
                    Case Is = "終了"
                        e.HasMorePages = False
                    Case Is = "継続"
                        e.HasMorePages = True
                End Select
            Case Is = "KM様式"
                '
        End Select
        '
    End Sub


End Class
