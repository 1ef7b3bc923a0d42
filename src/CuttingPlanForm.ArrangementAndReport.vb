' Writes the displayed cutting report to a text file and records it as the newest candidate, and
' holds the routines that pack pieces into one stock length, rate yields, group equal pieces into
' a combination string and sort items and plans by yield. RunArrangement runs RunNesting once for
' each of AppState.Count03 yield standards, weighs what stays uncut, sorts the plans by total
' yield, lists them, and nests once more with the best plan's standard. All state passes through
' AppState and the 1-based CuttingData arrays. CalculateYield fills _amounts and _segmentCount,
' which GroupDistinctValues reads to fill PrintedRows, which BuildCombinationText then reads, so
' those three must run in that order.
Imports System.IO

Partial Public Class CuttingPlanForm
    Inherits System.Windows.Forms.Form

    '****************************************************
    '*      表示中の取合表を現場の名前をつけて保存する
    '****************************************************
    Private Sub ExportCutReport()
        Dim intFFN As Integer
        Dim baseValue As Single
        Dim lng As Integer
        Dim tot As Single
        Dim usedLen As Single
        Dim material As String
        Dim koti As String
        Dim sub1_Renamed As String
        Dim gen As String
        Dim sta As String
        Dim doen As String
        Dim yieldText As String
        Dim yieldBaseText As String
        Dim cutText As String
        Dim countText As String
        Dim padText As String
        Dim km1 As String
        Dim lineText As String
        Dim filename As String
        Dim lenVal As Single
        Dim i As Integer
        Dim j As Integer

        ' For example, Text02 "ABC" and Mode01 3 give "ABC.J03". PadLeft only pads, so 12 stays
        ' ".J12". The full path goes into Option06 under the folder in Text01.
        filename = AppState.Text02 & ".J" & AppState.Mode01.ToString.PadLeft(2, "0"c)
        AppState.Option06 = AppState.Text01 & "\" & filename

        ' Any earlier report for the same site number is removed, so the file holds only what this
        ' run writes.
        If My.Computer.FileSystem.FileExists(AppState.Option06) Then
            My.Computer.FileSystem.DeleteFile(AppState.Option06)
        End If

        sub1_Renamed = "--------------------"
        ' FreeFile returns a file number not yet in use. The FileClose further down releases it.
        intFFN = FreeFile()
        FileOpen(intFFN, AppState.Option06, OpenMode.Output)
        sta = CuttingData.SiteRecords(AppState.Mode01).Title
        gen = CuttingData.SiteRecords(AppState.Mode01).SiteName
        lng = CuttingData.SiteRecords(AppState.Mode01).StockLength
        tot = CuttingData.SiteRecords(AppState.Mode01).TotalLength
        usedLen = CuttingData.SiteRecords(AppState.Mode01).UsedLength
        material = CuttingData.SiteRecords(AppState.Mode01).Material
        koti = CuttingData.SiteRecords(AppState.Mode01).Shape
        doen = CuttingData.SiteRecords(AppState.Mode01).Remarks

        ' The header order is title, stock length, total length, used length, material and shape,
        ' then the separator line.
        PrintLine(intFFN, sta)
        PrintLine(intFFN, lng)
        PrintLine(intFFN, tot)
        PrintLine(intFFN, usedLen)
        PrintLine(intFFN, material)
        PrintLine(intFFN, koti)
        PrintLine(intFFN, sub1_Renamed)

        ' The item count is written before the items so a reader knows how many lines follow. Each
        ' line is the length with one decimal, right-aligned to 7 characters, then a comma and the
        ' quantity. For example, 1234.5 with 3 gives " 1234.5,3".
        PrintLine(intFFN, AppState.Count06)

        For i = 1 To AppState.Count06
            lenVal = CuttingData.InputItems(i).Length
            j = CuttingData.InputItems(i).Quantity
            lineText = lenVal.ToString("F1").PadLeft(7, " "c)
            lineText = lineText & "," & j.ToString()
            PrintLine(intFFN, lineText)
        Next
        PrintLine(intFFN, sub1_Renamed)
        ' SortRecordsByFrm runs before SortedCount and SortedItems are read, so this section uses
        ' the list as it stands after that call.
        RegistrationModule.SortRecordsByFrm()
        PrintLine(intFFN, CuttingData.SortedCount)
        For i = 1 To CuttingData.SortedCount
            lenVal = CuttingData.SortedItems(i).Length
            j = CuttingData.SortedItems(i).Quantity
            lineText = lenVal.ToString("F1").PadLeft(7, " "c)
            lineText = lineText & "," & j.ToString()
            PrintLine(intFFN, lineText)
        Next
        PrintLine(intFFN, _leftover)
        PrintLine(intFFN, sub1_Renamed)

        ' Both yields use one decimal, right-aligned to 6 characters. For example, 87.3 becomes "
        ' 87.3".
        yieldText = AppState.Padding20.ToString("F1").PadLeft(6, " "c)
        yieldBaseText = AppState.Padding21.ToString("F1").PadLeft(6, " "c)
        PrintLine(intFFN, yieldText)
        PrintLine(intFFN, yieldBaseText)
        PrintLine(intFFN, sub1_Renamed)

        ' Padding17 and Count01 are written with one decimal padded to 4 characters. For example,
        ' 5 becomes " 5.0".
        cutText = AppState.Padding17.ToString("F1").PadLeft(4, " "c)
        PrintLine(intFFN, cutText)
        countText = AppState.Count01.ToString("F1").PadLeft(4, " "c)
        PrintLine(intFFN, countText)
        padText = AppState.Count02.ToString("F1").PadLeft(5, " "c)
        PrintLine(intFFN, AppState.Count02)
        km1 = AppState.Padding18.ToString("F2").PadLeft(4, " "c)
        PrintLine(intFFN, AppState.Padding18)
        PrintLine(intFFN, AppState.Padding19)
        PrintLine(intFFN, AppState.Count04)
        PrintLine(intFFN, AppState.Path09)
        ' 88.8 is written unless Path09 is "おまかせ取合い". In that mode the value comes from Padding22,
        ' which RunArrangement sets to the best plan's yield standard.
        baseValue = 88.8
        Select Case AppState.Path09
            Case "一般取合い"
            Case "おまかせ取合い"
                baseValue = AppState.Padding22
        End Select
        PrintLine(intFFN, baseValue)
        PrintLine(intFFN, AppState.Path11)
        FileClose(intFFN)

        ''載っている、YR5などは、ここでは対応せず、一覧リストなどの検索時に表示処理として対応する
        Dim fd As FileInfo
        ' The FileInfo is read after FileClose, so LastWriteTime gives the time of this write.
        ' That time is stored as SavedAt.
        fd = New FileInfo(AppState.Option06)

        ' Summaries is resized to the plan entry's candidate count with the earlier entries kept.
        ' Every star is cleared, and then the last slot gets ☆, so only the newest entry carries
        ' it.
        CuttingData.CurrentCandidateCount = CuttingData.PlanEntries(AppState.Mode01).CandidateCount
        Dim candNumX As Integer
        candNumX = CuttingData.CurrentCandidateCount
        ReDim Preserve CuttingData.Summaries(candNumX)

        For i = 1 To candNumX
            '初期化
            CuttingData.Summaries(i).Star = "  "
        Next i

        CuttingData.Summaries(candNumX).EntryName = filename
        CuttingData.Summaries(candNumX).Mark = "○"
        CuttingData.Summaries(candNumX).Star = "☆"
        CuttingData.Summaries(candNumX).YieldRate = AppState.Padding20
        CuttingData.Summaries(candNumX).YieldBase = AppState.Padding21
        CuttingData.Summaries(candNumX).SavedAt = fd.LastWriteTime.ToString

        ' LoadRecordGrid rebuilds the grid. Column 5 is therefore copied row by row beforehand and
        ' put back by the same row index afterwards.
        Dim Worig() As String
        ReDim Worig(CuttingData.GridRowCount)
        For j = 1 To CuttingData.GridRowCount
            Worig(j) = MainGrid.Item(5, j - 1).Value
        Next
        ' RowCount is a Short, so CShort throws for a count above 32767.
        AppState.Count08 = candNumX  '書き込まれた行数に当たる
        CuttingData.PlanEntries(AppState.Mode01).RowCount = CShort(AppState.Count08)

        Dim workNam As String
        ' The summary file is written only after Summaries holds the new entry, so the file
        ' includes this report.
        workNam = AppState.ExportFolder & "\" & CuttingData.PlanEntries(AppState.Mode01).FileName
        WriteSummaryFile(workNam)

        LoadRecordGrid()
        For j = 1 To CuttingData.GridRowCount
            MainGrid.Item(5, j - 1).Value = Worig(j)
        Next
        Worig = Nothing
    End Sub

    ''' <summary>
    ''' Collapses _amounts(1.._segmentCount) into PrintedRows as distinct lengths with their counts,
    ''' in order of first appearance. For example, 300, 300, 250, 300 gives (300, 3) and (250, 1),
    ''' with groupCount 2. PrintedRows is first sized for the worst case of one group per piece and
    ''' trimmed to groupCount at the end.
    ''' </summary>
    Private Sub GroupDistinctValues(ByRef groupCount As Object)

        '****************************************************
        '*              一致している組を探す
        '****************************************************

        Dim matchIndex As Integer
        Dim matchState As String
        Dim existing As Single
        Dim amount As Single
        Dim idx As Integer
        Dim k As Object
        Dim position As Integer

        ReDim CuttingData.PrintedRows(_segmentCount)
        groupCount = 0

        For idx = 1 To _segmentCount
            amount = _amounts(idx)
            position = idx

            ' The first piece always opens a group because none exist yet. Every later piece
            ' searches the groups already built.
            Select Case position
                Case 1
                    groupCount = groupCount + 1
                    CuttingData.PrintedRows(groupCount).PieceLength = amount
                    CuttingData.PrintedRows(groupCount).PieceCount = 1
                Case Else
                    matchState = "不一致"
                    ' The search stops at the earliest group whose length is exactly equal as a
                    ' Single. A length differing in the last bit opens a new group.
                    For k = 1 To groupCount  'mamae no kumiawase wo tanasi
                        existing = CuttingData.PrintedRows(k).PieceLength

                        If amount = existing Then  'iti syouti
                            matchIndex = k
                            matchState = "一致"
                            Exit For
                        End If
                    Next k

                    Select Case matchState
                        Case "一致"
                            CuttingData.PrintedRows(matchIndex).PieceCount = CuttingData.PrintedRows(matchIndex).PieceCount + 1
                        Case "不一致"  'usiro ni tuika
                            groupCount = groupCount + 1
                            CuttingData.PrintedRows(groupCount).PieceLength = amount
                            CuttingData.PrintedRows(groupCount).PieceCount = 1
                    End Select
            End Select
        Next idx

        ReDim Preserve CuttingData.PrintedRows(groupCount)
    End Sub

    ''' <summary>
    ''' Joins PrintedRows(1..groupCount) with "+". A group of one shows its bare length, and a
    ''' larger group shows "(length x count)". For example, the groups (300, 3) and (250, 1) give
    ''' "(300x3)+250". A groupCount of 0 leaves the result empty.
    ''' </summary>
    Public Sub BuildCombinationText(ByVal source As Object, ByRef result As Object, ByRef groupCount As Object)
        Dim countText As String
        Dim lengthText As String
        Dim part As String
        Dim k As Object
        Dim sepText As String
        result = ""
        part = ""
        For k = 1 To groupCount
            sepText = ""
            Select Case CuttingData.PrintedRows(k).PieceCount
                Case 1
                    lengthText = CuttingData.PrintedRows(k).PieceLength.ToString
                    part = lengthText
                Case Is >= 2
                    lengthText = CuttingData.PrintedRows(k).PieceLength.ToString
                    countText = CuttingData.PrintedRows(k).PieceCount.ToString
                    part = "(" & lengthText & "x" & countText & ")"
            End Select

            result = result & part
            If k < groupCount Then
                result = result & "+"
            End If
        Next k
        result = result

    End Sub

    ''' <summary>
    ''' Packs pieces into one stock by taking parts 1 to Count05 in order. Each part is taken as
    ''' many times as its StockParts count allows, while the room left minus the WorkParts length
    ''' minus Padding17 stays at 0 or more. Each piece taken lowers the StockParts count, and that
    ''' lowered count stays for later calls. For example, take stock 6000, Count01 and Count02 both
    ''' 0, Padding17 5, and a part of 2000 with count 5. The room goes 6000 → 3995 → 1990, and a
    ''' third piece would reach -15. Two pieces are taken, the yield is 66.7 and the remainder is
    ''' 2000.
    ''' </summary>
    Private Sub CalculateYield(ByVal stockLength As Object, ByRef yieldPct As Object, ByRef usedTotal As Object, ByRef remainder As Object)
        Dim idx As Integer
        Dim used As Single
        Dim stock As Integer
        Dim remain As Single
        Dim after As Single
        Dim lengthValue As Single
        Dim piece As Single
        Dim k As Integer

        ' _amounts has room for 200 pieces, so that is the most one stock can record.
        ReDim _amounts(200)
        lengthValue = CSng(stockLength)

        idx = 0
        ' The usable length is the stock length plus Count01 minus Count02. Padding17 is charged
        ' once for every piece taken.
        remain = lengthValue + AppState.Count01 - AppState.Count02
        used = 0
        _segmentCount = 0
        yieldPct = 0
        Do
            idx = idx + 1
            Do
                stock = CuttingData.StockParts(idx).StockCount
                piece = CuttingData.WorkParts(idx).PieceLength
                after = remain - piece - AppState.Padding17
                If stock >= 1 And after >= 0.0! Then
                    CuttingData.StockParts(idx).StockCount = CuttingData.StockParts(idx).StockCount - 1
                    remain = remain - piece - AppState.Padding17
                    used = used + piece
                    _segmentCount = _segmentCount + 1
                    _amounts(_segmentCount) = piece
                Else

                    Exit Do
                End If
                Application.DoEvents()
            Loop
            ' The part index is checked only after a part has been tried, so the last part
            ' processed is part Count05.
            If idx = AppState.Count05 Then
                Exit Do
            End If
            Application.DoEvents()
        Loop
        ReDim Preserve _amounts(_segmentCount)
        usedTotal = 0

        For k = 1 To _segmentCount
            usedTotal = usedTotal + _amounts(k)
        Next k
        ' The remainder is measured from stockLength, not from the adjusted usable length, and
        ' usedTotal adds the same pieces as used.
        remainder = stockLength - usedTotal
        yieldPct = used / lengthValue * 100.0!
        ' The yield is rounded half up to one decimal. For example, 66.666 → Int(667.16) / 10 =
        ' 66.7.
        yieldPct = Int(yieldPct * 10 + 0.5) / 10
    End Sub

    ''' <summary>
    ''' Rates each summary item by treating its length as the room to fill and packing the work
    ''' parts greedily into it. WorkParts is recopied from StockParts for every item, so one item's
    ''' packing never uses up stock for the next. At the end SummaryItems is sorted by this yield,
    ''' highest first.
    ''' </summary>
    Private Sub CalculateItemYields(ByVal source As Object)
        Dim taken As Integer
        Dim partIndex As Integer
        Dim firstLength As Single
        Dim takeState As String
        Dim usedTotal As Single
        Dim pieces As Integer
        Dim possible As String
        Dim yieldPct As Single
        Dim stock As Integer
        Dim remain As Single
        Dim after As Single
        Dim itemLength As Single
        Dim pieceLength As Single
        Dim item As Integer
        Dim j As Integer
        Dim m As Integer

        ReDim CuttingData.WorkParts(AppState.Count05)
        For item = 1 To AppState.Count06
            For j = 1 To AppState.Count05
                CuttingData.WorkParts(j) = CuttingData.StockParts(j)
            Next j
            itemLength = CuttingData.SummaryItems(item).Length
            '可能チェック
            possible = "可能"
            For m = 1 To AppState.Count06
                If itemLength = CuttingData.CheckItems(m).Length Then
                    If CuttingData.CheckItems(m).Available = 0 Then
                        possible = "不可能"
                    End If
                End If
            Next m
            '可能チェック終り
            partIndex = 0
            remain = itemLength + AppState.Count01 - AppState.Count02
            usedTotal = 0
            pieces = 0
            takeState = "取れた"
            ' taken starts at 1 and rises with each piece, so taken = 1 means nothing has been
            ' packed yet for this item.
            taken = 1
            Do
                ' For an impossible item usedTotal is forced to 100, so its yield becomes 100 /
                ' itemLength * 100. For example, a length of 6000 gives 1.7, which sorts it toward
                ' the bottom.
                If possible = "不可能" Then
                    usedTotal = 100.0!
                    Exit Do
                End If
                partIndex = partIndex + 1

                Do
                    stock = CuttingData.WorkParts(partIndex).StockCount
                    pieceLength = CuttingData.WorkParts(partIndex).PieceLength
                    after = remain - pieceLength - AppState.Padding17

                    If stock >= 1 And after >= 0.0! Then
                        taken = taken + 1
                        CuttingData.WorkParts(partIndex).StockCount = CuttingData.WorkParts(partIndex).StockCount - 1
                        remain = remain - pieceLength - AppState.Padding17
                        usedTotal = usedTotal + pieceLength
                        pieces = pieces + 1

                    Else
                        ' "取れなかった" is set only when a part with stock does not fit before any
                        ' piece has been taken. Once something is packed, a misfit just moves on
                        ' to the next part.
                        If stock >= 1 And after < 0.0! And taken = 1 Then
                            takeState = "取れなかった"
                        End If

                        Exit Do
                    End If
                    Application.DoEvents()

                Loop
                If partIndex = AppState.Count05 Then
                    Exit Do
                End If
                ' This is checked after the last-part exit, so a misfit on part Count05 keeps the
                ' usedTotal already computed.
                If takeState = "取れなかった" Then
                    usedTotal = 100.0!
                    Exit Do
                End If
                Application.DoEvents()

            Loop
            yieldPct = usedTotal / itemLength * 100.0!
            yieldPct = Int((yieldPct * 10 + 0.5)) / 10

            CuttingData.SummaryItems(item).Yield = yieldPct

        Next item
        SortItemsByYield()
        firstLength = CuttingData.SummaryItems(1).Length

    End Sub

    ''' <summary>
    ''' Sorts SummaryItems(1..Count06) by Yield, highest first, using a gap that starts at half the
    ''' count and halves each round. Within one gap, passes repeat until a pass makes no swap. For
    ''' example, 50, 80, 70 with gap 1 becomes 80, 50, 70 and then 80, 70, 50, and the next pass
    ''' swaps nothing. SwapItem(1) holds the entry being moved.
    ''' </summary>
    Private Sub SortItemsByYield()
        Dim total As Single
        Dim limit As Single
        Dim n As Single
        Dim gap As Single
        Dim i As Single
        Dim lastSwap As Single

        ReDim CuttingData.SwapItem(1)
        i = 1
        total = AppState.Count06
        n = total
        gap = n \ 2
        Do While gap > 0.0!
            limit = n - gap
            Do
                lastSwap = 0
                For i = 1 To limit

                    If CuttingData.SummaryItems(i).Yield < CuttingData.SummaryItems(i + gap).Yield Then
                        CuttingData.SwapItem(1) = CuttingData.SummaryItems(i)
                        CuttingData.SummaryItems(i) = CuttingData.SummaryItems(i + gap)
                        CuttingData.SummaryItems(i + gap) = CuttingData.SwapItem(1)
                        lastSwap = i
                    End If

                Next i
                limit = lastSwap - gap
            Loop Until lastSwap = 0
            gap = gap \ 2
        Loop
    End Sub

    ''' <summary>
    ''' Clears the earlier results, runs RunArrangement, and shows the time taken in
    ''' TextBoxFileName. For example, 1.234 seconds shows as "1.23 秒". Path11 is set first because
    ''' ExportCutReport writes it as the report's last line.
    ''' </summary>
    Private Sub OnAutoArrangeClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SyncButton.Click
        My.Forms.ResultListForm.ResultList.Items.Clear()
        TextBoxFileName.Text = ""
        Dim elapsed As New TimeSpan
        Dim startTime As DateTime = DateTime.Now

        AppState.Path11 = "材料計画画面よりのおまかせ自動取合い"
        RunArrangement()
        _statusText = "表示中"
        '材料代計算時間の表示
        elapsed = DateTime.Now - startTime
        TextBoxFileName.Text = elapsed.TotalSeconds.ToString("0.00 秒")

    End Sub

    Public Sub RunArrangement()
        Dim yieldStd As Single
        Dim stepVal As Single
        Dim cutAllowance As Single
        Dim savedStd As Single
        Dim savedWeight As Single
        Dim progressCtl As Object = LoadProgressBar
        Dim msgCtl As Object = MessageLabel
        Dim rowText As String
        Dim planCount As Integer
        Dim status As String
        Dim planIndex As Integer
        Dim itemIndex As Integer
        Dim weight As Single
        Dim pieceLength As Single
        Dim qty As Integer
        Dim ija As Integer
        Dim ijb As Decimal
        Dim ijc As String
        Dim ijd As Integer, ije As String
        Dim ijf As Decimal, ijg As String
        Dim ijh As Decimal

        ' The progress bar and message label come from this form or from CuttingForm, depending on
        ' Path06. Any other value keeps the controls assigned in the declarations.
        Select Case AppState.Path06
            Case "Form10"
                progressCtl = LoadProgressBar
                msgCtl = MessageLabel
            Case "複合取合"
                progressCtl = My.Forms.CuttingForm.LoadProgress
                msgCtl = My.Forms.CuttingForm.DueLabel
        End Select

        status = ""
        ' "実施不可能" leaves before any state changes, and also clears the grid selection when Count05
        ' is 0. Any other status, including an empty one, carries on.
        ValidateSelection(status)
        Select Case status
            Case "実施可能"

            Case "実施不可能"
                If AppState.Count05 = 0 Then
                    MainGrid.ClearSelection()
                End If
                ScanButton.Focus()
                Exit Sub
        End Select

        My.Forms.MaterialPlanForm.ResetGrid()

        My.Forms.MaterialPlanForm.DetailList.Items.Clear()

        ' Padding18 and UnitWeight are overwritten for every plan. They, and Padding17, are saved
        ' here and put back at the end of the routine.
        savedStd = AppState.Padding18
        cutAllowance = AppState.Padding17
        yieldStd = -0.1!
        AppState.Path08 = "おまかせ取合い"
        AppState.Path09 = "おまかせ取合い"
        ReDim CuttingData.Plans(AppState.Count03)
        savedWeight = CuttingData.UnitWeight
        msgCtl.Text = ""
        msgCtl.Visible = True
        progressCtl.Visible = True
        progressCtl.Minimum = 1

        progressCtl.Maximum = AppState.Count03

        progressCtl.Step = 1 / AppState.Count03

        ' Plan 1 uses a standard of 0, and each later plan adds Padding19 to a running value
        ' rounded to two decimals. For example, with Padding19 at 0.5 the standards are 0, 0.5,
        ' 1.0 and so on.
        For planIndex = 1 To AppState.Count03
            progressCtl.Value = planIndex
            AppState.Flag03 = 0
            If planIndex = 1 Then
                stepVal = 0.0!
            Else
                stepVal = stepVal + AppState.Padding19
            End If
            yieldStd = Int((stepVal * 100 + 0.5)) / 100

            AppState.Padding18 = yieldStd
            CuttingData.Plans(planIndex).YieldStandard = AppState.Padding18
            CuttingData.Plans(planIndex).CutAllowance = AppState.Padding17
            ' RunNesting runs with the Padding18 just set. After it, every CheckItems entry with
            ' Remaining of 1 or more is weighed: its length is rounded to 0.1, Padding10 is used
            ' as the unit weight, and WeightCalculator works out the total. These totals add up in
            ' Flag03, which was reset to 0 for this plan.
            RunNesting()
            For itemIndex = 1 To AppState.Count06
                If CuttingData.CheckItems(itemIndex).Remaining >= 1 Then
                    pieceLength = CuttingData.CheckItems(itemIndex).Length
                    qty = CuttingData.CheckItems(itemIndex).Remaining

                    CuttingData.CalcLength = (Int((pieceLength * 10 + 0.5)) / 10)
                    CuttingData.UnitWeight = AppState.Padding10
                    WeightCalculator.ApplyRoundingMode()
                    weight = CuttingData.CalcWeight

                    CuttingData.CalcCount = CShort(qty)
                    WeightCalculator.ComputeTotal()
                    AppState.Flag03 = AppState.Flag03 + CuttingData.CalcTotal
                End If
            Next itemIndex

            ' The plan's total yield is Padding11 as a percentage of the weight left in Flag03.
            AppState.Padding20 = AppState.Padding11 / AppState.Flag03 * 100.0!

            CuttingData.Plans(planIndex).TotalYield = AppState.Padding20
            Application.DoEvents()
        Next planIndex

        progressCtl.Visible = False
        planCount = AppState.Count03
        ' After sorting, Plans(1) holds the highest total yield, and everything below relies on
        ' that.
        SortPlansByYield(planCount)

        rowText = "No,  総合歩留  歩留基準  切断代"
        My.Forms.ResultListForm.ResultList.Items.Clear()
        My.Forms.ResultListForm.ResultList.Items.Add(rowText)
        My.Forms.ResultListForm.ResultList.Items.Add(" ")
        ' Each row shows the plan number padded to three digits, then total yield, standard and
        ' cut allowance. Each is rounded to one decimal, and ".0" is added when a value has no
        ' decimal point. For example, "001    85.3      1.5      3.0".
        For ija = 1 To AppState.Count03

            ijh = Int(CuttingData.Plans(ija).YieldStandard * 10 + 0.5) / 10
            ijg = ijh.ToString
            ijd = ijg.IndexOf(".")
            If ijd = -1 Then
                ijg = ijg & ".0"
            End If

            ijf = Int(CuttingData.Plans(ija).TotalYield * 10 + 0.5) / 10
            ije = ijf.ToString
            ijd = ije.IndexOf(".")
            If ijd = -1 Then
                ije = ije & ".0"
            End If

            ijb = Int(CuttingData.Plans(ija).CutAllowance * 10 + 0.5) / 10
            ijc = ijb.ToString
            ijd = ijc.IndexOf(".")
            If ijd = -1 Then
                ijc = ijc & ".0"
            End If

            rowText = ija.ToString.PadLeft(3, "0"c) & "    " & ije & "      "
            rowText = rowText & ijg & "      " & ijc
            My.Forms.ResultListForm.ResultList.Items.Add(rowText)
        Next ija

        '一般取り合い結果での収束
        AppState.Padding18 = CuttingData.Plans(1).YieldStandard
        ' Padding22 keeps the best standard after Padding18 is restored at the end. Path09 stays
        ' "おまかせ取合い", so ExportCutReport writes Padding22.
        AppState.Padding22 = CuttingData.Plans(1).YieldStandard

        msgCtl.Text = ""
        msgCtl.Visible = False
        progressCtl.Visible = False

        ' Path08 switches to "一般取合い" before the final RunNesting, so the result left on screen is
        ' the nesting of the best plan's standard.
        AppState.Path08 = "一般取合い"

        RunNesting()

        msgCtl.Text = CuttingData.Plans(1).YieldStandard
        msgCtl.Visible = True

        ImportButton.Visible = True

        AppState.Padding17 = cutAllowance
        AppState.Padding18 = savedStd
        CuttingData.UnitWeight = savedWeight

    End Sub

    ''' <summary>
    ''' Uses the same gap sort as SortItemsByYield on Plans(1..count) by TotalYield, highest first,
    ''' with SwapPlan(1) as the holding slot.
    ''' </summary>
    Private Sub SortPlansByYield(ByVal count As Object)
        Dim total As Single
        Dim limit As Single
        Dim n As Single
        Dim gap As Single
        Dim i As Single
        Dim lastSwap As Single

        ReDim CuttingData.SwapPlan(1)
        i = 1
        total = count
        n = total

        gap = n \ 2
        Do While gap > 0.0!
            limit = n - gap
            Do
                lastSwap = 0
                For i = 1 To limit

                    If CuttingData.Plans(i).TotalYield < CuttingData.Plans(i + gap).TotalYield Then
                        CuttingData.SwapPlan(1) = CuttingData.Plans(i)
                        CuttingData.Plans(i) = CuttingData.Plans(i + gap)
                        CuttingData.Plans(i + gap) = CuttingData.SwapPlan(1)
                        lastSwap = i
                    End If

                Next i
                limit = lastSwap - gap
            Loop Until lastSwap = 0
            gap = gap \ 2
        Loop
    End Sub

    ''' <summary>
    ''' Works like OnAutoArrangeClick but runs RunCombinedCutting with its own Path11 label. It
    ''' resets PlanGroups to a two-slot array once the run finishes.
    ''' </summary>
    Private Sub OnSingleTenArrangeClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        My.Forms.ResultListForm.ResultList.Items.Clear()
        TextBoxFileName.Text = ""
        Dim elapsed As New TimeSpan
        Dim startTime As DateTime = DateTime.Now

        AppState.Path11 = "材料計画画面よりの『単mと10/12m』自動取合い"
        RunCombinedCutting()
        _statusText = "表示中"
        ReDim CuttingData.PlanGroups(1)
        elapsed = DateTime.Now - startTime
        TextBoxFileName.Text = elapsed.TotalSeconds.ToString("0.00 秒")

    End Sub

End Class
