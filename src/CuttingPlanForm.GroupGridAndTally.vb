' Loads cut records and their linked piece records from two fixed-length random-access files and
' checks them against a per-length tally of stock items. It also fills this form's grids and
' MaterialPlanForm's grids, lists and totals from the same data. RefreshTally builds TallyRows
' from StockItems that match the key of the current Mode01 row. CompareRecordFiles subtracts the
' pieces each cut record produces from that tally and reports OK only if every count ends at
' exactly zero. FillResultGrid reads CutRecords and LinkRecords, which CompareRecordFiles loads
' and then sets to Nothing, so they must be populated when it runs. Mode01, Count05, TallyRows and
' Padding10 are shared state, and the cell-click handler drives reloads by changing them.
Partial Public Class CuttingPlanForm
    Inherits Form

    ''' <summary>
    ''' Upper bound of the 1-based StockItems range that RefreshTally scans.
    ''' </summary>
    Dim _endIndex As Integer
    ''' <summary>
    ''' Opened by CompareRecordFiles as the cut-record random file, with records sized by
    ''' CutRecordBuffer.
    ''' </summary>
    Dim _detailFilePath As String    '入検ファイルのフルパスファイル名
    ''' <summary>
    ''' Opened by CompareRecordFiles as the link-record random file, with records sized by
    ''' LinkRecordBuffer.
    ''' </summary>
    Dim _addressText As String    '組検ファイルのフルパスファイル名
    ''' <summary>
    ''' Set by LoadInputFile to the minimum-weight value, formatted to one decimal and left-padded
    ''' to six characters.
    ''' </summary>
    Dim _companyName As String
    ''' <summary>
    ''' Set by LoadInputFile to the maximum-weight value, in the same six-character one-decimal
    ''' format.
    ''' </summary>
    Dim _displaySecondValue As String
    ''' <summary>
    ''' Set to the hidden marker when a row's selection mark is cleared in OnRecordCellClick.
    ''' </summary>
    Dim _statusText As String


    Private Sub CompareRecordFiles(ByRef result As Object)
        ' DetailGrid is disabled while RefreshTally rebuilds TallyRows and Count05, so the user
        ' cannot act on a half-built tally.
        Me.DetailGrid.Enabled = False
        Call RefreshTally()
        Me.DetailGrid.Enabled = True

        Dim rowNo As Integer
        For rowNo = 1 To Count05
        Next

        Dim fileNo As Integer      'ファイル番号
        Dim recordNo As Integer      'レコード番号

        'ファイルを開く １件目から件数まで処理する
        '----------------------------------------
        fileNo = FreeFile()
        ' The record length comes from the buffer structure. Integer division drops a trailing
        ' partial record: for example, 1000 bytes of 64-byte records gives 15 records.
        FileOpen(fileNo, _detailFilePath, OpenMode.Random, , , Len(CutRecordBuffer))
        CutRecordCount = LOF(fileNo) \ Len(CutRecordBuffer)
        '----------------------------------------

        ReDim CutRecords(CutRecordCount)
        For recordNo = 1 To CutRecordCount
            FileGet(fileNo, CutRecordBuffer, recordNo)
            CutRecords(recordNo) = CutRecordBuffer
        Next
        ' The file is closed before FreeFile is called again, so the next handle can be reused for
        ' the link file.
        FileClose(fileNo)

        fileNo = FreeFile()

        FileOpen(fileNo, _addressText, OpenMode.Random, , , Len(LinkRecordBuffer))
        ' The link count is derived the same way as the cut count, from the file length and the
        ' LinkRecordBuffer size.
        LinkRecordCount = LOF(fileNo) \ Len(LinkRecordBuffer)

        ReDim LinkRecords(LinkRecordCount)

        For recordNo = 1 To LinkRecordCount
            FileGet(fileNo, LinkRecordBuffer, recordNo)
            LinkRecords(recordNo) = LinkRecordBuffer
        Next


        FileClose(fileNo)

        Dim n3 As Integer
        Dim k1 As Single        '入庫の商品コード
        Dim k2 As Integer       '入庫の数量　4/4 10/30

        Dim h1 As Single        '名鉄の商品コード
        Dim h2 As Integer       '名鉄の数量
        Dim Kouji As Integer    '4/5 定尺切断の時に  0 ：定尺切断でないこと
        Dim KoujiEnd As Integer
        Dim kekka As String     '一致・不一致

        Dim q1 As Integer       '比較一致した数量

        ' Each cut record names a LinkStart..LinkEnd range in LinkRecords. Each link's quantity
        ' times the cut record's quantity is the number of pieces of that length it produces. For
        ' example, a link quantity of 3 and a cut quantity of 4 subtract 12 from the tally row
        ' with the same length.
        For recordNo = 1 To CutRecordCount
            k2 = CutRecords(recordNo).Quantity
            Kouji = CutRecords(recordNo).LinkStart
            KoujiEnd = CutRecords(recordNo).LinkEnd
            Dim kseNO As Integer
            For kseNO = Kouji To KoujiEnd
                k1 = LinkRecords(kseNO).Length
                h2 = LinkRecords(kseNO).Quantity
                q1 = h2 * k2
                kekka = "不一致"
                ' Linear search over the Count05 tally rows. The first row whose length exactly
                ' equals the link length (a Single comparison) takes the subtraction. If Count05
                ' is 0, no row can match.
                For n3 = 1 To Count05
                    h1 = TallyRows(n3).Length
                    If k1 = h1 Then
                        TallyRows(n3).Count = TallyRows(n3).Count - q1
                        kekka = "一致"
                        Exit For
                    End If
                Next n3
                ' A length missing from the tally stops the comparison at once with an NG result
                ' and releases the three arrays. ResetTallyGrid is not reached on this path.
                Select Case kekka
                    Case "不一致"
                        result = "比較結果ＮＧ"
                        TallyRows = Nothing
                        CutRecords = Nothing
                        LinkRecords = Nothing
                        Exit Sub

                    Case "一致"
                        '一致の時、次のKSEへ
                End Select
            Next kseNO
        Next

        ' Every tally count must end at exactly zero. For example, a tally of 20 with 12 pieces
        ' cut leaves 8, which gives NG, and over-cutting leaves a negative count, which also gives
        ' NG.
        Dim ketuka As String
        ketuka = "一致"
        Dim kg As Integer
        For kg = 1 To Count05
            If TallyRows(kg).Count <> 0 Then
                ketuka = "不一致"
            End If
        Next

        Select Case ketuka
            Case "不一致"
                result = "比較結果ＮＧ"
            Case "一致"
                result = "比較結果ＯＫ"
        End Select

        ' After the arrays are released, ResetTallyGrid blanks DetailGrid and sets Count05 to 0.
        TallyRows = Nothing
        CutRecords = Nothing
        LinkRecords = Nothing

        Call ResetTallyGrid()
    End Sub

    ''' <summary>
    ''' Each LineInput consumes one line, so the order of the reads below must match the file layout
    ''' line by line. Text read into numeric variables is converted implicitly and fails on
    ''' non-numeric lines.
    ''' </summary>
    Private Sub LoadInputFile(ByVal fileName As Object)
        Option06 = fileName       '入荷検収の.datのフルパス

        Dim fileNo As Integer      'ファイル番号
        Dim totalCount As Integer      '入数量
        Dim weight As Single       '重量
        Dim accountType As String       '計上区分から品名
        Dim trialType As String       '試行区分から品コード
        Dim fields() As String     'lineinputで　エクセルのセルで確定したい　改行

        Dim totalWeight As Single       '重量の合計
        Dim storeFlag As Single      '移動表　確定区分　1件目自点間加工フラグ用
        Dim lineFlag As Single      '移動表　確定区分　2件目から行間加工フラグ用
        Dim deliveryFlag As Single      '移動表　確定区分　3件目から納入移動
        Dim confirmFlag As Single

        Dim storeWork As String       '行間　店間加工
        Dim lineWork As Single       '行間　行間加工
        Dim separator As String

        separator = "--------------------"
        fileNo = FreeFile()

        '--------------------------------------------------------------------
        FileOpen(fileNo, Option06, OpenMode.Input)
        '--------------------------------------------------------------------

        Dim summaryValue As Single
        Dim valueB As Single
        Dim valueNew As Single
        Dim itemCount As Integer
        Dim lineCount As Integer
        Dim lineText As String
        Dim itemNo As Integer

        lineText = LineInput(fileNo)     '検収、振分け日付等のデータ
        totalCount = LineInput(fileNo)     '　入数量
        totalWeight = LineInput(fileNo)     '　重量の合計
        weight = LineInput(fileNo)     '　重量
        accountType = LineInput(fileNo)     '　計上区分
        trialType = LineInput(fileNo)     '　試行区分

        ' With the "####" format, a zero total shows only the unit. RefreshTally later overwrites
        ' these two labels.
        My.Forms.MaterialPlanForm.ProductCountValue.Text = totalCount.ToString("####") + " 本"
        My.Forms.MaterialPlanForm.ProductWeightValue.Text = totalWeight.ToString("###,###") + " kg"

        separator = LineInput(fileNo)     '-----------------
        ' This count says how many following lines to read and discard.
        lineCount = LineInput(fileNo)     '　行数（改行数）

        For itemCount = 1 To lineCount
            lineText = LineInput(fileNo)         '　店間・行間 B/New
        Next

        separator = LineInput(fileNo)
        itemCount = LineInput(fileNo)     '　行数（数量、重量、差分の合計）

        ' CutItems spans 0..itemCount and is filled from index 1, so itemCount sets both the array
        ' size and the number of lines read.
        ReDim CutItems(itemCount)
        ReDim fields(2)


        For itemNo = 1 To itemCount

            lineText = LineInput(fileNo)     'A1ブロック、A2B1ブロックを連結
            ' Each item line is "length,quantity". Val takes the leading numeric part and returns
            ' 0 for non-numeric text: for example, "1250.5,8" gives Length 1250.5 and Quantity 8.
            ' A line with no comma has no fields(1).
            fields = Split(lineText, ",", , CompareMethod.Binary)
            CutItems(itemNo).Length = Val(fields(0))
            CutItems(itemNo).Quantity = Val(fields(1))        '数量

        Next

        summaryValue = LineInput(fileNo)     '数量、重量、空白
        ' FillWeightList reads CutItems, so it has to run before the next line releases the array.
        Call FillWeightList(itemCount)

        CutItems = Nothing

        separator = LineInput(fileNo)
        Padding20 = LineInput(fileNo)    '最小重量kg
        Padding21 = LineInput(fileNo)    '最大重量kg

        ' For example, 12.34 becomes "12.3" and is then padded to "  12.3".
        _companyName = Padding20.ToString("F1").PadLeft(6, " "c)
        _displaySecondValue = Padding21.ToString("F1").PadLeft(6, " "c)

        separator = LineInput(fileNo)                ' ---
        ' These trailing values are read in their fixed order before the file is closed.
        lineWork = LineInput(fileNo)
        valueB = LineInput(fileNo)                'B
        deliveryFlag = LineInput(fileNo)           ':     Ｂ1 　端数lの数量
        valueNew = LineInput(fileNo)                'New
        lineFlag = LineInput(fileNo)           ':     Ｂ2　端数lの重量
        storeFlag = LineInput(fileNo)           ':     Ｃ1　移動・加工区分は店間移動
        storeWork = LineInput(fileNo)
        confirmFlag = LineInput(fileNo)                      '移動表　確定区分　「店間加工」　または行間加工

        '---------------------------------------------------------------
        FileClose(fileNo)
        '---------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Adds one AuxiliaryList line per CutItems entry (1..itemCount) and totals pieces and weight.
    ''' Weight is computed through WeightCalculator, which exchanges values with this method via
    ''' shared Calc fields.
    ''' </summary>
    Private Sub FillWeightList(itemCount As Object)
        Dim totalWeight As Single
        Dim length As Single
        Dim digits As Integer
        Dim lengthText As String

        Dim totalCount As Integer
        totalCount = 0
        totalWeight = 0
        lengthText = 0

        My.Forms.MaterialPlanForm.AuxiliaryList.Items.Clear()

        Dim itemNo As Object
        Dim unitWeight As Single
        Dim lineText, indexText, countText, formattedLength As String

        For itemNo = 1 To itemCount
            ' The index is zero-padded to three digits, so item 7 becomes "007".
            indexText = itemNo.ToString().PadLeft(3, "0"c)

            digits = 6
            length = CutItems(itemNo).Length
            ' lengthText is read back after the call as the formatted length.
            Call FormatOneDecimal(length, digits, lengthText)
            formattedLength = lengthText

            ' The quantity is right-aligned in four characters, so 8 becomes "   8" followed by
            ' the unit.
            countText = CutItems(itemNo).Quantity.ToString().PadLeft(4, " "c)
            countText = countText + "本"
            lineText = indexText + " " + formattedLength + " " + countText
            My.Forms.MaterialPlanForm.AuxiliaryList.Items.Add(lineText)

            totalCount = totalCount + CutItems(itemNo).Quantity


            ' Rounds half-up to one decimal: 1250.46 gives 12504.6 + 0.5 = 12505.1, Int gives
            ' 12505, and the result is 1250.5.
            CalcLength = Int(length * 10 + 0.5) / 10

            ' Padding10 holds the unit weight that RefreshTally took from the first matching stock
            ' item.
            CuttingData.UnitWeight = Padding10

            ' ApplyRoundingMode uses CalcLength and the unit weight and leaves its result in
            ' CalcRoundedValue. ComputeTotal then uses CalcQuantity and leaves CalcTotalWeight.
            ' The fields must be set in this order before each call.
            Call WeightCalculator.ApplyRoundingMode()

            unitWeight = CalcRoundedValue

            CalcQuantity = CutItems(itemNo).Quantity

            Call WeightCalculator.ComputeTotal()

            totalWeight = totalWeight + CalcTotalWeight

        Next


        ' These totals cover every listed item, with weight summed from each item's computed
        ' total.
        My.Forms.MaterialPlanForm.MaterialCountValue.Text = totalCount.ToString("####") + " 本"
        My.Forms.MaterialPlanForm.MaterialWeightValue.Text = totalWeight.ToString("###,###") + " kg"

    End Sub

    ''' <summary>
    ''' Writes one MaterialGrid row per cut record. Column 9 holds the combination text built from
    ''' that record's linked pieces. The grid is hidden and disabled while it is filled.
    ''' </summary>
    Private Sub FillResultGrid()
        Dim kkka As Integer
        Dim recordNo As Integer          'レコード番号
        Dim message As String
        Dim comboText As String
        Dim cellText As String
        Dim pieceCount As Integer
        Dim yieldRate As Single
        Dim digits As Integer
        Dim rateText As String
        Dim rateCopy As String
        Dim cutType As String
        Dim remainder As Single
        Dim styleMode As Integer
        Dim quantity As Integer
        Dim stockLength As Single
        Dim cutMode As String

        Dim rowHeight As Integer = 19
        Dim gridHeight As Integer = My.Forms.MaterialPlanForm.MaterialGrid.Height

        My.Forms.MaterialPlanForm.MaterialGrid.Enabled = False
        My.Forms.MaterialPlanForm.MaterialGrid.Visible = False

        ' PieceRows spans 0..100 and is filled from index 1, so one cut record's link range fits
        ' up to 100 entries.
        ReDim PieceRows(100)

        comboText = ""
        rateText = ""

        ' Records are 1-based and grid rows are 0-based, so record recordNo goes to row recordNo -
        ' 1.
        My.Forms.MaterialPlanForm.MaterialGrid.RowCount = CutRecordCount

        For recordNo = 1 To CutRecordCount
            Dim rowIndex As Integer
            Dim linkCount As Integer
            Dim baseLength As Single
            Dim ksei, kseiCount As Integer        ' 加工開始、終了
            Dim hp1 As Integer

            rowIndex = recordNo - 1

            My.Forms.MaterialPlanForm.MaterialGrid(0, rowIndex).Value() = recordNo

            baseLength = CutRecords(recordNo).BaseLength
            My.Forms.MaterialPlanForm.MaterialGrid(1, rowIndex).Value() = baseLength.ToString("##,##0.0")

            stockLength = CutRecords(recordNo).StockLength
            My.Forms.MaterialPlanForm.MaterialGrid(2, rowIndex).Value() = stockLength.ToString("##,##0.0")

            quantity = CutRecords(recordNo).Quantity
            My.Forms.MaterialPlanForm.MaterialGrid(3, rowIndex).Value() = quantity.ToString("#,###")

            digits = 4
            ' Yield is used length over stock length: for example, 5400 / 6000 * 100 shows
            ' "90.0%". Because this is Single division, a zero stock length gives Infinity or NaN
            ' rather than an error.
            yieldRate = CutRecords(recordNo).UsedLength / CutRecords(recordNo).StockLength * 100
            Call FormatOneDecimal(yieldRate, digits, rateText)
            rateCopy = rateText

            My.Forms.MaterialPlanForm.MaterialGrid(4, rowIndex).Value() = yieldRate.ToString("##.0") + "%"

            ' The remainder is the unused stock, for example 6000 - 5400 = 600.0.
            remainder = CutRecords(recordNo).StockLength - CutRecords(recordNo).UsedLength
            My.Forms.MaterialPlanForm.MaterialGrid(5, rowIndex).Value() = remainder.ToString("##,##0.0")

            pieceCount = CutRecords(recordNo).PieceCount
            My.Forms.MaterialPlanForm.MaterialGrid(6, rowIndex).Value() = pieceCount.ToString("###")

            cutType = Trim(CutRecords(recordNo).CutType)
            ' Only "B" is written to column 7, and "New" leaves the cell blank. Any other value
            ' stops in the debugger.
            Select Case cutType
                Case "New"
                    '
                Case "B"
                    My.Forms.MaterialPlanForm.MaterialGrid(7, rowIndex).Value() = cutType
                Case Else
                    Debugger.Break()
            End Select

            cutMode = Trim(CutRecords(recordNo).CutMode)
            ' Only the manual mode is written to column 8, and the automatic mode leaves it blank.
            ' Any other value stops in the debugger.
            Select Case cutMode
                Case "自動"
                    '
                Case "手動"
                    My.Forms.MaterialPlanForm.MaterialGrid(8, rowIndex).Value() = cutMode
                Case Else
                    Debugger.Break()
            End Select

            '======================================================================

            ksei = CutRecords(recordNo).LinkStart
            kseiCount = CutRecords(recordNo).LinkEnd

            kkka = 0
            ' Copies the record's link range into PieceRows starting at 1, so kkka ends as the
            ' range size. For example, LinkStart 5 to LinkEnd 7 gives 3 rows.
            For hp1 = ksei To kseiCount
                kkka = kkka + 1
                PieceRows(kkka).Length = LinkRecords(hp1).Length
                PieceRows(kkka).Count = LinkRecords(hp1).Quantity
            Next
            '
            '-------------------------------------------------------------------------
            '  加工開始、終了レコード番号  LinkStart, LinkEnd
            '-------------------------------------------------------------------------
            linkCount = kkka
            message = "取り合い結果をForm11の表1に書くサブ"

            ' comboText is read back after the call and wrapped in braces with the record
            ' quantity, for example "{...}x4".
            Call BuildCombinationText(message, comboText, linkCount)

            quantity = CutRecords(recordNo).Quantity.ToString()
            cellText = "{" + comboText + "}x" + CStr(quantity)

            My.Forms.MaterialPlanForm.MaterialGrid(9, rowIndex).Value() = cellText
            My.Forms.MaterialPlanForm.MaterialGrid.Rows(rowIndex).Height = rowHeight

        Next

        ' The style is applied once, after all rows are filled and before the grid is shown again.
        styleMode = 1
        Call My.Forms.MaterialPlanForm.ApplyGridStyle(styleMode)


        My.Forms.MaterialPlanForm.MaterialGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow

        My.Forms.MaterialPlanForm.MaterialGrid.Visible = True
        My.Forms.MaterialPlanForm.MaterialGrid.Enabled = True

    End Sub

    ''' <summary>
    ''' Fills MainGrid with one row per PlanEntries item after computing how many rows fit in the
    ''' visible grid height.
    ''' </summary>
    Public Sub LoadRecordGrid()

        Dim rowNo As Integer

        Dim rowHeight As Integer = 19
        Dim gridHeight As Integer = MainGrid.Height

        Dim rowIndex As Integer
        Dim colNo As Integer

        ' The 30 subtracted matches the header height set below. For example, a height of 600
        ' gives (600 - 30) / 19 = 30, so MarginTop is 30, MarginBottom 15 and MarginLeft 29.
        MarginTop = CInt(Int((gridHeight - 30) / rowHeight))             ' 全体件数
        MarginBottom = CInt(Int(MarginTop / 2))            ' 中間の件数
        MarginLeft = MarginTop - 1

        MainGrid.Visible = False

        MainGrid.RowCount = PlanCount    '　レコード件数

        MainGrid.ColumnHeadersHeight = 30

        ' Columns 0-5 of every row are blanked first, so rows whose FileNo is below 1 keep empty
        ' file-number cells.
        For rowNo = 1 To MainGrid.RowCount
            rowIndex = rowNo - 1
            MainGrid.Rows(rowIndex).Height = rowHeight
            For colNo = 0 To 5
                MainGrid(colNo, rowIndex).Value() = ""
            Next
        Next


        For rowNo = 1 To PlanCount
            rowIndex = rowNo - 1
            MainGrid(0, rowIndex).Value() = rowNo
            MainGrid(1, rowIndex).Value() = Trim(PlanEntries(rowNo).Name)
            MainGrid(2, rowIndex).Value() = Trim(PlanEntries(rowNo).Note)
            Count07 = PlanEntries(rowNo).FileNo          ' ファイル番号
            Count08 = PlanEntries(rowNo).SubFileNo
            ' The file-number columns are filled only when FileNo is at least 1. The hold-button
            ' check in OnRecordCellClick depends on column 4 being empty otherwise.
            If Count07 >= 1 Then
                MainGrid(3, rowIndex).Value() = Count07
                MainGrid(4, rowIndex).Value() = Count08
            End If
        Next


        MainGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow

        Me.MainGrid.Visible = True
    End Sub

    ''' <summary>
    ''' Marks every MainGrid row as selected, makes row 1 current and loads its summary file when it
    ''' has a file number, then builds the tally for that row.
    ''' </summary>
    Private Sub InitializeSelection()
        StatusNote = "未選択"

        Dim rowNo As Integer
        For rowNo = 1 To PlanCount
            MainGrid(5, rowNo - 1).Value() = "○"
        Next

        '----------------------------------------
        'データを読み込む
        '----------------------------------------
        Mode01 = 1

        ' The summary file path is ExportFolder joined with the entry's FileName by a backslash.
        Text01 = ExportFolder + "\" + PlanEntries(Mode01).FileName           '4/1  26 procedure  3   4方向検収

        Count07 = PlanEntries(Mode01).FileNo          ' ファイル番号

        If Count07 >= 1 Then
            '読み込み２　入庫検収　データ

            '----------------------------
            ReadSummaryFile(Text01)
            '----------------------------


        End If


        ' Setting the current cell to row 0 requires MainGrid to have at least one row.
        MainGrid.CurrentCell = MainGrid.Item(1, 0)

        DetailGrid.RowCount = 2
        ' RefreshTally reads PlanHeaders(Mode01), so Mode01 = 1 must already be set.
        Call RefreshTally()


    End Sub


    Private Sub OnRecordCellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles MainGrid.CellClick

        Dim rowIndex As Integer


        ' Mode01 becomes the 1-based number of the clicked row, and every later step reads entries
        ' by that index.
        Mode01 = MainGrid.CurrentRow.Index + 1      ' 行のインデックス

        ' Holding Alt commits the row directly and skips both the hold and toggle handling.
        If My.Computer.Keyboard.AltKeyDown Then

            Call CommitSelectedRow()

            Exit Sub
        End If


        Dim checkRow As Integer              '　選択した行毎にループのカウンタ
        Dim mark, selection As String          '　確認の文字列

        Dim holdValue As String
        Dim fileNo As Integer
        Dim rowNo As Integer


        ' Column 6 acts as a hold button. It commits only when column 4 (the sub file number) is
        ' non-empty. An empty cell, left by LoadRecordGrid when FileNo is below 1, beeps twice
        ' instead.
        Select Case MainGrid.CurrentCell.ColumnIndex
            Case 6
                '保留ボタン

                holdValue = MainGrid(4, MainGrid.CurrentRow.Index).Value()

                Select Case holdValue
                    Case ""
                        Beep()
                        Beep()

                        Exit Sub
                    Case Else
                        Call CommitSelectedRow()
                End Select



            Case Else

                '-----------------------------
                ImportButton.Visible = False              '5/17
                Count07 = PlanEntries(Mode01).FileNo
                ' Permission is granted first and withdrawn below if no row remains marked after
                ' the toggle.
                Text12 = "表１への新入を許可する"

                rowIndex = Mode01 - 1
                mark = MainGrid(5, rowIndex).Value()

                ' Clicking any other column toggles the row's mark in column 5. Clearing it resets
                ' the displays, while setting it reloads the summary file, stores SelectedFileNo
                ' and rebuilds the tally.
                Select Case mark
                    Case "○"

                        MainGrid(5, rowIndex).Value() = " "

                        ' The tally grid is reset only when more than one tally row exists.
                        If Count05 > 1 Then
                            Call ResetTallyGrid()
                        End If

                        Call ClearResultDisplay()

                        '表１の洗い替え、表２削除（品名、数量、重量、種別、車番、添付）

                        _statusText = "非表示"

                        fileNo = SelectedFileNo
                    Case Else


                        MainGrid(5, rowIndex).Value() = "○"


                        Text01 = ExportFolder + "\" + PlanEntries(Mode01).FileName           '4/1  26 procedure  3   4方向検収

                        If Count07 >= 1 Then
                            '読み込み２　入庫検収　データ

                            '----------------------------
                            ReadSummaryFile(Text01)
                            '----------------------------

                        End If

                        SelectedFileNo = Count07

                        Call RefreshTally()                            ' 台帳の作成Sub        4/3

                        MainGrid.CurrentCell = MainGrid.Item(1, rowIndex)


                End Select

                '-----------------------------

                selection = "選択無し"

                ' Scans every row for the "○" mark. If none is found, Text12 switches to the
                ' not-permitted message.
                For rowNo = 1 To MainGrid.RowCount
                    checkRow = rowNo - 1
                    If MainGrid(5, checkRow).Value() = "○" Then
                        selection = "選択有り"
                    End If
                Next

                If selection = "選択無し" Then
                    Text12 = "表１が未選択のため許可しない"
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Blanks every result label and both lists on MaterialPlanForm, then resets its grid.
    ''' </summary>
    Private Sub ClearResultDisplay()
        My.Forms.MaterialPlanForm.SelectedPieceTitle.Text = ""
        My.Forms.MaterialPlanForm.MaterialLengthText.Text = ""
        My.Forms.MaterialPlanForm.MaterialCountText.Text = ""

        My.Forms.MaterialPlanForm.ProductCountText.Text = ""
        My.Forms.MaterialPlanForm.ProductCountValue.Text = ""
        My.Forms.MaterialPlanForm.ProductWeightValue.Text = ""
        My.Forms.MaterialPlanForm.MaterialCountValue.Text = ""
        My.Forms.MaterialPlanForm.MaterialWeightValue.Text = ""
        My.Forms.MaterialPlanForm.OverallYieldValue.Text = ""
        My.Forms.MaterialPlanForm.ConvertedYieldValue.Text = ""
        My.Forms.MaterialPlanForm.YieldText.Text = ""

        My.Forms.MaterialPlanForm.PieceList.Items.Clear()
        My.Forms.MaterialPlanForm.AuxiliaryList.Items.Clear()

        Call My.Forms.MaterialPlanForm.ResetGrid()

    End Sub

    ''' <summary>
    ''' Leaves DetailGrid with one blank row, releases TallyRows and sets Count05 to 0. Tally loops
    ''' then do nothing until RefreshTally runs again.
    ''' </summary>
    Private Sub ResetTallyGrid()
        Me.LabelHeader1.Text = ""
        Me.LabelOne.Text = ""
        Me.LabelTwo.Text = ""
        Me.FooterLabel.Text = ""

        Dim rowNo As Integer          'レコード番号
        Dim rowIndex As Integer
        Dim colNo As Integer          '列番号

        Dim rowHeight As Integer = 19

        Me.DetailGrid.Visible = False

        Me.DetailGrid.RowCount = 1

        Me.DetailGrid.ColumnHeadersHeight = 30


        For rowNo = 1 To Me.DetailGrid.RowCount

            rowIndex = rowNo - 1
            Me.DetailGrid.Rows(rowIndex).Height = rowHeight

            For colNo = 0 To 2
                Me.DetailGrid(colNo, rowIndex).Value() = ""
            Next
        Next

        Me.DetailGrid.ClearSelection()
        Me.DetailGrid.Visible = True

        TallyRows = Nothing
        Count05 = 0
    End Sub

    ''' <summary>
    ''' Builds TallyRows from StockItems 1.._endIndex whose composed key equals the ItemKey of
    ''' PlanHeaders(Mode01). Items with the same length are merged into one row with their counts
    ''' and weights summed.
    ''' </summary>
    Private Sub RefreshTally()

        Mode01 = Mode01  '台帳の作成Sub

        Path13 = Trim(PlanHeaders(Mode01).Title)
        Path14 = Path13

        Dim matchCount As Integer
        Dim pieceCount As Integer
        Dim unitWeight As Single
        Dim length As Single
        Dim itemName As String
        Dim weight As Integer
        Dim matchIndex As Integer
        Dim matchResult As String
        Dim itemKey As String
        Dim codeText As String
        Dim groupKey As String
        Dim targetKey As String
        Dim sizeText As String
        Dim codeArg As String
        Dim itemCode As String
        Dim formatSource As String
        Dim formatResult As String
        Dim stockNo As Integer
        Dim rowNo As Integer
        Dim tallyNo As Integer

        ' The title is reformatted only when PathPart06 is "----". With the blank marker or any
        ' other value, Path14 stays equal to Path13.
        If PathPart06 = "空白" Then
            Path14 = Path14
        ElseIf PathPart06 = "----" Then
            formatSource = Path14
            formatResult = ""
            Call RegistrationModule.FormatFirstSpacedWord(formatSource, formatResult)
            Path14 = formatResult
        End If

        groupKey = Trim(PlanHeaders(Mode01).GroupKey)
        targetKey = Trim(PlanHeaders(Mode01).ItemKey)

        LabelHeader1.Text = Path13

        sizeText = ""        '組にした比較データ
        matchResult = ""
        matchCount = 0

        Count05 = 0             '登録件数

        ' Up to 1000 distinct lengths fit. The array is trimmed to Count05 after the loop.
        ReDim TallyRows(1000)

        Padding10 = 0

        For stockNo = 1 To _endIndex

            itemCode = Trim(StockItems(stockNo).SizeText)           ' 表２対象品の商品コード
            length = Trim(StockItems(stockNo).Length)
            pieceCount = StockItems(stockNo).Quantity
            weight = StockItems(stockNo).Weight
            unitWeight = StockItems(stockNo).UnitWeight
            itemName = Trim(StockItems(stockNo).Material)           ' 品名

            itemKey = ""
            codeText = ""

            Call RowPrinter.RegisterCodes(itemCode, itemName)

            codeText = itemCode

            codeArg = itemCode
            Call My.Forms.MainForm.FormatDimensionKey(codeArg, sizeText)

            ' Text07 sets the order in which Label01, Label02 and sizeText are joined with "x". If
            ' Text07 matches none of the three forms, itemKey stays empty and matches only an
            ' empty target key.
            If Text07 = "部材・ｻｲｽﾞ・材質" Then
                itemKey = Label01 + "x" + sizeText + "x" + Label02
            ElseIf Text07 = "材質・部材・ｻｲｽﾞ" Then
                itemKey = Label02 + "x" + Label01 + "x" + sizeText
            ElseIf Text07 = "部材・材質・ｻｲｽﾞ" Then
                itemKey = Label01 + "x" + Label02 + "x" + sizeText
            End If


            If itemKey = targetKey Then

                matchCount = matchCount + 1

                ' The first match always opens row 1 and sets Padding10 from that item's unit
                ' weight. Later matches add to the row with the same length (the last equal row if
                ' several exist) or append a new one. For example, lengths 6000, 6000, 5500 with
                ' counts 2, 3, 1 give rows 6000:5 and 5500:1.
                Select Case matchCount

                    Case 1

                        Count05 = Count05 + 1

                        TallyRows(Count05).Length = length
                        TallyRows(Count05).Count = pieceCount
                        TallyRows(Count05).Weight = weight
                        Padding10 = unitWeight

                    Case Else

                        matchResult = "不一致"
                        For rowNo = 1 To Count05
                            If length = TallyRows(rowNo).Length Then
                                matchIndex = rowNo
                                matchResult = "一致"
                            End If
                        Next

                        Select Case matchResult
                            Case "一致"
                                TallyRows(matchIndex).Count = TallyRows(matchIndex).Count + pieceCount
                                TallyRows(matchIndex).Weight = TallyRows(matchIndex).Weight + weight

                            Case "不一致"

                                Count05 = Count05 + 1
                                TallyRows(Count05).Length = length
                                TallyRows(Count05).Count = pieceCount
                                TallyRows(Count05).Weight = weight

                        End Select

                End Select

            End If

        Next stockNo


        ' With no matches, Count05 is 0 and only the unused index 0 remains.
        ReDim Preserve TallyRows(Count05)

        ' Sorting runs before the stock grid is refreshed.
        Call SortStockByLength()
        Call RefreshStockGrid()

        LabelOne.Text = Padding10

        ' Padding11 becomes the summed weight of all tally rows.
        Padding11 = 0            ' 品名毎の重量を集計する

        For tallyNo = 1 To Count05
            Padding11 = Padding11 + TallyRows(tallyNo).Weight
        Next

        LabelTwo.Text = Padding11

        ' These writes replace the product count and weight that LoadInputFile put in the same
        ' labels. The count shown is Stage, not a tally value.
        My.Forms.MaterialPlanForm.ProductCountValue.Text = Stage.ToString("####") + " 本"
        My.Forms.MaterialPlanForm.ProductWeightValue.Text = Padding11.ToString("###,###") + " kg"
    End Sub

End Class
