' Loads and edits the cutting detail rows and the settings of an order sheet. When the form loads,
' it reads the basic-condition and supplier files, fills the supplier and delivery grids, and
' copies the detail rows into _items. The first time, it may also write default settings. The four
' filter check boxes set each row's DisplayState, and RefreshGrid then rebuilds MainGrid from
' _items. MouseUp on the grid collects the distinct selected grid rows in
' AppState.PageBreakPositions, and the TH/No buttons use that list to flag rows. CloseAndReturn
' saves the settings and destination files, disposes the form and shows MainForm again.
Partial Public Class DestinationEditorForm
    Inherits Form

    ''' <summary>
    ''' Working copy of the detail rows for this form, indexed from 1 to _itemCount; slot 0 is never
    ''' filled. DisplayState ("表示中"/"非表示") and ThermalFlag ("TH"/"No") are kept per item here.
    ''' </summary>
    Private _items() As CuttingData.DetailRow
    Private _itemCount As Integer
    ''' <summary>
    ''' Stays "終了No" from form load until CloseAndReturn sets it to "終了OK".
    ''' </summary>
    Private _exitState As String
    ''' <summary>
    ''' Guard flag. While it is "行わない", the check box handlers record their mode but skip
    ''' ApplyVisibilityOptions, so code can tick all four boxes without rebuilding the grid four
    ''' times.
    ''' </summary>
    Private _autoApply As String
    ''' <summary>
    ''' One of these four strings is kept for each weight formula. Each holds "表示する" or "表示なし", is
    ''' set by its check box handler and is read by ApplyVisibilityOptions.
    ''' </summary>
    Private _lengthFormulaVisible As String
    Private _areaFormulaVisible As String
    Private _areaWeightFormulaVisible As String
    Private _countFormulaVisible As String
    ''' <summary>
    ''' Number of items whose DisplayState is "表示中". RefreshGrid uses it as MainGrid.RowCount, so it
    ''' must be recounted whenever visibility changes.
    ''' </summary>
    Private _rowLimit As Integer
    ''' <summary>
    ''' This field and the condition fields below are filled by LoadBasicConditions from the
    ''' non-comment lines of the settings file, matched by line position, or by ApplyDefaultSettings
    ''' on the first run.
    ''' </summary>
    Private _companyAddress As String
    Private _companyName As String
    Private BasicCondition3 As String
    Private BasicCondition4 As String
    Private BasicCondition6 As String
    Private _printPosition As String
    Private FormStyle As String
    Private _sortOrder As String
    Private _propertyInfoOption As String
    Private BasicCondition11 As String
    Private CompletionStatus As String
    Private _pageWidth As Integer
    Public _copies As Short
    Private BasicCondition12 As String
    ''' <summary>
    ''' These three are Single, so their text from the settings file is converted to a number when
    ''' assigned.
    ''' </summary>
    Private BasicValue13 As Single
    Private BasicValue14 As Single
    Private BasicValue15 As Single
    Private BasicCondition16 As String
    Private BasicCondition17 As String
    Private BasicCondition18 As String
    Private BasicCondition19 As String

    Private Sub InitializeForm(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim formId As String
        Dim message As String
        Dim maxLength As Integer
        Dim lowerValue As Single, upperValue As Single

        ' フォームを画面の中心に置く
        Me._exitState = "終了No"
        Me.CenterToScreen()

        '基本条件データの読込
        '基本条件データの表示(初期値)
        LoadBasicConditions()

        '手配先データの読込
        LoadSuppliers()

        '手配先データの表示(初期値)
        RebuildDestinationGrid()

        '手配明細：グリッドビューの選択を解除
        HistoryGrid.ClearSelection()

        '納入先データの読込
        LoadDeliveryDestinations()

        '納入先データの表示(初期値)
        PopulateDeliveryGrid()

        '納入先：グリッドビューの選択を解除
        LogGrid.ClearSelection()

        ApplyPrinterSettings()
        PrintSetup.LoadSettingsFile()
        PrintSetup.InitPrinters()

        EditButton.Focus()

        '(Max**)
        maxLength = 42
        ' These captions only show the maximum lengths; nothing in this form limits input to them.
        OwnerLabel.Text = "(Max" & maxLength.ToString & ")"
        maxLength = 22
        DateLabel.Text = "(Max" & maxLength.ToString & ")"
        maxLength = 32
        StatusLabel.Text = "(Max" & maxLength.ToString & ")"
        maxLength = 16
        TotalLabel.Text = "(Max" & maxLength.ToString & ")"
        maxLength = 16
        PriceLabel.Text = "(Max" & maxLength.ToString & ")"
        maxLength = 14
        QuantityLabel.Text = "(Max" & maxLength.ToString & ")"

        '表示中の行数を0にセット
        Me._pageWidth = 0

        '手配書の作成者：初期表示
        RemarksTextBox.Text = AppState.Designer
        DescriptionTextBox.Text = AppState.Checker
        ReferenceTextBox.Text = AppState.Option07

        CalculateLayout()

        '操作メニュー番号=2(編集)
        Me._copies = 2

        formId = "F31"
        My.Forms.LogWindow.SetScreenId(formId)

        'ログ出力
        My.Forms.LogWindow.WriteAccessLog()

        RowPrinter.LoadPartSequence()
        RowPrinter.LoadMaterialSequence()

        ' 編集対象の製品を表示
        ' 表示対象の製品がない時、警告メッセージを表示
        ResetLineItems()
        ' ResetLineItems makes _rowLimit equal AppState.PageCount, so zero here means there are no
        ' detail rows at all and the grid is left unfilled.
        If Me._rowLimit = 0 Then
            message = "表示対象の製品がありません。"
            MsgBox(message, MsgBoxStyle.OkOnly, "5689_表示対象が無い")
        Else
            RefreshGrid()
        End If

        LoadMemo()

        ' Range captions. The defaults 21, 40 and 0.2 written by ApplyDefaultSettings fall inside
        ' these ranges.
        lowerValue = 21
        upperValue = 50
        Label26.Text = "(" & lowerValue.ToString & "-" & upperValue.ToString & ")"
        lowerValue = 35
        upperValue = 50
        Label25.Text = "(" & lowerValue.ToString & "-" & upperValue.ToString & ")"
        lowerValue = 0.2
        upperValue = 3.5
        Label27.Text = "(" & lowerValue.ToString & "-" & upperValue.ToString & ")"

        Me.CompletionStatus = "完了"
        ' Must run after LoadBasicConditions, because its combo box selections need the items
        ' added there. On the first run it also overwrites the values just loaded from the file.
        ApplyDefaultSettings()

        ' Set after the defaults, so on a first run this follows the default "入力順". A value
        ' matching none of the cases leaves all three radios untouched.
        Select Case Me.BasicCondition12
            Case "入力順"
                'ラジオボタン：入力順
                DuplexShortEdgeRadio.Checked = True

            Case "部材順V"
                'ラジオボタン：部材順
                DuplexLongEdgeRadio.Checked = True

            Case "部材順集計V"
                'ラジオボタン：部材順集計
                DuplexNoneRadio.Checked = True

        End Select

        'フォーカス：グリッド
        Me.ActiveControl = MainGrid

    End Sub

    '/// <summary>
    '/// 基本条件データの初期値の設定
    '/// </summary>
    Private Sub ApplyDefaultSettings()

        '手配書の基本条件データの設定
        If AppState.DetailText05 = "未実施" Then
        ElseIf AppState.DetailText22 = "未実施" Then

            AppState.CurrentProjectName = AppState.CurrentProjectName

            '〒
            Me._companyAddress = "〒000-0000 見本県見本市中央区見本町1番1号"
            ' This branch runs only when DetailText05 is not "未実施" and DetailText22 is "未実施". Each
            ' default is stored in its field and mirrored into its control, so SaveMemo writes
            ' consistent values.
            CopiesBox.Text = Me._companyAddress

            '受注会社
            Me._companyName = "見本工業株式会社"
            ToPageBox.Text = Me._companyName

            'TEL
            'FAX
            Me.BasicCondition3 = "TEL (000)000-0000 FAX (000)000-0001"
            FromPageBox.Text = Me.BasicCondition3

            'メールアドレス
            Me.BasicCondition4 = "info@mail.example"
            SettingsPathTextBox.Text = Me.BasicCondition4

            '作成完了時の処理
            AppState.Text47 = "そのままの画面"
            Me.MonochromeRadio.Checked = True

            '機能
            Me.BasicCondition6 = "手配明細"
            Me.QualityDraftRadio.Checked = True

            'チェック位置
            Me._printPosition = "左に印刷"
            Me.MarginCustomRadio.Checked = True

            '基本様式
            Me.FormStyle = "基本様式"
            Me.PaperLetterRadio.Checked = True

            '表示順
            Me._sortOrder = "長い順"
            Me.LandscapeRadio.Checked = True

            '物件情報
            Me._propertyInfoOption = "物件情報を書く"
            Me.FirstOptionRadio.Checked = True

            'ラジオボタン
            Me.BasicCondition12 = "入力順"
            Me.DuplexShortEdgeRadio.Checked = True

            '鈑桁
            Me.BasicCondition19 = "使用なし"
            Me.ActualSizeRadio.Checked = True

            '構桁
            Me.BasicCondition17 = "作図する"
            Me.CollateOffRadio.Checked = True

            'アンカーナット計算条件

            '適用荷重
            Me.BasicValue13 = 21
            Me.FileNameBox.Text = BasicValue13

            'ロック角度
            Me.BasicValue14 = 40
            Me.PageRangeBox.Text = BasicValue14

            '横応力係数
            Me.BasicValue15 = 0.2
            Me.OutputPathBox.Text = BasicValue15

            'ネジの等級(4.8, 5.8)
            Me.BasicCondition16 = "9"
            ' "9" matches one of the grade items added in LoadBasicConditions, so the selection
            ' takes effect.
            Me.PrinterComboBox.SelectedItem = BasicCondition16

            'メッキ防錆
            Me.BasicCondition18 = 0.1
            ' Assigning 0.1 to this String field stores "0.1", which matches the first
            ' MediaComboBox item text.
            Me.MediaComboBox.SelectedItem = BasicCondition18

            'コメント
            Dim noteText As String = ""
            ' The note is three lines joined with vbNewLine and placed in SearchBox before
            ' SaveMemo writes the conditions.
            noteText = noteText & "(1).切断許容差 = ±1.5mm" & vbNewLine
            noteText = noteText & "(2).切断品には、切断長さを記入のこと。" & vbNewLine
            noteText = noteText & "(3).指定納期必ず厳守のこと。"
            SearchBox.Text = noteText

            'データ出力（手配書の基本条件）
            SaveMemo()

            ApplyPrinterSettings()

            PrintSetup.SavedPrinterName = "Canon98765"

            '出力先の用紙サイズ、用紙の向き、用紙名などを設定します。
            PrintSetup.InitPrinters()

            ' Stamping DetailText22 with the current time makes it differ from "未実施", so later
            ' calls skip the default branch while that value is kept.
            AppState.DetailText22 = Now.ToString
            Call My.Forms.MainForm.SaveInitData()

            AppState.CurrentProjectName = AppState.CurrentProjectName
        End If

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    '/// <summary>
    '/// 編集対象の製品を表示
    '/// </summary>
    Private Sub ResetLineItems()

        ' Setting Checked raises CheckedChanged only when the state actually changes. The guard
        ' stops each of those events from rebuilding the grid, while the handlers still record
        ' "表示する".
        Me._autoApply = "行わない"
        '製作寸法：表示指定
        FilterCheckBox.Checked = True
        '切断寸法：表示指定
        FilterCheckBoxTwo.Checked = True

        '面積寸法：表示指定
        FilterCheckBoxThree.Checked = True
        '本数寸法：表示指定
        FilterCheckBoxFour.Checked = True
        Me._autoApply = "行う"

        '編集対象の製品数
        Me._itemCount = AppState.PageCount
        '編集表示データ（必要数を設定）
        ReDim Me._items(Me._itemCount)
        ' Rows are copied from position 1. When PageCount is 0, only slot 0 exists, the loop does
        ' not run, and _rowLimit becomes 0.
        For itemIndex As Integer = 1 To Me._itemCount
            Me._items(itemIndex) = CuttingData.Rows(itemIndex)
            ' Every row starts without the TH mark and visible, whatever its flags were before.
            Me._items(itemIndex).ThermalFlag = "No"
            '表示状態
            Me._items(itemIndex).DisplayState = "表示中"
        Next itemIndex
        '表示中の行数を設定
        Me._rowLimit = Me._itemCount

    End Sub

    Private Sub RefreshGrid()

        Dim index As Integer
        Dim lengthTotal As Integer
        Dim visibleCount As Integer
        Dim areaTotal As Integer
        Dim itemName As String
        Dim displayState As String
        Dim mark As String
        Dim rowIndex As Integer
        Dim thermalFlag As String
        itemName = ""
        rowIndex = -1

        'データグリッドビューの行数
        With MainGrid
            ' Shrinking to one row first drops the previous rows. Growing to _rowLimit then adds
            ' blank rows, which the loop below overwrites in order.
            .RowCount = 1
            .RowCount = Me._rowLimit
            .Visible = False

            ' rowIndex starts at -1 and advances only for visible items, so grid row r holds the
            ' (r+1)th visible item. For example, with items 1 to 3 where item 2 is hidden, items 1
            ' and 3 land in rows 0 and 1. Length and area subtotals sum only these visible items.
            For index = 1 To Me._itemCount

                '表示状態(「表示中」、「非表示」)
                displayState = Trim(Me._items(index).DisplayState)
                Select Case displayState
                    Case "非表示"
                        Continue For
                    Case "表示中"
                        visibleCount = visibleCount + 1
                        rowIndex = rowIndex + 1

                        'No
                        .Item(0, rowIndex).Value = rowIndex + 1

                        '符号
                        mark = Trim(Me._items(index).Mark)
                        ' "Non-Non" means no mark and is shown as an empty cell.
                        If mark = "Non-Non" Then
                            .Item(1, rowIndex).Value = ""
                        Else
                            .Item(1, rowIndex).Value = mark
                        End If

                        '品名
                        .Item(2, rowIndex).Value = Trim(Me._items(index).PartName)
                        itemName = Trim(Me._items(index).PartName)

                        Dim namePrefix As String
                        namePrefix = Mid(Trim(Me._items(index).PartName), 1, 2)

                        '重量計算方法
                        CuttingData.WeightMethod = Trim(Me._items(index).WeightFormula)
                        ' Column 3 holds fjx only for the per-metre formula. The other three
                        ' formulas leave it blank.
                        Select Case CuttingData.WeightMethod
                            Case "(Kg/m)x長さ"
                                .Item(3, rowIndex).Value = _items(index).fjx

                            Case "縦x横x(Kg/㎡)"
                                .Item(3, rowIndex).Value = ""

                            Case "(㎡)x(Kg/㎡)"
                                .Item(3, rowIndex).Value = ""

                            Case "本数x(Kg/本)"
                                .Item(3, rowIndex).Value = ""

                            Case Else
                                Stop
                        End Select

                        AppState.CurrentProjectName = AppState.CurrentProjectName

                        '長さ
                        .Item(4, rowIndex).Value = _items(index).fjy

                        '本数
                        .Item(5, rowIndex).Value = _items(index).fjz

                        '面積
                        .Item(6, rowIndex).Value = _items(index).Area

                        '材質
                        .Item(7, rowIndex).Value = Trim(_items(index).Material)

                        '明細番号
                        .Item(8, rowIndex).Value = _items(index).SerialNo

                        'TH
                        thermalFlag = Trim(_items(index).ThermalFlag)
                        ' "TH" shows a check mark and "No" shows two spaces. Any other value
                        ' leaves the cell as the row resize left it.
                        Select Case thermalFlag
                            Case "TH"
                                .Item(9, rowIndex).Value = "✔"
                            Case "No"
                                .Item(9, rowIndex).Value = "  "
                        End Select

                        '長さ小計
                        lengthTotal = lengthTotal + _items(index).fjy

                        '面積小計
                        areaTotal = areaTotal + _items(index).Area

                End Select
            Next index

            '長さ小計
            Me.SearchTextBox.Text = lengthTotal

            '面積小計
            Me.NameTextBox.Text = areaTotal

            '表示中の項目の行数を表示
            CustomScaleBox.Text = visibleCount

            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow

            ' The grid was hidden during filling, so it is redrawn once here instead of after
            ' every cell change.
            .Visible = True
            .ClearSelection()

            'フォーカス
            SearchButton.Focus()

        End With

    End Sub

    Private Sub OnExitClicked(sender As Object, e As EventArgs) Handles SearchButton.Click

        Call CloseAndReturn()

    End Sub

    Public Sub CloseAndReturn()

        '終了Noを設定
        Me._exitState = "終了OK"

        ' These saves run before Dispose, while the form's fields and controls still exist.
        SaveBasicConditions()

        RewriteDestinationFile()

        RewriteDestinationFile2()

        Me.Dispose()

        ' MainForm is shown again only after this form has been disposed.
        My.Forms.MainForm.Show()

    End Sub

    Private Sub OnLengthOptionChanged(sender As Object, e As EventArgs) Handles FilterCheckBox.CheckedChanged
        ' Each of the four handlers works the same way: it records the box state, then re-filters
        ' only when _autoApply is "行う".
        If FilterCheckBox.Checked = True Then
            Me._lengthFormulaVisible = "表示する"

            AppState.CurrentProjectName = AppState.CurrentProjectName

        Else
            Me._lengthFormulaVisible = "表示なし"

            AppState.CurrentProjectName = AppState.CurrentProjectName

        End If

        If Me._autoApply = "行う" Then
            ApplyVisibilityOptions()
        End If

    End Sub

    Private Sub OnAreaOptionChanged(sender As Object, e As EventArgs) Handles FilterCheckBoxTwo.CheckedChanged
        If FilterCheckBoxTwo.Checked = True Then
            Me._areaFormulaVisible = "表示する"
        Else
            Me._areaFormulaVisible = "表示なし"
        End If

        If Me._autoApply = "行う" Then
            ApplyVisibilityOptions()
        End If

    End Sub

    Private Sub OnAreaWeightOptionChanged(sender As Object, e As EventArgs) Handles FilterCheckBoxThree.CheckedChanged
        If FilterCheckBoxThree.Checked = True Then
            Me._areaWeightFormulaVisible = "表示する"
        Else
            Me._areaWeightFormulaVisible = "表示なし"
        End If

        If Me._autoApply = "行う" Then
            ApplyVisibilityOptions()
        End If
    End Sub

    Private Sub OnCountOptionChanged(sender As Object, e As EventArgs) Handles FilterCheckBoxFour.CheckedChanged

        If FilterCheckBoxFour.Checked = True Then
            Me._countFormulaVisible = "表示する"
        Else
            Me._countFormulaVisible = "表示なし"
        End If

        If Me._autoApply = "行う" Then
            ApplyVisibilityOptions()
        End If
    End Sub

    '////////////////////////////////////////////////////////////////////////////////////

    Private Sub ApplyVisibilityOptions()

        Dim index As Integer, countIndex As Integer
        Dim message As String
        Dim resetIndex As Integer

        '表示状態の設定
        For index = 1 To Me._itemCount
            ' Each item's WeightFormula chooses which check box governs it: per-metre →
            ' FilterCheckBox, 縦x横 → Two, ㎡ → Three, 本数 → Four. If the matching mode string is
            ' unset, the item keeps its current state.
            CuttingData.WeightMethod = Trim(Me._items(index).WeightFormula)
            Select Case CuttingData.WeightMethod
                Case "(Kg/m)x長さ"
                    Select Case Me._lengthFormulaVisible
                        Case "表示する"
                            Me._items(index).DisplayState = "表示中"
                        Case "表示なし"
                            Me._items(index).DisplayState = "非表示"
                    End Select
                Case "縦x横x(Kg/㎡)"
                    Select Case Me._areaFormulaVisible
                        Case "表示する"
                            Me._items(index).DisplayState = "表示中"
                        Case "表示なし"
                            Me._items(index).DisplayState = "非表示"
                    End Select
                Case "(㎡)x(Kg/㎡)"
                    Select Case Me._areaWeightFormulaVisible
                        Case "表示する"
                            Me._items(index).DisplayState = "表示中"
                        Case "表示なし"
                            Me._items(index).DisplayState = "非表示"
                    End Select
                Case "本数x(Kg/本)"
                    Select Case Me._countFormulaVisible
                        Case "表示する"
                            Me._items(index).DisplayState = "表示中"
                        Case "表示なし"
                            Me._items(index).DisplayState = "非表示"
                    End Select
                Case Else
                    Stop
            End Select
        Next index

        ' The visible rows change, so collected grid row positions no longer apply.
        AppState.ChangeCount = 0
        ' The list is resized to slot 0 only, so the TH/No buttons report no selection until the
        ' user selects again.
        ReDim AppState.PageBreakPositions(AppState.ChangeCount)

        'データグリッドビューの行数
        Me._rowLimit = 0

        '表示中の行数を設定
        For countIndex = 1 To Me._itemCount
            ' The visible count is recounted from scratch, because any of the four boxes may have
            ' hidden or revealed rows.
            If Trim(Me._items(countIndex).DisplayState) = "表示中" Then
                Me._rowLimit = Me._rowLimit + 1
            End If
        Next countIndex

        '表示対象の製品がない時、警告メッセージを表示
        If Me._rowLimit = 0 Then
            ' For example, if every item uses the per-metre formula and the user unticks
            ' FilterCheckBox, the count is 0. The message is then shown, all boxes are re-ticked
            ' and every item is shown again instead of leaving an empty grid.
            message = "表示対象の製品がありません。"
            MsgBox(message, MsgBoxStyle.OkOnly, "5689_表示対象が無い")

            ' The guard again keeps the re-ticking from re-entering ApplyVisibilityOptions.
            Me._autoApply = "行わない"
            '製作寸法：表示指定
            FilterCheckBox.Checked = True
            '切断寸法：表示指定
            FilterCheckBoxTwo.Checked = True

            '面積寸法：表示指定
            FilterCheckBoxThree.Checked = True
            '本数寸法：表示指定
            FilterCheckBoxFour.Checked = True
            Me._autoApply = "行う"

            '表示中の行数を設定
            For resetIndex = 1 To Me._itemCount
                Me._items(resetIndex).DisplayState = "表示中"
            Next resetIndex

            Me._rowLimit = Me._itemCount
            RefreshGrid()

        Else
            RefreshGrid()
        End If

    End Sub

    Private Sub OnCellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles MainGrid.CellContentClick

    End Sub

    Private Sub SelectRowsFromGrid(sender As Object, e As MouseEventArgs) Handles MainGrid.MouseUp

        Dim status As String

        ' Selection is only collected when there are detail rows.
        If AppState.PageCount >= 1 Then

            Dim cell As DataGridViewCell
            Dim cellCount As Integer
            Dim columnIndex As Integer
            Dim rowIndex As Integer
            Dim matchState As String
            Dim searchIndex As Integer

            cellCount = 0

            ' The list is rebuilt from scratch on every mouse-up from the grid's current
            ' SelectedCells. Positions are stored from index 1, and slot 0 is unused.
            AppState.ChangeCount = 0
            ReDim AppState.PageBreakPositions(AppState.ChangeCount)

            For Each cell In MainGrid.SelectedCells
                columnIndex = cell.ColumnIndex
                rowIndex = cell.RowIndex

                cellCount = cellCount + 1

                ' On the first cell the list is still empty, so resizing without Preserve loses
                ' nothing.
                If cellCount = 1 Then
                    AppState.ChangeCount = AppState.ChangeCount + 1
                    ReDim AppState.PageBreakPositions(AppState.ChangeCount)
                    AppState.PageBreakPositions(AppState.ChangeCount) = rowIndex

                Else
                    ' Cells sharing a row are recorded once. For example, selected cells in rows
                    ' 3, 3 and 5 give ChangeCount 2 with positions 3 and 5.
                    matchState = "不一致"
                    For searchIndex = 1 To AppState.ChangeCount
                        If rowIndex = AppState.PageBreakPositions(searchIndex) Then
                            matchState = "一致"
                            Exit For
                        End If
                    Next searchIndex
                    Select Case matchState
                        Case "一致"
                            Continue For

                        Case "不一致"
                            AppState.ChangeCount = AppState.ChangeCount + 1
                            ' Preserve keeps the rows already collected while the list grows by
                            ' one slot.
                            ReDim Preserve AppState.PageBreakPositions(AppState.ChangeCount)
                            AppState.PageBreakPositions(AppState.ChangeCount) = rowIndex

                    End Select
                End If
            Next

            ' EditPanel is updated before the check below.
            My.Forms.MainForm.SortRowIndices()

            status = ""

            ' With no selected cells the list is cleared.
            If cellCount = 0 Then
                AppState.ChangeCount = 0
                ReDim AppState.PageBreakPositions(AppState.ChangeCount)
                status = status
            End If

        End If

    End Sub

    ''' <summary>
    ''' Marks each collected grid row as TH, then rebuilds the grid to show the change.
    ''' </summary>
    Private Sub MarkSelectedAsThermal(sender As Object, e As EventArgs) Handles ExportButton.Click
        Dim selectionIndex As Integer, gridRow As Integer, itemIndex As Integer

        ' A ChangeCount of 0 means no rows are collected, so nothing is changed.
        If AppState.ChangeCount = 0 Then
            Dim message As String = "表示対象の製品がありません。"
            MsgBox(message, MsgBoxStyle.OkOnly, "5741_表示対象が無い")
            Exit Sub
        End If

        For selectionIndex = 1 To AppState.ChangeCount
            gridRow = AppState.PageBreakPositions(selectionIndex)
            ' Column 8 holds SerialNo, and that value is used as the _items index. Each row's
            ' SerialNo must therefore equal its position in _items.
            itemIndex = MainGrid.Item(8, gridRow).Value
            Me._items(itemIndex).ThermalFlag = "TH"
        Next selectionIndex

        RefreshGrid()

    End Sub

    ''' <summary>
    ''' Same as MarkSelectedAsThermal, but clears the mark back to "No".
    ''' </summary>
    Private Sub MarkSelectedAsNo(sender As Object, e As EventArgs) Handles PrintButton.Click
        Dim selectionIndex As Integer, gridRow As Integer, itemIndex As Integer

        If AppState.ChangeCount = 0 Then
            Dim message As String = "表示対象の製品がありません。"
            MsgBox(message, MsgBoxStyle.OkOnly, "5741_表示対象が無い")
            Exit Sub
        End If

        For selectionIndex = 1 To AppState.ChangeCount

            gridRow = AppState.PageBreakPositions(selectionIndex)
            itemIndex = MainGrid.Item(8, gridRow).Value
            Me._items(itemIndex).ThermalFlag = "No"
        Next selectionIndex

        RefreshGrid()

    End Sub

    ''' <summary>
    ''' Flags every visible item as TH. Hidden items keep their flag, and _rowLimit is recounted
    ''' along the way.
    ''' </summary>
    Private Sub MarkAllVisibleAsThermal(sender As Object, e As EventArgs) Handles AddButton.Click
        Dim displayState As String
        Dim index As Integer
        '表示中の行数を設定
        Me._rowLimit = 0
        For index = 1 To Me._itemCount
            displayState = Trim(Me._items(index).DisplayState)
            Select Case displayState
                Case "非表示"
                    Continue For
                Case "表示中"
                    Me._rowLimit = Me._rowLimit + 1

                    'TH
                    Me._items(index).ThermalFlag = "TH"

                    AppState.CurrentProjectName = AppState.CurrentProjectName
            End Select

        Next index

        AppState.CurrentProjectName = AppState.CurrentProjectName

        '////////////////////////////////////////////////////////////////////////////////////
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' Same as MarkAllVisibleAsThermal, but sets "No" on every visible item.
    ''' </summary>
    Private Sub MarkAllVisibleAsNo(sender As Object, e As EventArgs) Handles EditButton.Click
        Dim displayState As String
        Dim index As Integer
        '表示中の行数を設定
        Me._rowLimit = 0
        For index = 1 To Me._itemCount
            displayState = Trim(Me._items(index).DisplayState)
            Select Case displayState
                Case "非表示"
                    Continue For
                Case "表示中"
                    Me._rowLimit = Me._rowLimit + 1

                    'No
                    Me._items(index).ThermalFlag = "No"

                    AppState.CurrentProjectName = AppState.CurrentProjectName
            End Select
        Next index

        AppState.CurrentProjectName = AppState.CurrentProjectName

        '////////////////////////////////////////////////////////////////////////////////////
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' Re-ticks all four filters without triggering re-filtering, then makes every item visible
    ''' directly.
    ''' </summary>
    Private Sub ShowAllRows(sender As Object, e As EventArgs) Handles DeleteButton.Click
        Dim index As Integer

        Me._autoApply = "行わない"

        '製作寸法：表示指定
        FilterCheckBox.Checked = True
        '切断寸法：表示指定
        FilterCheckBoxTwo.Checked = True

        '面積寸法：表示指定
        FilterCheckBoxThree.Checked = True
        '本数寸法：表示指定
        FilterCheckBoxFour.Checked = True

        Me._autoApply = "行う"

        For index = 1 To Me._itemCount
            Me._items(index).DisplayState = "表示中"
        Next index
        Me._rowLimit = Me._itemCount
        ' Grid rows move when hidden items reappear, so collected row positions are dropped.
        AppState.ChangeCount = 0
        ReDim AppState.PageBreakPositions(AppState.ChangeCount)

        '////////////////////////////////////////////////////////////////////////////////////
        RefreshGrid()

    End Sub

    ''' <summary>
    ''' Reads the basic-condition file into fields, then sets the text boxes, radio buttons and
    ''' combo boxes from those fields. The combo box items are added here, so this must run before
    ''' any code selects them.
    ''' </summary>
    Private Sub LoadBasicConditions()

        Dim valueText As String
        Dim lineNumber As Integer
        Dim fileNumber As Integer
        Dim separatorIndex As Integer
        Dim keyText As String
        Dim firstChar As String = ""
        Dim lineText As String
        Dim cleanText As String = ""

        ' FreeFile returns an unused VB file number for the FileOpen, LineInput and FileClose
        ' calls.
        fileNumber = FreeFile()
        Dim filePath As String = AppState.MemoFolder & "\F31_手配書の基本条件.DAT"
        Call FileOpen(fileNumber, filePath, OpenMode.Input)

        lineNumber = 0

        Do Until EOF(fileNumber)

            '.DATファイルからデータを読込
            lineText = LineInput(fileNumber)

            '使用不可文字列を取り除く
            Call RegistrationModule.StripEnclosingQuotes(lineText, cleanText)

            firstChar = Mid(cleanText, 1, 1)
            ' Lines starting with ";" are treated as comments. They are skipped and not counted.
            If firstChar = ";" Then
                '行頭の文字が「;」の場合

            Else
                '行頭の文字が「;」ではない場合

                separatorIndex = cleanText.IndexOf("=")
                ' A counted line without "=" gives an empty key and the whole line as the value.
                ' The value is everything after the first "=", so "TEL=a=b" gives "a=b".
                keyText = cleanText.Substring(0, Math.Max(separatorIndex, 0))
                valueText = cleanText.Substring(separatorIndex + 1)

                ' Settings are matched by their position among counted lines, not by the key
                ' before "=". For example, the third counted line always goes to BasicCondition3,
                ' so the line order in the file must not change.
                lineNumber = lineNumber + 1
                Select Case lineNumber
                    Case 1
                        Me._companyAddress = valueText
                    Case 2
                        Me._companyName = valueText
                    Case 3
                        Me.BasicCondition3 = valueText
                    Case 4
                        Me.BasicCondition4 = valueText
                    Case 5
                        AppState.Text47 = valueText
                    Case 6
                        Me.BasicCondition6 = valueText
                    Case 7
                        Me._printPosition = valueText
                    Case 8
                        Me.FormStyle = valueText
                    Case 9
                        Me._sortOrder = valueText
                    Case 10
                        Me._propertyInfoOption = valueText
                    Case 11
                        Me.BasicCondition11 = valueText
                    Case 12
                        Me.BasicCondition12 = valueText

                        'アンカーナット適用荷重
                    Case 13
                        Me.BasicValue13 = valueText
                        'ロック角度
                    Case 14
                        Me.BasicValue14 = valueText
                        '横応力係数
                    Case 15
                        Me.BasicValue15 = valueText
                        'ネジの等級
                    Case 16
                        Me.BasicCondition16 = valueText
                    Case 17
                        Me.BasicCondition17 = valueText
                        'メッキ防錆
                    Case 18
                        Me.BasicCondition18 = valueText
                    Case 19
                        Me.BasicCondition19 = valueText
                End Select

            End If
        Loop

        'ファイルのクローズ
        Call FileClose(fileNumber)

        '〒
        CopiesBox.Text = Me._companyAddress
        '受注会社
        ToPageBox.Text = Me._companyName
        'TEL/FAX
        FromPageBox.Text = Me.BasicCondition3
        'メールアドレス
        SettingsPathTextBox.Text = Me.BasicCondition4

        '文字：手配書のタイトル
        NoteBox.Text = Me.BasicCondition11

        '適用荷重
        FileNameBox.Text = Me.BasicValue13

        'ロック角度
        PageRangeBox.Text = Me.BasicValue14

        '横応力係数
        OutputPathBox.Text = Me.BasicValue15

        ' For each radio group below, only the listed texts check a button; any other value leaves
        ' the group as designed.
        Select Case AppState.Text47
            Case "そのままの画面"
                '作成完了時の処理

                '「そのままの画面」にチェック
                Me.MonochromeRadio.Checked = True
            Case "直ちに戻る"
                '「直ちに戻る」にチェック
                Me.ColorRadio.Checked = True
        End Select

        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' Besides the radio button, this value also chooses the opening tab. The three detail
        ' cases pick the inner tab by index 0, 1 or 2.
        Select Case Me.BasicCondition6
            Case "手配明細"
                '手配明細
                Me.QualityDraftRadio.Checked = True
                Me.MainTabs.SelectedTab = Me.GeneralTab
            Case "手配先"
                '手配先
                Me.QualityHighRadio.Checked = True
                Me.MainTabs.SelectedTab = Me.DetailsTab
                Me.DetailTabs.SelectedTab = Me.DetailTabs.TabPages(0)
            Case "納入先"
                '納入先
                Me.QualityNormalRadio.Checked = True
                Me.MainTabs.SelectedTab = Me.DetailsTab
                Me.DetailTabs.SelectedTab = Me.DetailTabs.TabPages(1)
            Case "諸条件"
                '諸条件
                Me.AutoRotateRadio.Checked = True
                Me.MainTabs.SelectedTab = Me.DetailsTab
                Me.DetailTabs.SelectedTab = Me.DetailTabs.TabPages(2)
        End Select

        Select Case Me._printPosition
            Case "左に印刷"

                '左に印刷
                Me.MarginCustomRadio.Checked = True
            Case "上に印刷"

                '上に印刷
                Me.MarginWideRadio.Checked = True
            Case "両方に印刷"
                '両方に印刷
                Me.MarginNormalRadio.Checked = True
            Case "印刷しない"
                '印刷しない
                Me.MarginNarrowRadio.Checked = True
        End Select

        Select Case Me._sortOrder
            Case "長い順"
                '長い順
                Me.LandscapeRadio.Checked = True
            Case "短い順"
                '短い順
                Me.PortraitRadio.Checked = True
        End Select

        Select Case Me._propertyInfoOption
            Case "物件情報は書かない"
                '物件情報は書かない
                Me.SecondOptionRadio.Checked = True
            Case "物件情報を書く"
                '物件情報を書く
                Me.FirstOptionRadio.Checked = True
        End Select

        'アンカーナット

        With Me
            'ネジの等級
            .PrinterComboBox.Items.Add("7")
            ' Items are appended on every call. The selection below matches by text, so
            ' BasicCondition16 must equal one of these strings to be selected.
            .PrinterComboBox.Items.Add("8")
            .PrinterComboBox.Items.Add("9")
            .PrinterComboBox.Items.Add("11")
            .PrinterComboBox.Items.Add("12")
            .PrinterComboBox.Items.Add("14")

            .PrinterComboBox.SelectedItem = Me.BasicCondition16
        End With

        'メッキ防錆
        Me.MediaComboBox.Items.Add("0.1")
        Me.MediaComboBox.Items.Add("0.2")
        Me.MediaComboBox.Items.Add("0.5")
        Me.MediaComboBox.SelectedItem = Me.BasicCondition18

        Select Case Me.BasicCondition17
            Case "作図する"

                '作図する
                Me.CollateOffRadio.Checked = True

            Case "作図なし"

                '作図なし
                Me.CollateOnRadio.Checked = True
        End Select

        Select Case Me.BasicCondition19
            Case "使用する"

                '使用する
                Me.FitToPageRadio.Checked = True

            Case "使用なし"

                '使用しない
                Me.ActualSizeRadio.Checked = True
        End Select

        ' PaperLetterRadio is always checked and its group disabled, whatever FormStyle was
        ' loaded.
        Me.PaperLetterRadio.Checked = True

        Me.PaperGroup.Enabled = False

    End Sub

    ''' <summary>
    ''' Reads the supplier file into CuttingData.Suppliers from index 1, counting rows in
    ''' AppState.Count13. Comment lines starting with ";" are skipped.
    ''' </summary>
    Private Sub LoadSuppliers()

        Dim fileNumber As Integer
        Dim fields() As String
        Dim firstChar As String = ""
        Dim code As String, lineText As String
        Dim cleanText As String = ""
        code = ""
        Dim supplierName As String = ""
        Dim contact As String = ""
        ReDim fields(2)
        ' Room for up to 100 suppliers at indexes 1 to 100, trimmed after reading.
        ReDim CuttingData.Suppliers(100)
        AppState.Count13 = 0
        fileNumber = FreeFile()
        Dim filePath As String = AppState.MemoFolder & "\F31_手配書_手配先.DAT"
        Call FileOpen(fileNumber, filePath, OpenMode.Input)

        Do Until EOF(fileNumber)

            lineText = LineInput(fileNumber)

            Call RegistrationModule.StripEnclosingQuotes(lineText, cleanText)

            firstChar = Mid(cleanText, 1, 1)

            If firstChar = ";" Then

            Else
                AppState.Count13 = AppState.Count13 + 1

                ' Only the first three comma fields are used, trimmed. They go into CompanyName,
                ' ContactName and StandardFlag in that order, and any further fields are ignored.
                fields = Split(cleanText, ",")

                code = Trim(fields(0))
                supplierName = Trim(fields(1))
                contact = Trim(fields(2))

                CuttingData.Suppliers(AppState.Count13).CompanyName = code
                CuttingData.Suppliers(AppState.Count13).ContactName = supplierName
                CuttingData.Suppliers(AppState.Count13).StandardFlag = contact

            End If

        Loop

        Call FileClose(fileNumber)

        ' Shrinks the array to Count13 while keeping the rows read. With no data lines, only slot
        ' 0 remains.
        ReDim Preserve CuttingData.Suppliers(AppState.Count13)

    End Sub

End Class
