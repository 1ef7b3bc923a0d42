' Loads order data for an order sheet, shows the items to be ordered in a grid, lets the user
' adjust per-item quantities, and copies the result to the clipboard as tab-separated text.
' LoadSummaryFile picks a data file from a summary list, LoadDataFile parses it into
' CuttingData.LoadedItems and the status record at index AppState.Count15, and CopyPendingItems
' appends those items to CuttingData.OrderItems after AppState.Count16. Each item's SourceRecord
' ties it to a status record: PopulateCheckList shows the records as checkable MemberList entries,
' and UpdateSelection turns check changes into 手配 or 無視 on the linked items through SetRowStatus.
' RefreshGrid2 then redraws FirstGrid with only 手配 items. A grid click stores the item index in
' SaveNameInput for ApplyQuantity, which recomputes the total count and order weight through
' WeightCalculator, using CuttingData's Quantity and PieceWeight fields as shared inputs.
Partial Public Class OrderSheetForm
  Inherits System.Windows.Forms.Form

  '### 20190901 ADD　START
  '### 20190901 ADD　END
  Public Mode As Int16        ' 選択数メモリー

  ' 20190226 構成変更
  Private SelectedColumn As Integer     ' 列
  ''' <summary>
  ''' The row last clicked. OnCellClick reads column 11 of it; ApplyQuantity takes the item index
  ''' kept in SaveNameInput, as the grid may be rebuilt in between.
  ''' </summary>
  Private SelectedRow As Integer     ' 行

#Region "他のﾌｫｰﾑの関数========================================"

  ' **************************************************************
  '    手配書・・・　取合い情報ﾌｧｲﾙ読込
  ' **************************************************************
  Private Sub LoadSummaryFile(ByVal calPath As Object,
                              ByVal readCount As Object,
                              ByRef valRet As Object)
    ' ﾃﾞｰﾀ無し・・・「無し」戻り
    ' ﾃﾞｰﾀ有り・・・「有り」戻り
    ' を「valRet」に返送します

    Dim sr As Integer               ' ﾌｧｲﾙNo.
    Dim inputData1 As String
    Dim shoring As String

    Dim filPathRate As String
    Dim wkNo As String = ""

    Dim shoringJyakusu As String

    Dim wkBuzai As String
    Dim n As Short

    ' The summary list is always named 取合い概要ﾌｧｲﾙ.txt inside calPath, and the data file named by
    ' one of its lines is looked for in the same folder.
    filPathRate = calPath & "\" & "取合い概要ﾌｧｲﾙ.txt"

    ' ﾊﾟｽ確認
    Dim fileExists As Boolean    ' ﾌｧｲﾙは存在しているか
    fileExists = My.Computer.FileSystem.FileExists(filPathRate)
    If fileExists Then
    Else
      ' A missing summary file returns 無し before any file is opened, leaving OrderItems and the
      ' status records untouched.
      valRet = "無し"
      Exit Sub
    End If

    sr = FreeFile()

    ' readCount must not exceed the number of lines in the summary file, since LineInput throws
    ' when it reads past the end.
    FileOpen(sr, filPathRate, OpenMode.Input)
    Dim i As Object
    For i = 1 To readCount
      ' ﾃﾞｰﾀ読込
      inputData1 = LineInput(sr)
      Dim ppp(5) As String

      ' Split returns a new array that replaces ppp, so each line needs at least six
      ' comma-separated fields for indexes 0 to 5.
      ppp = Split(inputData1, ",")

      ' wkNo is overwritten on every line read, so after the loop it holds the file name from the
      ' first line marked ☆, or from the last line read when none is marked.
      wkNo = ppp(0)
      shoring = ppp(1)
      shoringJyakusu = ppp(2)
      Dim sNo As Single = Val(ppp(3))
      Dim sLen As Single = Val(ppp(4))
      wkBuzai = ppp(5)

      ' A field holding No is blanked to two spaces, while ○ and ☆ pass through unchanged.
      Select Case shoring
        Case "○"
        Case "No"
          shoring = "  "
      End Select
      Select Case shoringJyakusu
        Case "☆"
        Case "No"
          shoringJyakusu = "  "
      End Select

      If shoringJyakusu = "☆" Then
        Exit For
      End If
    Next

    FileClose(sr) 'ﾌｧｲﾙをクローズ

    filPathRate = calPath & "\" & wkNo

    ' n comes back as the item count read from the data file and is passed to the sort and the
    ' append.
    Call LoadDataFile(filPathRate, n)

    '####################################################################

    Select Case SortOrder
      ' Any SortOrder value other than these two skips both sort calls.
      Case "長い順"
        Call SortAscending(n)
      Case "短い順"
        Call SortDescending(n)
    End Select
    ' CopyPendingItems runs last because it erases LoadedItems once the items are copied.
    Call CopyPendingItems(n)

    valRet = "有り"

  End Sub


  ' **************************************************************
  '    手配書・・・　読込ﾃﾞｰﾀを手配ﾃﾞｰﾀへ追加
  ' **************************************************************
  Private Sub CopyPendingItems(ByVal torihikiMaisu As Object)

    Dim i As Object

    ' Appends after the current Count16, so items from earlier files stay; OrderItems grows when
    ' it has no room for the new total. Index 0 is never used.
    If AppState.Count16 + torihikiMaisu > UBound(CuttingData.OrderItems) Then ReDim Preserve CuttingData.OrderItems(AppState.Count16 + torihikiMaisu)
    ' Items are copied from LoadedItems(1) up to LoadedItems(n), each to the next free slot; e.g.
    ' with Count16 = 4 and n = 3 they land in OrderItems 5 to 7 and Count16 ends at 7.
    For i = 1 To torihikiMaisu
      AppState.Count16 += 1
      CuttingData.OrderItems(AppState.Count16) = CuttingData.LoadedItems(i)

    Next

    ' LoadedItems is cleared once copied, so it only holds data between LoadDataFile and this
    ' call.
    Erase CuttingData.LoadedItems

  End Sub

  ' **************************************************************
  '    手配書・・・　取合いﾃﾞｰﾀﾌｧｲﾙ読込
  ' **************************************************************
  Private Sub LoadDataFile(ByVal calPath As Object,
                           ByRef valRet As Object)

    ' The data file has a fixed line layout read strictly in order: seven header lines, a count of
    ' lines to skip and those lines, one more line, the item count, one length,count line per
    ' item, then thirteen trailer lines and an optional name line. Any change to the layout must
    ' keep this read order.
    Dim cnt As Integer = FreeFile()
    FileOpen(cnt, calPath, OpenMode.Input)

    Dim inputData2 As String    ' 行ﾃﾞｰﾀ
    Dim inputData3 As String     ' 行ﾃﾞｰﾀ
    Dim inputData4 As String     ' 行ﾃﾞｰﾀ
    Dim inputData5 As String    ' 行ﾃﾞｰﾀ
    Dim inputData6 As String    ' 行ﾃﾞｰﾀ
    Dim inputData As String      ' 行ﾃﾞｰﾀ
    Dim W_rateJyuryou As Single     ' kg/m
    Dim skipCount As Integer
    Dim lineData As String
    Dim tenkaNo As String

    Dim w_lengsiyou As Single
    Dim w_kosuu As Integer
    Dim holdRate As Single
    Dim w_honJyuryou As Single
    Dim holdQty As Integer
    Dim w_tehaiJyuryou As Integer

    Dim w_souJyuryou As Single
    Dim w_torikomi As Single
    Dim W_rateNo As Single
    Dim keyB As Single
    Dim keyBB As Single
    Dim JyuryouXN As Single
    Dim JyuryouXL As Single
    Dim Zkouchou As Single
    Dim w_rateTag2 As Integer
    Dim ZkouchouMei As String
    Dim W_PNo As Single
    Dim w_name As String

    Dim inputData1 As String = LineInput(cnt)  ' ﾃﾞｰﾀ読込
    inputData2 = LineInput(cnt)  ' ﾃﾞｰﾀ読込
    inputData3 = LineInput(cnt)  ' ﾃﾞｰﾀ読込
    inputData4 = LineInput(cnt)  ' ﾃﾞｰﾀ読込
    inputData5 = LineInput(cnt)  ' ﾃﾞｰﾀ読込
    inputData6 = LineInput(cnt)  ' ﾃﾞｰﾀ読込
    inputData = LineInput(cnt)   ' ﾃﾞｰﾀ読込
    ' The fourth header line is the weight per meter applied to every item in the file; the first
    ' is the member size and the fifth the material.
    W_rateJyuryou = CSng(inputData4)

    ' The header fills the status record at index AppState.Count15, which each loaded item records
    ' as SourceRecord; the record starts as 選択, matching the 手配 status its items start with.
    CuttingData.Statuses(AppState.Count15).RecordSize = inputData1
    CuttingData.Statuses(AppState.Count15).RecordMaterial = inputData5
    CuttingData.Statuses(AppState.Count15).Selection = "選択"
    CuttingData.Statuses(AppState.Count15).RecordWeight = CSng(inputData4)

    ' The length of the skipped block is given by the line before it, so a file can carry any
    ' number of lines there.
    skipCount = CInt(LineInput(cnt))
    For i As Integer = 1 To skipCount
      lineData = LineInput(cnt)
    Next

    inputData = LineInput(cnt)
    tenkaNo = LineInput(cnt)
    ' The item count is returned through valRet and also sizes LoadedItems, whose slot 0 stays
    ' unused.
    valRet = CShort(tenkaNo)

    w_lengsiyou = 0
    w_kosuu = 0
    Dim parts(2) As String

    ReDim CuttingData.LoadedItems(CInt(valRet))

    Dim idx As Object
    For idx = 1 To valRet
      lineData = LineInput(cnt)
      parts = Split(lineData, ",")
      w_lengsiyou = CSng(parts(0))
      w_kosuu = CInt(parts(1))
      ' The calculation length is rounded to one decimal place, e.g. 1234.56 becomes Int(12346.1)
      ' / 10 = 1234.6, while LoadedItems keeps the unrounded length from the file.
      CuttingData.Length = Int(w_lengsiyou * 10 + 0.5) / 10
      ' WeightPerMeter, Quantity and PieceWeight on CuttingData are shared WeightCalculator
      ' inputs, so the file's rate is set only for this item's calculation and WeightPerMeter is
      ' put back to its prior value afterwards.
      holdRate = CuttingData.WeightPerMeter
      CuttingData.WeightPerMeter = W_rateJyuryou
      Call WeightCalculator.ApplyRoundingMode()
      ' w_honJyuryou takes PieceWeight as it stands after ApplyRoundingMode and is fed back in as
      ' the input for the total.
      w_honJyuryou = CuttingData.PieceWeight
      CuttingData.Quantity = w_kosuu
      CuttingData.PieceWeight = w_honJyuryou
      Call WeightCalculator.ComputeTotal()
      holdQty = CuttingData.Quantity
      CuttingData.Quantity = w_kosuu
      ' TotalWeight is stored in an Integer, so the order weight is the total converted to a whole
      ' number.
      w_tehaiJyuryou = CuttingData.TotalWeight
      CuttingData.WeightPerMeter = holdRate
      CuttingData.Quantity = holdQty

      CuttingData.LoadedItems(idx).MemberSize = inputData1
      CuttingData.LoadedItems(idx).Material = inputData5
      CuttingData.LoadedItems(idx).Length = w_lengsiyou
      CuttingData.LoadedItems(idx).Count = w_kosuu
      CuttingData.LoadedItems(idx).Adjustment = 0
      CuttingData.LoadedItems(idx).TotalCount = w_kosuu
      CuttingData.LoadedItems(idx).PieceWeight = w_honJyuryou
      ' Order weight and cut weight start equal; ApplyQuantity later changes only OrderWeight, so
      ' CutWeight keeps the loaded value.
      CuttingData.LoadedItems(idx).OrderWeight = w_tehaiJyuryou
      CuttingData.LoadedItems(idx).CutWeight = w_tehaiJyuryou
      CuttingData.LoadedItems(idx).WeightPerMeter = CSng(inputData4)
      ' SourceRecord links the item to its status record, and SetRowStatus finds items by this
      ' value.
      CuttingData.LoadedItems(idx).SourceRecord = AppState.Count15
      ' Every loaded item starts as 手配, the status that RefreshGrid2 and CopyToClipboard list.
      CuttingData.LoadedItems(idx).Status = "手配"
    Next

    ' The trailer values are read in this fixed order to reach the optional name line at the end.
    w_souJyuryou = CSng(LineInput(cnt))
    inputData = LineInput(cnt)
    w_torikomi = CSng(LineInput(cnt))
    W_rateNo = CSng(LineInput(cnt))
    inputData = LineInput(cnt)

    keyB = CSng(LineInput(cnt))
    keyBB = CSng(LineInput(cnt))
    JyuryouXN = CSng(LineInput(cnt))
    JyuryouXL = CSng(LineInput(cnt))
    Zkouchou = CSng(LineInput(cnt))
    w_rateTag2 = CInt(LineInput(cnt))
    ZkouchouMei = LineInput(cnt)
    W_PNo = CSng(LineInput(cnt))

    ' A file that ends before the name line makes LineInput throw at end of file; the item data is
    ' already read by then, so only a notice is shown and the name is set to a placeholder.
    Try
      w_name = LineInput(cnt)
    Catch ex As Exception
      Dim mes As String = ""
      mes &= "    古いﾃﾞｰﾀが読み込まれました。" & vbCrLf & vbCrLf
      mes &= "  印刷内容は正しく処理済みです。" & vbCrLf & vbCrLf
      mes &= "取合過程のみ未表示となっています。" & vbCrLf & vbCrLf

      MsgBox(mes, , "取合過程が未定")

      w_name = "**** 不明 ****"
    End Try

    FileClose(cnt)

  End Sub
#End Region


  ' **************************************************************************
  ' 【機能】　手配書ﾃﾞｰﾀ　・・・　手配抽出
  '            　↓
  '            手配書ﾃﾞｰﾀ　・・・　選択
  ' **************************************************************************
  Private Sub RefreshGrid2()

    Dim maisuu As Short              ' 手配ｸﾘｯﾌﾟﾎﾞｰﾄﾞ数
    Dim gyou As Int32               ' 行番号

    Dim buzai As String             ' 部材ｻｲｽﾞ
    Dim zaishitu As String          ' 材質
    Dim nagasa As Single            ' 長さ
    Dim honsuu As Integer           ' 本数
    Dim choseiCho As Integer        ' 調整
    Dim sか As Single               ' Kg/本
    Dim code_HT As Integer          ' 手配重量
    Dim w_Jyuryou As Single         ' kg/m
    Dim w_ろ数 As Integer           ' 合計本
    Dim tenkaKeiStatus As Int16     ' 記録No
    Dim tenkaKeiBikou As Integer    ' 取合重量
    Dim sentaku As String           ' 選択
    Dim SaikanKeisai As Short

    ' Rows are drawn 19 pixels high below a 30-pixel header, so MarginTop is the number of whole
    ' rows that fit; e.g. a 410-pixel grid gives (410 - 30) / 19 = 20, MarginBottom 10 and
    ' MarginLeft 19.
    Dim rowHeight As Integer = 19
    Dim gridHeight As Integer = FirstGrid.Height
    AppState.MarginTop = CInt(Int((gridHeight - 30) / rowHeight))
    AppState.MarginBottom = CInt(Int(AppState.MarginTop / 2))
    AppState.MarginLeft = AppState.MarginTop - 1
    ' The grid is hidden while it is rebuilt and shown again at the end of the fill.
    FirstGrid.Visible = False

    buzai = ""
    zaishitu = ""
    nagasa = 0.0
    honsuu = 0
    choseiCho = 0
    w_ろ数 = 0
    sか = 0.0
    tenkaKeiBikou = 0
    code_HT = 0
    w_Jyuryou = 0.0
    tenkaKeiStatus = 0
    sentaku = ""
    SaikanKeisai = 0

    Dim w_TekaGoukei As Short = 0        ' 手配数

    '手配数計測 
    For i As Integer = 1 To AppState.Count16
      ' A first pass counts 手配 items so the row count is known before any cell is filled.
      sentaku = CuttingData.OrderItems(i).Status
      Select Case sentaku
        Case "手配"
          w_TekaGoukei += 1
      End Select
    Next

    maisuu = w_TekaGoukei    'データグリッド手配ｸﾘｯﾌﾟﾎﾞｰﾄﾞ数

    Select Case maisuu
      ' With no 手配 items the grid gets five blank rows and the method returns at once.
      Case 0
        Beep()
        FirstGrid.RowCount = 5
        FirstGrid.ColumnHeadersHeight = 30

        For y As Integer = 1 To FirstGrid.RowCount
          gyou = y - 1
          FirstGrid.Rows(gyou).Height = rowHeight
          For x As Integer = 0 To 9
            FirstGrid.Item(x, gyou).Value = ""
          Next
        Next

        Exit Sub

      Case Else
    End Select

    ' RowCount equals the number of 手配 items, so each such item gets exactly one row.
    FirstGrid.RowCount = maisuu
    FirstGrid.ColumnHeadersHeight = 30

    For y As Integer = 1 To FirstGrid.RowCount
      gyou = y - 1
      FirstGrid.Rows(gyou).Height = rowHeight
      ' Only columns 0 to 9 are blanked; columns 10 and 11 are written for every row in the fill
      ' loop below.
      For x As Integer = 0 To 9
        FirstGrid.Item(x, gyou).Value = ""
      Next
    Next

    ' The counter restarts so it numbers the displayed rows from 1, skipping items of any other
    ' status.
    w_TekaGoukei = 0
    ' =======================================================================================
    For i As Integer = 1 To AppState.Count16
      buzai = CuttingData.OrderItems(i).MemberSize
      zaishitu = CuttingData.OrderItems(i).Material
      nagasa = CuttingData.OrderItems(i).Length
      honsuu = CuttingData.OrderItems(i).Count
      choseiCho = CuttingData.OrderItems(i).Adjustment
      w_ろ数 = CuttingData.OrderItems(i).TotalCount
      sか = CuttingData.OrderItems(i).PieceWeight
      code_HT = CuttingData.OrderItems(i).OrderWeight
      tenkaKeiBikou = CuttingData.OrderItems(i).CutWeight
      w_Jyuryou = CuttingData.OrderItems(i).WeightPerMeter
      tenkaKeiStatus = CuttingData.OrderItems(i).SourceRecord
      ' OnCellClick looks the item up by this number, so SerialNo has to equal the item's position
      ' in OrderItems.
      SaikanKeisai = CuttingData.OrderItems(i).SerialNo
      sentaku = CuttingData.OrderItems(i).Status

      ' ****************************************************************
      '    手配抽出
      ' ****************************************************************
      If sentaku = "手配" Then
        w_TekaGoukei += 1
        gyou = w_TekaGoukei - 1
        FirstGrid.Item(0, gyou).Value = w_TekaGoukei        ' 番号
        FirstGrid.Item(1, gyou).Value = buzai               ' 部材ｻｲｽﾞ
        FirstGrid.Item(2, gyou).Value = zaishitu            ' 材質
        FirstGrid.Item(3, gyou).Value = nagasa              ' 長さ
        FirstGrid.Item(4, gyou).Value = honsuu              ' 本数
        FirstGrid.Item(5, gyou).Value = choseiCho           ' 調整
        FirstGrid.Item(6, gyou).Value = w_ろ数              ' 合計本
        FirstGrid.Item(7, gyou).Value = sか                 ' Kg/本
        FirstGrid.Item(8, gyou).Value = code_HT             ' 手配重量
        FirstGrid.Item(9, gyou).Value = tenkaKeiBikou       ' 取合重量
        FirstGrid.Item(10, gyou).Value = w_Jyuryou          ' kg/m
        ' OnCellClick reads this column back as the OrderItems index.
        FirstGrid.Item(11, gyou).Value = SaikanKeisai       ' データ番号
      End If
    Next

    FirstGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow   '背景色（横線）

    '行選択（青色）を解除します。
    FirstGrid.ClearSelection()

    FirstGrid.Visible = True
  End Sub


  ' **************************************************************************
  ' 【機能】　記録情報
  ' **************************************************************************
  Private Sub PopulateCheckList()

    Dim 選択数 As Integer
    Dim syurui As String
    Dim selIdx As Short = 0
    syurui = ""      ' 名称
    Dim zaishitsu As String
    Dim seisei As String
    Dim length As Short
    Dim tekaCode As String = ""
    Dim siyou As String
    Dim posNo As Short
    Dim gyo As Short
    Dim sentaku As String = ""

    siyou = ""
    seisei = ""
    zaishitsu = ""
    length = 0
    posNo = 0

    ' The list is rebuilt from Statuses 1 to Count15, so MemberList entry i - 1 stands for record
    ' i; UpdateSelection relies on this pairing.
    MemberList.Items.Clear()

    For i As Integer = 1 To AppState.Count15
      gyo = i - 1
      selIdx = CuttingData.Statuses(i).EntryIndex         ' 記録No

      syurui = CuttingData.Statuses(i).RecordSize     ' 名称
      tekaCode = CuttingData.Statuses(i).RecordMaterial       ' 材質
      sentaku = CuttingData.Statuses(i).Selection       ' 選択
      seisei = Trim(CuttingData.Statuses(i).Status)

      zaishitsu = Trim(syurui)

      '全角、半角の文字幅を数える
      length = CType(System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(zaishitsu), System.Int16)
      '残りをスペースで埋める
      Try
        ' The size is padded with spaces to 25 Shift-JIS bytes, where full-width characters count
        ' as two, so the material starts in the same column for each entry; e.g. a 9-byte size
        ' gets 16 spaces. A size longer than 25 bytes gives a negative count, New String throws,
        ' and a single space is used instead.
        posNo = 25
        zaishitsu = zaishitsu & New String(" "c, CType(posNo - length, System.Int16))
      Catch
        zaishitsu = zaishitsu & " "
      End Try

      '番号に合わせて表示する
      siyou = zaishitsu & "," & tekaCode

      ' The padded text is kept on the record as well as shown in the list.
      CuttingData.Statuses(i).DisplayText = siyou
      MemberList.Items.Add(siyou)                          ' 有効

      Select Case sentaku
        ' Records marked 選択 are shown checked, and their number is counted for Mode.
        Case "選択"
          選択数 = 選択数 + 1
          MemberList.SetItemChecked(gyo, True)     ' チェックボックス
      End Select

    Next

    ' Mode holds the checked count that UpdateSelection compares against, so it has to be set
    ' whenever the list is rebuilt.
    Mode = CType(選択数, Short)

  End Sub
#Region "クリックイベント"


  ' **************************************************************************
  '    進捗・・・　リストボックスの項目をクリック
  ' **************************************************************************
  Private Sub OnSortOrderChanged(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) Handles MemberList.Click

    ' Click, DoubleClick and SelectedIndexChanged all call UpdateSelection, which returns early
    ' unless the checked count has changed, so several events for one click do the work only once.
    Call UpdateSelection()

  End Sub

  ' **************************************************************************
  '    進捗・・・　リストボックスの項目をダブルクリック
  ' **************************************************************************
  Private Sub OnCountChanged(ByVal sender As System.Object,
                             ByVal e As System.EventArgs) Handles MemberList.DoubleClick
    Call UpdateSelection()
  End Sub

  ' **************************************************************************
  '    進捗・・・　リストボックスの項目選択
  ' **************************************************************************
  Private Sub OnFilterChanged(ByVal sender As System.Object,
                              ByVal e As System.EventArgs) Handles MemberList.SelectedIndexChanged

    Call UpdateSelection()

  End Sub

  ' **************************************************************************
  '    進捗・・・　リストボックスの項目選択肢OFF
  ' **************************************************************************
  Private Sub UpdateSelection()

    Dim checkedFlag As Boolean = True
    Dim selIdx As Short = 0
    Dim posIdx As Int16 = 0
    Dim sentaku As String = ""

    Dim siyouKiroku As String = ""
    Dim syurui As String = ""
    Dim 竣工 As Int16 = 0

    Dim selNo As String = ""
    Dim seisei As String = ""
    Dim length As Short = 0

    Dim selIdx1 As Integer

    ' 20190822 START
    ' 番号取得設定
    selIdx1 = MemberList.SelectedIndex + 1
    ' 20190822 END

    For i As Integer = 1 To AppState.Count15

      ' Only checked entries reach the increment: the Case checkedFlag branch falls through to it,
      ' and both other branches skip it.
      Dim tf As Boolean = MemberList.GetItemChecked(i - 1)
      Select Case tf
        Case False
          Continue For

        Case checkedFlag

        Case Else
          Continue For

      End Select

      竣工 += 1

    Next


    ' 選択数が変わらない時は終了
    If 竣工 = Mode Then
      ' An unchanged checked count ends here without touching item statuses or the grid.
      Exit Sub
    End If

    Mode = 竣工

    ' Every record is written back, not only the one clicked: unchecked ones set their items to 無視
    ' and checked ones to 手配 through SetRowStatus, and the record's Selection is updated to match.
    For i As Integer = 1 To AppState.Count15

      Dim tf As Boolean = MemberList.GetItemChecked(i - 1)
      ' EntryIndex is the key SetRowStatus matches against each item's SourceRecord.
      selIdx = CuttingData.Statuses(i).EntryIndex
      syurui = CuttingData.Statuses(i).RecordSize
      seisei = CuttingData.Statuses(i).RecordMaterial

      Select Case tf
        Case False
          sentaku = "無視"
          Call SetRowStatus(selIdx, sentaku)

        Case checkedFlag
          sentaku = "選択"
          Call SetRowStatus(selIdx, sentaku)

        Case Else
      End Select

      CuttingData.Statuses(i).Selection = sentaku            ' 選択

    Next

    ' The grid is rebuilt so it shows only the items now marked 手配.
    Call RefreshGrid2()

  End Sub

  ' **************************************************************************
  Private Sub SetRowStatus(ByVal tendNo As Object,
                           ByVal status As Object)

    Dim sentaku As String = ""
    Dim nDB樋open As Int16 = 0

    sentaku = ""

    ' 選択 maps to the item status 手配 and 無視 stays 無視; any other status value leaves the empty
    ' string, which drops the matched items from both the grid and the clipboard text.
    Select Case status
      Case "選択"
        sentaku = "手配"

      Case "無視"
        sentaku = "無視"

    End Select

    ' =======================================================================================
    For i As Integer = 1 To AppState.Count16
      ' 記録No
      nDB樋open = CuttingData.OrderItems(i).SourceRecord

      ' Every item whose SourceRecord equals tendNo is updated, so all items loaded from one data
      ' file change together.
      Select Case nDB樋open
        Case tendNo
          CuttingData.OrderItems(i).Status = sentaku

      End Select
    Next


  End Sub


#End Region

  ' **************************************************************************
  '    手配書・・・　プリンタ情報の設定
  ' **************************************************************************
  Private Sub ConfigurePrinterSettings()

    ' Hands this form's printer list, print document, printer-name box and value labels to
    ' PrintSetup, together with the settings file name and paper orientation it uses.
    PrintSetup.SettingsFileName = "F19_手配書_ﾌﾟﾘﾝﾀｰ情報.DAT"

    PrintSetup.PrinterList = ItemList
    PrintSetup.PrintDoc = OrderSheetDocument
    PrintSetup.PrinterNameBox = PrinterNameInput
    PrintSetup.PaperOrientation = "用紙縦使い"

    PrintSetup.LabelReportLeft = LeftMarginValueLabel
    PrintSetup.LabelReportTop = RightMarginValueLabel
    PrintSetup.LabelReportRight = TopMarginValueLabel
    PrintSetup.LabelReportBottom = BottomMarginValueLabel
    PrintSetup.LabelPageWidth = PaperWidthValueLabel
    PrintSetup.LabelPageHeight = PaperHeightValueLabel
    PrintSetup.LabelLeftMargin = PrintWidthValueLabel
    PrintSetup.LabelTopMargin = PrintHeightValueLabel

    PrintSetup.ReportHeaderText = """;         F19_手配書_ﾌﾟﾘﾝﾀｰ情報.DAT         """

  End Sub

  ' **************************************************************************
  Private Sub OnFormClosed(ByVal sender As System.Object,
                           ByVal e As System.EventArgs) Handles ItemList.SelectedIndexChanged
    ' The printer is applied only while StatusText is 完了; list changes at any other time are
    ' ignored.
    Select Case StatusText
      Case "完了"
        Call PrintSetup.SelectPrinter()

    End Select


  End Sub

#Region "データグリッド"

  ' **************************************************************************
  '    行番号クリックイベント処理
  ' **************************************************************************
  Private Sub OnCellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FirstGrid.CellClick

    ' A click on the column header has RowIndex -1 and is ignored.
    If e.RowIndex < 0 Then
      Exit Sub
    End If

    SelectedColumn = e.ColumnIndex
    SelectedRow = e.RowIndex

    Dim c131 As Integer
    Dim c133 As Integer

    ' Column 11 holds the OrderItems index written by RefreshGrid2, so the right item is found
    ' even though grid rows skip items not marked 手配.
    Dim selRowIdx As Int16 = FirstGrid.Item(11, SelectedRow).Value      ' 行番号

    c131 = CuttingData.OrderItems(selRowIdx).Count          ' 本数
    c133 = CuttingData.OrderItems(selRowIdx).Adjustment     ' 調整

    ' SaveNameInput marks that a row was picked and keeps its item index for ApplyQuantity.
    SaveNameInput.Text = selRowIdx              ' 選択行Index
    ' SearchInput opens with the item's current adjustment, highlighted and focused, so the user
    ' can type the new value and press Enter.
    SearchInput.Text = c133                     ' 調整

    SearchInput.BackColor = Color.Yellow
    SearchInput.Focus()

  End Sub

  ' **************************************************************************
  Private Sub OnApplyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

    Call ApplyQuantity()

  End Sub

  ' **************************************************************************
  Private Sub ApplyQuantity()

    ' Nothing is applied until a grid row has been clicked, which fills SaveNameInput.
    If SaveNameInput.Text = "" Then
      Beep()
      Return
    End If

    ' Non-numeric input is refused; numeric text is then converted to Integer for the adjustment.
    If Not IsNumeric(SearchInput.Text) Then
      Beep()
      Return
    End If

    Dim b1 As Integer             ' 合計本
    Dim m2 As Integer             ' 本数
    Dim m1 As Single              ' Kg/本
    Dim w_sakuKeiBikou As Integer ' 手配重量
    Dim suu As Integer            ' 調整

    ' 行番号取得
    Dim selRowIdx As Int16 = SaveNameInput.Text

    ' 新数量
    suu = SearchInput.Text

    ' ============================================================================
    m2 = CuttingData.OrderItems(selRowIdx).Count       ' 数量
    m1 = CuttingData.OrderItems(selRowIdx).PieceWeight

    ' The adjustment replaces the previous one rather than adding to it: the total is always the
    ' base count plus the new value, e.g. Count 10 and input -3 give 7, and a later input of 2
    ' gives 12.
    b1 = m2 + suu

    ' A negative total is refused and the selection and inputs are reset, leaving the item
    ' unchanged.
    If b1 < 0 Then
      Beep()

      FirstGrid.ClearSelection()

      SaveNameInput.Text = ""      ' 選択行Index
      SearchInput.Text = ""
      SearchInput.BackColor = Color.White


      SaveButton.Focus()
      Return
    Else
    End If

    CuttingData.OrderItems(selRowIdx).Adjustment = suu
    CuttingData.OrderItems(selRowIdx).TotalCount = b1
    ' The new total and the item's piece weight become WeightCalculator inputs; unlike in
    ' LoadDataFile, these shared fields are not restored afterwards.
    CuttingData.Quantity = b1
    CuttingData.PieceWeight = m1

    Call WeightCalculator.ComputeTotal()
    w_sakuKeiBikou = CuttingData.TotalWeight

    ' A zero total stores an order weight of 0 directly instead of the computed value; CutWeight
    ' is never changed here.
    If b1 = 0 Then
      CuttingData.OrderItems(selRowIdx).OrderWeight = 0
    Else
      CuttingData.OrderItems(selRowIdx).OrderWeight = w_sakuKeiBikou
    End If



    ' After the redraw the selection and inputs are cleared, so another row must be clicked before
    ' the next change.
    Call RefreshGrid2()
    FirstGrid.ClearSelection()


    SaveNameInput.Text = ""
    SearchInput.Text = ""
    SearchInput.BackColor = Color.White
    SaveButton.Focus()

  End Sub

  ''' <summary>
  ''' Filters SearchInput keys: digits, +, -, Backspace, Enter and * are accepted, and all others
  ''' are swallowed with a warning sound. Enter applies the adjustment and * empties the box.
  ''' </summary>
  Private Sub OnKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchInput.KeyPress


    Dim KeyStr As String
    Dim a関数 As String = ""


    a関数 = "受付けない"
    KeyStr = e.KeyChar
    If KeyStr = vbCr Or KeyStr = "*" Or KeyStr = vbBack Then
      a関数 = "受付ける"
    End If

    If "0" <= KeyStr And KeyStr <= "9" Then
      a関数 = "受付ける"
    End If

    If "-" = KeyStr Or KeyStr = "+" Then
      a関数 = "受付ける"
    End If

    Select Case a関数
      Case "受付けない"
        System.Media.SystemSounds.Exclamation.Play()
        e.Handled = True
        Exit Sub

      Case Else
    End Select

    KeyStr = e.KeyChar

    Select Case e.KeyChar
      Case Chr(13)
        Call ApplyQuantity()

      Case "*"c

        ' KeyChar is replaced with character 0 so the * is not passed on as typed text after the
        ' box is emptied.
        e.KeyChar = Chr(0)
        SearchInput.Text = ""

      Case Else

    End Select

  End Sub


  Private Sub OnCopyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstButton.Click

    Dim msg As String = ""

    Select Case AppState.TitleText
      Case "登録ﾕｰｻﾞｰ"
      Case "未登録ﾕｰｻﾞｰ"

    End Select

    ' Only the total item count is checked; if every item is 無視, the clipboard receives just the
    ' heading lines.
    If AppState.Count16 >= 1 Then
    Else
      msg = ""
      msg &= "ﾃﾞｰﾀが無い時は、ｸﾘｯﾌﾟﾎﾞｰﾄﾞにﾃﾞｰﾀを送れません。" & vbCrLf & vbCrLf
      msg &= "      手配ﾃﾞｰﾀを準備の上、御利用下さい。" & vbCrLf & vbCrLf
      MsgBox(msg, MsgBoxStyle.OkOnly, "ﾃﾞｰﾀが無い")
      Exit Sub
    End If

    Call CopyToClipboard()

  End Sub

#End Region

  ' **************************************************************************
  '    手配書・・・　クリップボードにデータを転送
  ' **************************************************************************
  Private Sub CopyToClipboard()

    ' The clipboard is cleared first and then filled with one block of tab-separated text, one
    ' vbCrLf-terminated line per row.
    System.Windows.Forms.Clipboard.Clear()

    Dim w_No As Short        ' 番号
    Dim buzai As String     ' 部材ｻｲｽﾞ
    Dim zaishitu As String  ' 材質
    Dim nagasa As Single    ' 長さ
    Dim honsuu As Integer   ' 本数
    Dim ろ As Integer       ' 調整

    Dim w_ろ数 As Integer    ' 合計本
    Dim sか As Single        ' Kg/本
    Dim code_HT As Integer   ' 手配重量
    Dim w_Jyuryou As Single  ' kg/m

    Dim tenkaKeiBikou As Integer        ' 取合重量
    Dim SaikanKeisai As Short
    Dim sentaku As String
    Dim moji As String = ""

    ' ファイル名
    moji = moji & "ﾌｧｲﾙ名称：" & vbTab & AppState.Option07 & vbCrLf
    Dim lron As DateTime

    ' Creation date and time use the current culture's short date and long time formats.
    lron = DateTime.Now

    moji = moji & "作成日：　" & vbTab & lron.ToShortDateString & vbTab
    moji = moji & lron.ToLongTimeString & vbCrLf    ' 時間


    ' 空行
    moji = moji & vbCrLf
    ' 物件名
    moji = moji & "物 件 名：" & vbTab & AppState.Designer & vbCrLf
    ' 区分名称
    moji = moji & "区分名称：" & vbTab & AppState.Checker & vbCrLf

    ' 空行
    moji = moji & vbCrLf

    ' タイトル
    moji = moji & "番号" & vbTab & "部材サイズ" & vbTab
    ' The heading has eleven columns in the same order as grid columns 0 to 10, and each data row
    ' below writes its values in that order.
    moji = moji & "材質" & vbTab & "長　さ" & vbTab
    moji = moji & "本数" & vbTab & "調整" & vbTab
    moji = moji & "合計本" & vbTab & "Kg/本" & vbTab
    moji = moji & "手配重量" & vbTab & "取合重量" & vbTab & "kg/m" & vbCrLf

    buzai = ""
    zaishitu = ""
    nagasa = 0
    honsuu = 0
    ろ = 0
    w_ろ数 = 0
    sか = 0
    tenkaKeiBikou = 0
    code_HT = 0
    w_Jyuryou = 0.0
    SaikanKeisai = 0
    sentaku = ""
    w_No = 0
    w_No = 0
    ' =======================================================================================

    For i As Integer = 1 To AppState.Count16


      buzai = CuttingData.OrderItems(i).MemberSize
      zaishitu = CuttingData.OrderItems(i).Material
      nagasa = CuttingData.OrderItems(i).Length
      honsuu = CuttingData.OrderItems(i).Count
      ろ = CuttingData.OrderItems(i).Adjustment
      w_ろ数 = CuttingData.OrderItems(i).TotalCount
      sか = CuttingData.OrderItems(i).PieceWeight
      code_HT = CuttingData.OrderItems(i).OrderWeight
      tenkaKeiBikou = CuttingData.OrderItems(i).CutWeight
      w_Jyuryou = CuttingData.OrderItems(i).WeightPerMeter
      SaikanKeisai = CuttingData.OrderItems(i).SourceRecord
      sentaku = CuttingData.OrderItems(i).Status             ' 選択


      ' ****************************************************************
      '    手配抽出
      ' ****************************************************************
      If sentaku = "手配" Then
        ' Rows are numbered from 1 over 手配 items only, matching the numbering RefreshGrid2 shows
        ' in column 0.
        w_No += 1

        moji = moji & w_No.ToString & vbTab ' 番号
        ' Size and material are trimmed of surrounding spaces before they are written.
        moji = moji & Trim(buzai) & vbTab ' サイズ 
        moji = moji & Trim(zaishitu) & vbTab ' 材質
        moji = moji & nagasa.ToString & vbTab ' 長さ 
        moji = moji & honsuu.ToString & vbTab ' 本数
        moji = moji & ろ.ToString & vbTab ' 調整
        moji = moji & w_ろ数.ToString & vbTab ' 合計本
        moji = moji & sか.ToString & vbTab ' Kg/本
        moji = moji & code_HT.ToString & vbTab ' 手配重量
        moji = moji & tenkaKeiBikou.ToString & vbTab ' 取合重量
        moji = moji & w_Jyuryou.ToString & vbCrLf ' kg/m

      End If
    Next

    ' moji always contains the heading lines, so SetText never receives an empty string.
    Clipboard.SetText(moji)

  End Sub

End Class
