' Implements the row-editing commands of the main cutting-data grid: batch changes of size,
' material and unit group on the selected rows, copy, cut and paste of rows, a duplicate-mark
' check, option radio handlers, and buttons that hide this form to open other screens. Selected
' rows come from AppState.PageBreakPositions, which holds zero-based grid indexes for ChangeCount
' selections, while CuttingData.Rows is one-based, hence the recurring rowIndex + 1. Copy and cut
' fill CuttingData.ClipboardRows and set RefreshCount; a successful paste empties the buffer and
' clears RefreshCount, and the size and material changes clear it too, so a paste must follow a
' copy or cut. Each edit ends by setting CopyCount to PageCount, rebuilding the grid with
' RefreshRowGrid and restoring the scroll position and current cell.
Partial Public Class MainForm
  Inherits Form

#Region "編集グループ"

#Region "ｻｲｽﾞの変更"

  ''' <summary>
  ''' Asks for confirmation, then changes each selected row whose trimmed CalcMethod equals
  ''' CuttingData.feh: SizeText and SizeFactor take the current selection, and PieceWeight and
  ''' TotalWeight are recomputed. Rows with another method are left as they were. Weights pass
  ''' through shared CuttingData fields: inputs go into CalcLength or CalcQuantity, a calculator
  ''' call runs, and the result is read back from CalcUnitWeight or CalcTotalWeight, so each input
  ''' assignment must come before the call that uses it.
  ''' </summary>
  Private Sub BatchChangeSize()
    '選択された全てのｻｲｽﾞの一括変更

    If AppState.PageCount >= 1 And AppState.ChangeCount >= 1 Then
      Dim answer As Integer
      Dim message As String = "", rowIndex As Integer

      '複写データの無効化
      AppState.RefreshCount = 0

      '単組の一括変更が出来ることの再確認
      message = "選択された" & Str$(AppState.ChangeCount) & " 行のｻｲｽﾞを変更します。" & vbCrLf & vbCrLf & vbCrLf
      message = message & "表内で選択された行の計算方法が" & vbCrLf & vbCrLf
      message = message & "現在選ばれているｻｲｽﾞと同じであれば" & vbCrLf & vbCrLf
      message = message & "現在選ばれているｻｲｽﾞに変更します。" & vbCrLf & vbCrLf
      message = message & "『単重』 と 『重量』 も同時に変更されます。" & vbCrLf & vbCrLf
      ' MsgBox returns 6 for Yes and 7 for No; only 6 goes on, and any other answer leaves the
      ' rows and the grid untouched.
      answer = MsgBox(message, MsgBoxStyle.YesNo, "ｻｲｽﾞの一括変更")

      Select Case answer
        Case 6 'YES
          ' UpdateWeightFormula runs once, before any row's weight is computed.
          UpdateWeightFormula()
          '選択された行のサイズを変更する
          For rowNo As Integer = 1 To AppState.ChangeCount
            ' The selection entry is a zero-based grid index, and adding one gives the Rows slot,
            ' so grid index 4 edits Rows(5).
            rowIndex = AppState.PageBreakPositions(rowNo)
            Dim rowCalcMethod As String = Trim(CuttingData.Rows(rowIndex + 1).CalcMethod)
            If CuttingData.feh = rowCalcMethod Then
              '選択されているサイズと選択されている行のサイズが同じの時、サイズの一括変更を実施
              Select Case CuttingData.feh
                ' For the length-based and area-based methods, the new factor is stored first. The
                ' row's Length then goes to CalcLength, and CalcUnitWeight is read back after
                ' ApplyRoundingMode. Quantity with ComputeTotal then gives CalcTotalWeight.
                Case "(Kg/m)x長さ", "(㎡)x(Kg/㎡)"
                  CuttingData.Rows(rowIndex + 1).SizeText = CuttingData.SelectedSize
                  CuttingData.Rows(rowIndex + 1).SizeFactor = CuttingData.SelectedSizeFactor
                  CuttingData.CalcLength = CuttingData.Rows(rowIndex + 1).Length
                  WeightCalculator.ApplyRoundingMode()
                  CuttingData.Rows(rowIndex + 1).PieceWeight = CuttingData.CalcUnitWeight
                  CuttingData.CalcQuantity = CuttingData.Rows(rowIndex + 1).Quantity
                  WeightCalculator.ComputeTotal()
                  CuttingData.Rows(rowIndex + 1).TotalWeight = CuttingData.CalcTotalWeight

                ' SizeText is split into three "x"-separated parts, and only the first is
                ' replaced. For example, "9x1200x2400" with selected size "12" becomes
                ' "12x1200x2400". Fewer than three parts, or a second part that is not numeric,
                ' throws.
                Case "縦x横x(Kg/㎡)"
                  Dim sizeText As String = Trim(CuttingData.Rows(rowIndex + 1).SizeText)
                  Dim sizeParts(2) As String
                  sizeParts = Split(sizeText, "x")
                  Dim newSizeText As String = CuttingData.SelectedSize & "x" & sizeParts(1) & "x" & sizeParts(2)
                  AppState.ScaleX = CSng(sizeParts(1))
                  ' The kept width and height are placed in PlateEntryForm's boxes before its
                  ' CalculateWeight runs, and the unit weight is then taken from CalcUnitWeight.
                  My.Forms.PlateEntryForm.PlateWidthBox.Text = sizeParts(1)
                  My.Forms.PlateEntryForm.PlateHeightBox.Text = sizeParts(2)
                  My.Forms.PlateEntryForm.CalculateWeight()
                  CuttingData.Rows(rowIndex + 1).SizeText = newSizeText
                  CuttingData.Rows(rowIndex + 1).SizeFactor = CuttingData.SelectedSizeFactor
                  CuttingData.Rows(rowIndex + 1).PieceWeight = CuttingData.CalcUnitWeight
                  CuttingData.CalcQuantity = CuttingData.Rows(rowIndex + 1).Quantity
                  WeightCalculator.ComputeTotal()
                  CuttingData.Rows(rowIndex + 1).TotalWeight = CuttingData.CalcTotalWeight
                  AppState.CurrentProjectName = AppState.CurrentProjectName

                ' For the per-piece method, the unit weight is the size factor itself.
                ' CalcUnitWeight is set straight to SelectedSizeFactor, with CalcQuantity from the
                ' row, before ComputeTotal runs.
                Case "本数x(Kg/本)"
                  Dim sizeText As String = Trim(CuttingData.Rows(rowIndex + 1).SizeText)
                  Dim oldSizeFactor As Single = CuttingData.Rows(rowIndex + 1).SizeFactor
                  Dim oldUnitWeight As Single = CuttingData.Rows(rowIndex + 1).PieceWeight
                  Dim oldTotalWeight As Single = CuttingData.Rows(rowIndex + 1).TotalWeight
                  CuttingData.CalcQuantity = CuttingData.Rows(rowIndex + 1).Quantity
                  Dim newSize As String = CuttingData.SelectedSize
                  Dim newSizeFactor As Single = CuttingData.SelectedSizeFactor
                  CuttingData.CalcUnitWeight = CuttingData.SelectedSizeFactor
                  WeightCalculator.ComputeTotal()
                  CuttingData.Rows(rowIndex + 1).SizeText = newSize
                  CuttingData.Rows(rowIndex + 1).SizeFactor = CuttingData.SelectedSizeFactor
                  CuttingData.Rows(rowIndex + 1).PieceWeight = CuttingData.SelectedSizeFactor
                  CuttingData.Rows(rowIndex + 1).TotalWeight = CuttingData.CalcTotalWeight
                  AppState.CurrentProjectName = AppState.CurrentProjectName

                Case Else
                  Debugger.Break()

              End Select

            End If
          Next rowNo
        Case Else
          Exit Sub
      End Select
      ' The current cell and first visible row are captured before RefreshRowGrid rebuilds the
      ' grid. The row count is unchanged here, so the same indexes are valid to restore
      ' afterwards.
      Dim columnIndex As Integer = DetailGrid.CurrentCell.ColumnIndex
      Dim currentRow As Integer = DetailGrid.CurrentCell.RowIndex
      Dim firstRow As Integer = DetailGrid.FirstDisplayedScrollingRowIndex
      ' SaveNotRequired receives a text naming the operation just done, and each edit in this file
      ' sets its own text.
      AppState.SaveNotRequired = "ｻｲｽﾞの一括変更を実施"
      '保持作業中の表示行数を計算するための変数に作業直前の全行数を格納
      AppState.CopyCount = AppState.PageCount
      ' CopyCount was set to PageCount just before this, because a later paste treats CopyCount as
      ' the number of rows that exist before it runs.
      RefreshRowGrid()
      DetailGrid.FirstDisplayedScrollingRowIndex = firstRow
      DetailGrid.CurrentCell = DetailGrid.Item(columnIndex, currentRow)
      ' The row count label shows PageCount, converted from Integer to text implicitly.
      RowCountLabel.Text = AppState.PageCount
      AppState.CurrentProjectName = AppState.CurrentProjectName
    End If

  End Sub

#End Region

#Region "材質の変更"

  ''' <summary>
  ''' The menu item and Button8 both run the same batch material change.
  ''' </summary>
  Private Sub OnMaterialChangeItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolMenuItemEleven.Click
    BatchChangeMaterial()

  End Sub

  Private Sub OnMaterialChangeButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button8.Click
    BatchChangeMaterial()

  End Sub

  ''' <summary>
  ''' Asks for confirmation, then sets Material to CuttingData.SelectedMaterial on every selected
  ''' row. There is no check of the calculation method, and weights are not recomputed.
  ''' </summary>
  Private Sub BatchChangeMaterial()
    '材質の一括変更

    If AppState.PageCount >= 1 And AppState.ChangeCount >= 1 Then
      Dim rowIndex As Integer

      '複写データの無効化
      AppState.RefreshCount = 0

      '単組の一括変更が出来ることの再確認
      Dim message As String = ""
      message = "選択された" & Str$(AppState.ChangeCount) & " 行の材質を変更します。" & vbCrLf & vbCrLf & vbCrLf
      message = message & "表内で選択された行の材質を" & vbCrLf & vbCrLf
      message = message & "現在選ばれている材質に変更します。" & vbCrLf & vbCrLf
      ' As in the size change, only the result 6 (Yes) applies the change.
      Dim answer As Integer = MsgBox(message, MsgBoxStyle.YesNo, "材質の一括変更")

      Select Case answer
        Case 6 'YES
          '選択されている材質にする
          For rowNo As Integer = 1 To AppState.ChangeCount
            rowIndex = AppState.PageBreakPositions(rowNo)
            CuttingData.Rows(rowIndex + 1).Material = CuttingData.SelectedMaterial
          Next rowNo
        Case Else
          Exit Sub
      End Select

      Dim columnIndex As Integer = DetailGrid.CurrentCell.ColumnIndex
      Dim currentRow As Integer = DetailGrid.CurrentCell.RowIndex
      Dim firstRow As Integer = DetailGrid.FirstDisplayedScrollingRowIndex
      AppState.SaveNotRequired = "材質の一括変更を実施"
      '保持作業中の表示行数を計算するための変数に作業直前の全行数を格納
      AppState.CopyCount = AppState.PageCount
      RefreshRowGrid()
      DetailGrid.FirstDisplayedScrollingRowIndex = firstRow
      DetailGrid.CurrentCell = DetailGrid.Item(columnIndex, currentRow)
      RowCountLabel.Text = AppState.PageCount

    End If

  End Sub

#End Region

#Region "コピー"

  ''' <summary>
  ''' For a copy, CopyCount takes the last slot of CuttingData.Rows, whose slot 0 these loops never
  ''' use, so an array sized 0 to 20 gives 20. PrinterName records that the buffer came from a copy
  ''' rather than a cut.
  ''' </summary>
  Private Sub OnCopyRowsClick(ByVal sender As Object, ByVal e As EventArgs) Handles FileMenuPrint.Click
    'コピー

    '表示されている副の最終行番号を設定
    AppState.CopyCount = CuttingData.Rows.Length - 1
    '複写元を複写ﾃﾞｰﾀに設定
    AppState.PrinterName = "複写"
    CopySelectedRows()

  End Sub

  ''' <summary>
  ''' Fills the copy buffer from the current selection. RefreshCount becomes the number of selected
  ''' rows, ColumnWidths(1..n) stores their grid indexes, and ClipboardRows(1..n) holds the matching
  ''' rows. Callers set CopyCount and PrinterName first. With no rows or no selection, the buffer is
  ''' left as it was.
  ''' </summary>
  Private Sub CopySelectedRows()
    'クリップボードの初期設定

    If AppState.PageCount >= 1 And AppState.ChangeCount >= 1 Then
      Dim rowIndex As Integer

      '切り取り、コピーした個数の設定
      AppState.RefreshCount = AppState.ChangeCount

      '複写データの番号格納領域の確保・格納
      ReDim AppState.ColumnWidths(AppState.RefreshCount)
      ' Slot 0 of both arrays stays unused, and the entries run from 1 to RefreshCount.
      For rowNo As Integer = 1 To AppState.RefreshCount
        rowIndex = AppState.PageBreakPositions(rowNo)
        AppState.ColumnWidths(rowNo) = rowIndex
      Next rowNo

      '複写データ本体の領域の確保
      ReDim CuttingData.ClipboardRows(AppState.RefreshCount)
      '複写データの本体保管
      For rowNo As Integer = 1 To AppState.RefreshCount
        rowIndex = AppState.ColumnWidths(rowNo)
        CuttingData.ClipboardRows(rowNo) = CuttingData.Rows(rowIndex + 1)
      Next rowNo

    End If

  End Sub

#End Region

#Region "前に貼付け"

  ''' <summary>
  ''' Inserts the buffered rows in front of the first selected row, renumbers ItemNo and empties the
  ''' buffer. It relies on CopyCount equalling the row count before the paste, which every operation
  ''' in this file sets.
  ''' </summary>
  Private Sub OnPasteBeforeClick(ByVal sender As Object, ByVal e As EventArgs) Handles FileMenuPageSetup.Click
    '貼り付け先の前にデータを貼り付け

    If AppState.PageCount >= 1 And AppState.ChangeCount >= 1 Then
      Dim message As String, answer As Integer, counter As Integer, insertRow As Integer

      ' A RefreshCount of zero means there has been no copy or cut since the last paste or the
      ' last size or material change, so only a notice is shown.
      If AppState.RefreshCount = 0 Then
        '複写されたデータが無い時、強制ﾘﾀｰﾝ
        message = "複写されたﾃﾞｰﾀ" & vbCrLf & vbCrLf
        message = message & "もしくは切取られたﾃﾞｰﾀは存在していません。" & vbCrLf & vbCrLf
        message = message & "ﾃﾞｰﾀｶﾞ複写された直後" & vbCrLf & vbCrLf
        message = message & "もしくはﾃﾞｰﾀｶﾞ切取られた直後のみ有効なﾒﾆｭｰです。" & vbCrLf & vbCrLf
        answer = MsgBox(message, MsgBoxStyle.OkOnly, "貼付けるﾃﾞｰﾀが無い")
        Exit Sub
      End If

      ' The pasted count is saved here because RefreshCount is reset to zero below, but the count
      ' is still needed to shift the view.
      Dim pastedCount As Integer = AppState.RefreshCount

      ' The current rows are copied into TempRows because the ReDim of Rows below has no Preserve
      ' and clears it.
      ReDim CuttingData.TempRows(AppState.CopyCount)
      '基とするデータをﾃﾝﾎﾟﾗﾘｰに保存
      For rowNo As Integer = 1 To AppState.CopyCount
        CuttingData.TempRows(rowNo) = CuttingData.Rows(rowNo)
      Next rowNo

      '現在の最終行番号を更新(元の行数 + 貼り付ける行数)
      AppState.PageCount = AppState.CopyCount + AppState.RefreshCount
      '保存領域の再設定
      ReDim CuttingData.Rows(AppState.PageCount)
      '最初の複写データ設定場所に設定する数値(選択行の次の行)を設定
      insertRow = AppState.PageBreakPositions(1)
      ' insertRow is the one-based number of the first selected row, and the buffered rows go just
      ' before it.
      insertRow = insertRow + 1
      'ｶｳﾝﾀｰを初期化
      counter = 0
      '複写データ前のﾃﾞｰﾀを設定
      For rowNo As Integer = 1 To AppState.CopyCount
        counter = counter + 1
        If rowNo = insertRow Then
          For clipNo As Integer = 1 To AppState.RefreshCount
            CuttingData.Rows(counter) = CuttingData.ClipboardRows(clipNo)
            counter = counter + 1
          Next clipNo
        End If
        CuttingData.Rows(counter) = CuttingData.TempRows(rowNo)
      Next rowNo

      '項目Noの順番に行番号を採番
      For rowNo As Integer = 1 To AppState.PageCount
        CuttingData.Rows(rowNo).ItemNo = rowNo
      Next rowNo

      ' counter reaches PageCount only when insertRow fell within the original rows, so every
      ' buffered row was placed. Only then are the buffers emptied, and a further paste needs a
      ' new copy or cut.
      If AppState.PageCount = counter Then
        'データが複写された状態に再設定された
        ReDim CuttingData.TempRows(0)
        AppState.RefreshCount = 0
        ReDim CuttingData.ClipboardRows(AppState.RefreshCount)
      Else
        Debugger.Break()
      End If

      Dim columnIndex As Integer = DetailGrid.CurrentCell.ColumnIndex
      Dim currentRow As Integer = DetailGrid.CurrentCell.RowIndex
      Dim firstRow As Integer = DetailGrid.FirstDisplayedScrollingRowIndex
      AppState.SaveNotRequired = "ﾃﾞｰﾀの前に複写を実施"
      '保持作業中の表示行数を計算するための変数に作業直前の全行数を格納
      AppState.CopyCount = AppState.PageCount
      RefreshRowGrid()
      ' The view shifts down by the pasted count, so an original row that lay at or after the
      ' insertion point stays current. For example, grid row 6 becomes 8 after 2 rows are pasted
      ' above it.
      DetailGrid.FirstDisplayedScrollingRowIndex = firstRow + pastedCount
      DetailGrid.CurrentCell = DetailGrid.Item(columnIndex, currentRow + pastedCount)
      RowCountLabel.Text = AppState.PageCount

    End If

  End Sub

#End Region

#Region "後に貼付け"

  ''' <summary>
  ''' Follows the same flow as pasting before, but the buffered rows go after the row named by the
  ''' last stored selection entry, PageBreakPositions(ChangeCount).
  ''' </summary>
  Private Sub OnPasteAfterClick(ByVal sender As Object, ByVal e As EventArgs) Handles FileMenuClose.Click
    '貼り付け先の後にデータを貼り付け

    If AppState.PageCount >= 1 And AppState.ChangeCount >= 1 Then
      Dim message As String, answer As Integer, lastIndex As Integer, counter As Integer, insertRow As Integer

      If AppState.RefreshCount = 0 Then
        '複写されたデータが無い時、強制ﾘﾀｰﾝ
        message = "複写されたﾃﾞｰﾀ" & vbCrLf & vbCrLf
        message = message & "もしくは切取られたﾃﾞｰﾀは存在していません。" & vbCrLf & vbCrLf
        message = message & "ﾃﾞｰﾀｶﾞ複写された直後" & vbCrLf & vbCrLf
        message = message & "もしくはﾃﾞｰﾀｶﾞ切取られた直後のみ有効なﾒﾆｭｰです。" & vbCrLf & vbCrLf
        answer = MsgBox(message, MsgBoxStyle.OkOnly, "貼付けるﾃﾞｰﾀが無い")
        Exit Sub
      End If

      lastIndex = CuttingData.Rows.Length - 1
      ReDim CuttingData.TempRows(AppState.CopyCount)
      '基とするデータをﾃﾝﾎﾟﾗﾘｰに保存
      For rowNo As Integer = 1 To AppState.CopyCount
        CuttingData.TempRows(rowNo) = CuttingData.Rows(rowNo)
      Next rowNo

      AppState.CurrentProjectName = AppState.CurrentProjectName
      '現在の最終行番号を更新(元の行数 + 貼り付ける行数)
      AppState.PageCount = AppState.CopyCount + AppState.RefreshCount
      '保存領域の再設定
      ReDim CuttingData.Rows(AppState.PageCount)

      '選択行の行番号を取得
      insertRow = AppState.PageBreakPositions(AppState.ChangeCount)
      insertRow = insertRow + 1
      'ｶｳﾝﾀｰを初期化
      counter = 0
      '複写データ前のﾃﾞｰﾀを設定
      For rowNo As Integer = 1 To AppState.CopyCount
        counter = counter + 1
        CuttingData.Rows(counter) = CuttingData.TempRows(rowNo)
        If rowNo = insertRow Then
          '元のﾃﾞｰﾀが選択行の行番号と同じになった時
          '複写ﾃﾞｰﾀを挿入
          For clipNo As Integer = 1 To AppState.RefreshCount
            counter = counter + 1
            CuttingData.Rows(counter) = CuttingData.ClipboardRows(clipNo)
          Next clipNo
        End If
      Next rowNo

      '項目Noの順番に行番号を採番
      For rowNo As Integer = 1 To AppState.PageCount
        CuttingData.Rows(rowNo).ItemNo = rowNo
      Next rowNo

      ' The same completeness check as in pasting before: the buffers are emptied only when every
      ' buffered row was placed.
      If AppState.PageCount = counter Then
        'データが複写された状態に再設定された
        ReDim CuttingData.TempRows(0)
        AppState.RefreshCount = 0
        ReDim CuttingData.ClipboardRows(AppState.RefreshCount)
      Else
        Debugger.Break()
      End If

      Dim columnIndex As Integer = DetailGrid.CurrentCell.ColumnIndex
      Dim currentRow As Integer = DetailGrid.CurrentCell.RowIndex
      Dim firstRow As Integer = DetailGrid.FirstDisplayedScrollingRowIndex
      AppState.SaveNotRequired = "ﾃﾞｰﾀの後に複写を実施"
      '保持作業中の表示行数を計算するための変数に作業直前の全行数を格納
      AppState.CopyCount = AppState.PageCount
      RefreshRowGrid()
      ' When the paste completed, RefreshCount was already set to zero above, so the first visible
      ' row comes back unchanged and the current cell keeps its index.
      DetailGrid.FirstDisplayedScrollingRowIndex = firstRow + AppState.RefreshCount
      DetailGrid.CurrentCell = DetailGrid.Item(columnIndex, currentRow)
      RowCountLabel.Text = AppState.PageCount

    End If

  End Sub

#End Region

#Region "切取り"

  ''' <summary>
  ''' Copies the selected rows into the buffer through CopySelectedRows, then rebuilds Rows from a
  ''' snapshot without them and renumbers ItemNo. RefreshCount stays set so that pasting before or
  ''' after can place the cut rows. PrinterName records that the buffer came from a cut.
  ''' </summary>
  Private Sub OnCutRowsClick(ByVal sender As Object, ByVal e As EventArgs) Handles FileMenuQuit.Click
    '選択行の切り取り(メニューを開いた後行った操作と違う操作の可能性があるため)

    If AppState.PageCount >= 1 And AppState.ChangeCount >= 1 Then
      Dim keptCount As Integer, cutState As String, selNo As Integer, selRow As Integer, itemNo As Integer, newFirstRow As Integer, targetRow As Integer, rowNo As Integer

      '表示されている副の最終行番号を設定
      AppState.CopyCount = CuttingData.Rows.Length - 1
      '複写元を複写ﾃﾞｰﾀに設定
      AppState.PrinterName = "切取り"
      'クリップボードに切取りﾃﾞｰﾀを保存
      CopySelectedRows()

      ReDim CuttingData.TempRows(AppState.CopyCount)

      '基とするデータをﾃﾝﾎﾟﾗﾘｰに保存
      For rowNo = 1 To AppState.CopyCount
        CuttingData.TempRows(rowNo) = CuttingData.Rows(rowNo)
      Next rowNo

      '選択行を切り取った後の件数を設定
      AppState.PageCount = AppState.CopyCount - AppState.RefreshCount
      '新しい件数で表示されるデータ保存領域を再設定
      ReDim CuttingData.Rows(AppState.PageCount)

      'ｶｳﾝﾀｰを初期化
      keptCount = 0
      '切り取り作業に残った行を設定
      cutState = ""
      ' Each original row is checked against every selection (index + 1). Selected rows are
      ' skipped, and the rest are packed from slot 1 in their original order. The work grows with
      ' rows times selections.
      For rowNo = 1 To AppState.CopyCount
        '切り取らない設定を発生
        cutState = "切り取らない"
        '選択されている行を切り取る設定に更新
        For selNo = 1 To AppState.RefreshCount
          selRow = AppState.PageBreakPositions(selNo)
          selRow = selRow + 1
          If rowNo = selRow Then
            '選択された行と同じch番号の時
            cutState = "切取る"
          End If
        Next selNo
        '切り取るか否かを判断
        Select Case cutState
          Case "切取る"
            'データは残さない
          Case "切り取らない"
            keptCount = keptCount + 1
            CuttingData.Rows(keptCount) = CuttingData.TempRows(rowNo)
        End Select
      Next rowNo

      ' keptCount matches PageCount only when the selections name distinct existing rows. Only
      ' then is TempRows released and ItemNo renumbered.
      If AppState.PageCount = keptCount Then
        'データが複写された状態に再設定された
        ReDim CuttingData.TempRows(0)
        '項目Noの順番に行番号を採番
        For itemNo = 1 To AppState.PageCount
          CuttingData.Rows(itemNo).ItemNo = itemNo
        Next itemNo
      Else
        Debugger.Break()
      End If

      Dim columnIndex As Integer = DetailGrid.CurrentCell.ColumnIndex
      Dim currentRow As Integer = DetailGrid.CurrentCell.RowIndex
      Dim firstRow As Integer = DetailGrid.FirstDisplayedScrollingRowIndex
      AppState.SaveNotRequired = "ﾃﾞｰﾀを切取り直後のため実施"
      AppState.CopyCount = AppState.PageCount
      RefreshRowGrid()
      ' The first visible row moves up by the number of rows cut, with a floor of zero. After
      ' cutting 3 rows, first row 5 becomes 2 and row 1 becomes 0.
      newFirstRow = firstRow - AppState.RefreshCount
      If newFirstRow < 0 Then
        newFirstRow = 0
      End If
      DetailGrid.FirstDisplayedScrollingRowIndex = newFirstRow
      ' The current row is shifted up the same way and clamped at zero before the cell is looked
      ' up.
      targetRow = currentRow - AppState.RefreshCount
      If targetRow < 0 Then
        targetRow = 0
      End If
      DetailGrid.CurrentCell = DetailGrid.Item(columnIndex, targetRow)
      RowCountLabel.Text = AppState.PageCount

      'メッセージを設定
      Dim message As String
      ' The notice tells the user that the cut rows are waiting in the buffer for one of the two
      ' paste commands.
      message = "ﾃﾞｰﾀの切り取りは完了しました。" & vbCrLf & vbCrLf
      message = message & "ﾃﾞｰﾀｶを複写する行を指示し、右ｸﾘｯｸ" & vbCrLf & vbCrLf
      message = message & "『 前に貼り付け 』" & vbCrLf & vbCrLf
      message = message & "もしくは、『 後に貼り付け 』" & vbCrLf & vbCrLf
      message = message & "ﾒﾆｭｰを実行して下さい。" & vbCrLf & vbCrLf
      MsgBox(message, MsgBoxStyle.OkOnly, "ﾃﾞｰﾀの切り取り完了")

    End If

  End Sub

#End Region

#Region "ﾏｰｸの重複確認"

  ''' <summary>
  ''' Shows DetailPrintForm without hiding this form or checking whether a file is loaded.
  ''' </summary>
  Private Sub OnOpenViewerClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolbarButtonTwo.Click
    My.Forms.DetailPrintForm.Show()

  End Sub

  ''' <summary>
  ''' Lists every pair of rows that share the same trimmed Mark, comparing each row only with later
  ''' rows. A mark on rows 2, 5 and 9 therefore gives three pairs: 2-5, 2-9 and 5-9. Blank marks and
  ''' "Non" or "Non-Non" are skipped. The pairs are stored in CuttingData.Duplicates, which the
  ''' report below reads.
  ''' </summary>
  Private Sub OnCheckDuplicateMarksClick(ByVal sender As Object, ByVal e As EventArgs) Handles HelpMenuAbout.Click
    '同じﾏｰｸを確認

    CuttingData.DuplicateCount = 0
    ' Room starts at 500 duplicate pairs and grows as needed. Slot 0 is unused, and the array is
    ' cut down to DuplicateCount after the scan.
    ReDim CuttingData.Duplicates(500)

    ' With no rows loaded only a notice appears, and Duplicates keeps its freshly sized, empty
    ' contents.
    If AppState.PageCount = 0 Then
      Dim notice As String
      notice = "ファイルが読み込まれている時のみ、有効なメニューです。" & vbCrLf & vbCrLf
      MsgBox(notice, MsgBoxStyle.OkOnly, "ﾏｰｸの重複確認")
      Exit Sub
    End If

    Dim rowNo As Integer, mark As String, otherMark As String, answer As Integer, otherRowNo As Integer, noText1 As String, noText2 As String, message As String

    For rowNo = 1 To AppState.PageCount

      mark = Trim(CuttingData.Rows(rowNo).Mark)
      Select Case mark
        ' A blank mark is compared with nothing. Its empty case just ends the Select, which, like
        ' Continue For, moves on to the next row.
        Case Is = ""
        Case "Non", "Non-Non"
          '全てのデータにおけるﾏｰｸがNonである時
          Continue For

        Case Else
          For otherRowNo = rowNo + 1 To AppState.PageCount
            otherMark = Trim(CuttingData.Rows(otherRowNo).Mark)
            If mark = otherMark Then
              'Noが若い番号に        と        Noが古い番号に
              CuttingData.DuplicateCount = CuttingData.DuplicateCount + 1
              ' The array grows from the needed count: when pair 501 arrives, its upper bound
              ' becomes 1002 and the existing pairs are kept.
              If CuttingData.DuplicateCount > UBound(CuttingData.Duplicates) Then
                ReDim Preserve CuttingData.Duplicates(CuttingData.DuplicateCount * 2)
              End If
              CuttingData.Duplicates(CuttingData.DuplicateCount).Mark = mark
              CuttingData.Duplicates(CuttingData.DuplicateCount).FirstNo = rowNo
              CuttingData.Duplicates(CuttingData.DuplicateCount).SecondNo = otherRowNo
            End If
          Next otherRowNo

      End Select
    Next rowNo

    ReDim Preserve CuttingData.Duplicates(CuttingData.DuplicateCount)

    'メッセージを作成
    message = "以下のﾏｰｸが重複しています。" & vbCrLf & vbCrLf
    ' Each line shows a three-digit pair number, the two item numbers padded to three digits and
    ' the mark. For example, pair 1 of rows 3 and 12 reads "001  No,003 と  No,012" followed by the
    ' mark.
    For rowNo = 1 To CuttingData.DuplicateCount
      noText1 = "  No," & CuttingData.Duplicates(rowNo).FirstNo.ToString("000")
      noText2 = " と  No," & CuttingData.Duplicates(rowNo).SecondNo.ToString("000")
      mark = "  " & Trim(CuttingData.Duplicates(rowNo).Mark)
      message = message & rowNo.ToString("000") & noText1 & noText2 & mark & vbCrLf
    Next rowNo

    ' With no pairs, the header built above is replaced by a no-duplicates notice.
    If CuttingData.DuplicateCount = 0 Then
      'ﾏｰｸの重複が無かった
      message = "重複したﾏｰｸはありませんでした。" & vbCrLf & vbCrLf
      answer = MsgBox(message, MsgBoxStyle.OkOnly, "ﾏｰｸの重複無し")
    Else
      'ﾏｰｸの重複があった
      answer = MsgBox(message, MsgBoxStyle.OkOnly, "ﾏｰｸの重複有り")
    End If

  End Sub

#End Region

#Region "同じﾏｰｸの保持"

  ''' <summary>
  ''' Stores the mark-handling option in NoteText06 for code elsewhere to read. CheckedChanged fires
  ''' whenever this button's checked state changes, and the handler writes its value without testing
  ''' Checked; the other option handlers below follow the same pattern.
  ''' </summary>
  Private Sub OnKeepAllMarksClick(ByVal sender As Object, ByVal e As EventArgs) Handles DetailsRadioTwo.CheckedChanged
    AppState.NoteText06 = "全ﾏｰｸを保持"

  End Sub

#End Region

#Region "すべてのﾏｰｸを削除"

  Private Sub OnEraseMarksClick(ByVal sender As Object, ByVal e As EventArgs) Handles DetailsRadioThree.CheckedChanged
    AppState.NoteText06 = "ﾏｰｸを消去"

  End Sub

#End Region

#Region "頭のﾏｰｸを保持"

  Private Sub OnKeepHeadMarksClick(ByVal sender As Object, ByVal e As EventArgs) Handles DetailsRadioOne.CheckedChanged
    AppState.NoteText06 = "頭ﾏｰｸを保持"

  End Sub

#End Region

#Region "元のﾃﾞｰﾀを保持"

  ''' <summary>
  ''' NoteText07 holds the choice between keeping the existing data and overwriting it.
  ''' </summary>
  Private Sub OnKeepOriginalDataClick(ByVal sender As Object, ByVal e As EventArgs) Handles FilterRadioOne.CheckedChanged
    AppState.NoteText07 = "元のﾃﾞｰﾀを保持"

  End Sub

#End Region

#Region "新しいﾃﾞｰﾀで上書き"

  Private Sub OnAlwaysEraseClick(ByVal sender As Object, ByVal e As EventArgs) Handles FilterRadioTwo.CheckedChanged
    AppState.NoteText07 = "常に消去"

  End Sub

#End Region

#Region "同じﾏｰｸの変換"

  ''' <summary>
  ''' PathPart06 takes the fill text for converted same marks: either the literal 空白 or four dashes.
  ''' </summary>
  Private Sub OnSetBlankFillClick(ByVal sender As Object, ByVal e As EventArgs) Handles SecondRadioTwo.CheckedChanged
    AppState.PathPart06 = "空白"

  End Sub

#End Region

#Region "ﾏｰｸを反映しない"

  Private Sub OnSetDashFillClick(ByVal sender As Object, ByVal e As EventArgs) Handles SecondRadioOne.CheckedChanged
    AppState.PathPart06 = "----"

  End Sub

#End Region

#End Region

#Region "機能1グループ"

  ''' <summary>
  ''' Opens DataFolderForm only while no rows are loaded (PageCount of zero), hiding this form and
  ''' the two material forms first.
  ''' </summary>
  Private Sub OnOpenEditScreenClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolbarButtonFive.Click
    'ファイルの読み込み

    If AppState.PageCount >= 1 Then
      Dim message As String
      message = "ﾌｧｲﾙが読み込まれていない時のみ" & vbCrLf & " " & vbCrLf
      message = message & "編集作業の実行が出来ます。" & vbCrLf & vbCrLf
      MsgBox(message, MsgBoxStyle.OkOnly, "今は編集不可能")
      Exit Sub
    End If

    Hide()
    My.Forms.MaterialMasterForm.Hide()
    My.Forms.MaterialForm.Hide()
    My.Forms.DataFolderForm.Show()

  End Sub

  ''' <summary>
  ''' Uses the same no-file guard as the edit screen, but opens DateStampForm instead.
  ''' </summary>
  Private Sub OnOpenIntegratedScreenClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton9.Click
    '単組管理Excelの実行

    Dim message As String = ""
    If AppState.PageCount >= 1 Then
      message = message & "      ﾌｧｲﾙが読み込まれている時は" & vbCrLf & " " & vbCrLf
      message = message & "  総合管理の関連作業は実行不可能です。" & vbCrLf & vbCrLf
      message = message & "いまの作業を終了し、再度実行して下さい。" & vbCrLf & vbCrLf
      MsgBox(message, MsgBoxStyle.OkOnly, "5632_今は総合管理実行不可能")
      Exit Sub
    End If

    Me.Hide()
    My.Forms.MaterialMasterForm.Hide()
    My.Forms.MaterialForm.Hide()
    My.Forms.DateStampForm.Show()

  End Sub

  ''' <summary>
  ''' Uses the reverse guard: the cutting-plan and material-plan forms open together, and only when
  ''' rows are loaded.
  ''' </summary>
  Private Sub OnOpenMaterialScreensClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolbarButtonThree.Click
    '材料取合作業

    If AppState.PageCount >= 1 Then
      Me.Hide()
      My.Forms.MaterialMasterForm.Hide()
      My.Forms.MaterialForm.Hide()
      My.Forms.CuttingPlanForm.Show()
      My.Forms.MaterialPlanForm.Show()

    Else
      Dim message As String
      message = "ﾌｧｲﾙが読み込まれている時のみ" & vbCrLf & " " & vbCrLf
      message = message & "材料取合作業の実行が出来ます。" & vbCrLf & vbCrLf
      MsgBox(message, MsgBoxStyle.OkOnly, "今は材料取合作業、不可能")
      Exit Sub
    End If

  End Sub

  ''' <summary>
  ''' Hides this form and the material forms before showing its screen, with no check of the loaded
  ''' state.
  ''' </summary>
  Private Sub OnOpenPanelEClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolbarButtonFour.Click
    'ファイルの確認

    Me.Hide()
    My.Forms.MaterialMasterForm.Hide()
    My.Forms.MaterialForm.Hide()
    My.Forms.GroupEditorForm.Show()

  End Sub

  Private Sub OnOpenPanelGClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton11.Click
    '原価計算

    Me.Hide()
    My.Forms.MaterialMasterForm.Hide()
    My.Forms.MaterialForm.Hide()
    My.Forms.ClipboardImportForm.Show()

  End Sub

  ''' <summary>
  ''' Option07 must hold a value before DeleteStaleFiles is called; when it has none, the click is
  ''' ignored without a notice.
  ''' </summary>
  Private Sub OnRunPendingActionClick(ByVal sender As Object, ByVal e As EventArgs) Handles ApplyButton.Click
    '1日日報の作成

    If AppState.Option07 = "" Then
      'ファイル名が設定されていないため強制ﾘﾀｰﾝ
      Exit Sub
    End If

    DeleteStaleFiles()

  End Sub

  Private Sub OnOpenPanelNClick(ByVal sender As Object, ByVal e As EventArgs) Handles よろずや改善内容ToolStripMenuItem.Click
    '製造日報の一括作成

    Me.Hide()
    My.Forms.MaterialMasterForm.Hide()
    My.Forms.MaterialForm.Hide()
    My.Forms.ChangeLogForm.Show()

  End Sub

  Private Sub OnOpenPanelQClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolMenuItemTwelve.Click
    '作業日報集計

    Me.Hide()
    My.Forms.MaterialMasterForm.Hide()
    My.Forms.MaterialForm.Hide()
    My.Forms.HistoryTextForm.Show()

  End Sub

  Private Sub OnNoActionClickA(ByVal sender As Object, ByVal e As EventArgs)
    '検索不良無し
  End Sub

  Private Sub OnNoActionClickB(ByVal sender As Object, ByVal e As EventArgs)
    '検索不良有り
  End Sub

  Private Sub OnNoActionClickC(ByVal sender As Object, ByVal e As EventArgs)
    '単組の変更
  End Sub

  Private Sub OnNoActionClickD(ByVal sender As Object, ByVal e As EventArgs)
    '空行の発見
  End Sub

#End Region

#Region "単組の一括変更"

  Private Sub OnApplyUnitSlashClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolMenuItemFour.Click
    ApplyUnitGroupSlash()

  End Sub

  Private Sub OnApplyUnitSlashMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolMenuItemTwo.Click
    ApplyUnitGroupSlash()

  End Sub

  ''' <summary>
  ''' Sets UnitGroup on every selected row to a code derived from the fixed mark "/" and the
  ''' separator in LabelText07. With "-" the rows get "KM", and with "/" they get "TN". Unlike the
  ''' size and material changes, there is no confirmation and the copy buffer is kept.
  ''' </summary>
  Private Sub ApplyUnitGroupSlash()
    '単組Ⅰの一括変更

    If AppState.LabelText03 = "行わない" Then
      Dim message As String = "単組管理を 『 行う 』 に設定した時のみ、有効なメニューです。" & vbCrLf & vbCrLf
      MsgBox(message, MsgBoxStyle.OkOnly, "単組の一括変更")
      Exit Sub
    End If

    If AppState.PageCount >= 1 And AppState.ChangeCount >= 1 Then
      Dim unitMark As String = "/"

      Select Case unitMark
        Case "-", "/", "+"
          If unitMark = "+" Then
            unitMark = "No"
          Else
            ' If LabelText07 is neither "-" nor "/", unitMark stays "/" and that text is written
            ' to the rows.
            Select Case AppState.LabelText07
              Case "-"
                Select Case unitMark
                  Case "-" : unitMark = "TN"
                  Case "/" : unitMark = "KM"
                End Select

              Case "/"
                Select Case unitMark
                  Case "-" : unitMark = "KM"
                  Case "/" : unitMark = "TN"
                End Select

              Case Else
                Debugger.Break()

            End Select
          End If

          Dim rowIndex As Integer
          For selNo As Integer = 1 To AppState.ChangeCount
            rowIndex = AppState.PageBreakPositions(selNo)
            CuttingData.Rows(rowIndex + 1).UnitGroup = unitMark
          Next selNo
          ' The row count does not change, so the saved cell and scroll indexes are restored as
          ' they were.
          Dim columnIndex As Integer = DetailGrid.CurrentCell.ColumnIndex
          Dim currentRow As Integer = DetailGrid.CurrentCell.RowIndex
          Dim firstRow As Integer = DetailGrid.FirstDisplayedScrollingRowIndex
          AppState.SaveNotRequired = "単組の一括変更を実施"
          '保持作業中の表示行数を計算するための変数に作業直前の全行数を格納
          AppState.CopyCount = AppState.PageCount
          RefreshRowGrid()
          DetailGrid.FirstDisplayedScrollingRowIndex = firstRow
          DetailGrid.CurrentCell = DetailGrid.Item(columnIndex, currentRow)
          RowCountLabel.Text = AppState.PageCount

      End Select

    End If

  End Sub

#End Region

#Region "単組Ⅱの一括変更"

  Private Sub OnApplyUnitDashClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolMenuItemFive.Click
    ApplyUnitGroupDash()

  End Sub

  Private Sub OnApplyUnitDashMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolMenuItemThree.Click
    ApplyUnitGroupDash()

  End Sub

  ''' <summary>
  ''' Works like ApplyUnitGroupSlash but with the fixed mark "-". That mark becomes "TN" when
  ''' LabelText07 is "-" and "KM" when it is "/". The two commands therefore always write opposite
  ''' codes for a given LabelText07.
  ''' </summary>
  Private Sub ApplyUnitGroupDash()
    '単組Ⅱの一括変更

    If AppState.LabelText03 = "行わない" Then
      Dim message As String
      message = "単組管理を 『 行う 』 に設定した時のみ、有効なメニューです。" & vbCrLf & vbCrLf
      MsgBox(message, MsgBoxStyle.OkOnly, "単組の一括変更")
      Exit Sub
    End If

    If AppState.PageCount >= 1 And AppState.ChangeCount >= 1 Then
      Dim unitMark As String = "-"

      Select Case unitMark
        Case "-", "/", "+"
          If unitMark = "+" Then
            unitMark = "No"
          Else
            Select Case AppState.LabelText07
              Case "-"
                Select Case unitMark
                  Case "-" : unitMark = "TN"
                  Case "/" : unitMark = "KM"
                End Select

              Case "/"
                Select Case unitMark
                  Case "-" : unitMark = "KM"
                  Case "/" : unitMark = "TN"
                End Select

              Case Else
                Debugger.Break()

            End Select
          End If

          Dim rowIndex As Integer
          For selNo As Integer = 1 To AppState.ChangeCount
            rowIndex = AppState.PageBreakPositions(selNo)
            CuttingData.Rows(rowIndex + 1).UnitGroup = unitMark
          Next selNo
          Dim columnIndex As Integer = DetailGrid.CurrentCell.ColumnIndex
          Dim currentRow As Integer = DetailGrid.CurrentCell.RowIndex
          Dim firstRow As Integer = DetailGrid.FirstDisplayedScrollingRowIndex
          AppState.SaveNotRequired = "単組の一括変更を実施"
          '保持作業中の表示行数を計算するための変数に作業直前の全行数を格納
          AppState.CopyCount = AppState.PageCount
          RefreshRowGrid()
          DetailGrid.FirstDisplayedScrollingRowIndex = firstRow
          DetailGrid.CurrentCell = DetailGrid.Item(columnIndex, currentRow)
          RowCountLabel.Text = AppState.PageCount

      End Select

    End If

  End Sub

#End Region

  ''' <summary>
  ''' Hides this form and the two material forms before showing RegistrationForm, with no
  ''' loaded-file check.
  ''' </summary>
  Private Sub OnOpenPanelDClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolMenuItemEight.Click
    'ﾘﾚｰ数の一括変更

    Me.Hide()
    My.Forms.MaterialMasterForm.Hide()
    My.Forms.MaterialForm.Hide()
    My.Forms.RegistrationForm.Show()

  End Sub

  ''' <summary>
  ''' Uses the same hide-then-show pattern as the other panel buttons, opening PartMaterialSortForm.
  ''' </summary>
  Private Sub OnOpenPanelPClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolbarButtonSix.Click
    'ﾘﾚｰ時間の一括変更

    Me.Hide()
    My.Forms.MaterialMasterForm.Hide()
    My.Forms.MaterialForm.Hide()
    My.Forms.PartMaterialSortForm.Show()

  End Sub

End Class
