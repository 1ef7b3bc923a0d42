' Turns the loaded cutting plan into the material detail form and merges duplicate plan lines,
' working on the shared CuttingData arrays. LoadDataFiles fills Lines and LinkRecords from the
' ".I" and ".M" random-access files, and SaveDataFiles writes them back. Each line's
' FirstRow..LastRow range points into LinkRecords. RebuildItemGroups collapses lines with the same
' grouping key and repacks both arrays so these ranges stay contiguous. FillDetailGrid reads the
' current arrays to fill MaterialGrid, totals the material lengths into CutItems, and computes the
' yield percentages. FormatOneDecimal is the shared fixed-width number formatter.
Partial Public Class CuttingPlanForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In RebuildItemGroups, this value decides whether a line with ZeroPoint 0 gets "Z" or "A" in
    ''' its grouping key; any other value leaves the previous line's mark in place.
    ''' </summary>
    Private _printTitle As String

    Private Sub FillDetailGrid()

        ' The title shows the current code followed by its text in parentheses, so the form can be
        ' told apart per code.
        My.Forms.MaterialPlanForm.Text = "材料計画・詳細確認ﾌｫｰﾑ" & "     　　　　  " & Me._currentCode & " ( " & Me._codeText & " )"

        Dim rowHeight As Integer = 19
        Dim gridHeight As Integer = My.Forms.MaterialPlanForm.MaterialGrid.Height

        Dim rowIndex As Integer

        ' The grid stays hidden while every cell is rewritten and is shown again only after
        ' scrolling and styling, so the user never sees a half-filled grid.
        My.Forms.MaterialPlanForm.MaterialGrid.Visible = False
        ' There is one grid row per plan line. Grid row r holds line r+1, because Lines is 1-based
        ' and the grid is 0-based.
        My.Forms.MaterialPlanForm.MaterialGrid.RowCount = CuttingData.LastLineIndex
        For lineNo As Integer = 1 To My.Forms.MaterialPlanForm.MaterialGrid.RowCount
            rowIndex = lineNo - 1
            My.Forms.MaterialPlanForm.MaterialGrid.Rows(rowIndex).Height = rowHeight
            ' All twelve columns (0 to 11) are blanked first, because columns 7, 8, 10 and 11 are
            ' written only for some values and would otherwise keep stale text.
            For columnIndex As Integer = 0 To 11
                My.Forms.MaterialPlanForm.MaterialGrid.Item(columnIndex, rowIndex).Value = ""
            Next
        Next

        ' This holds the pieces of one plan line at indexes 1 to 100 and is refilled for each line
        ' before BuildCombinationText is called.
        ReDim CuttingData.PrintedRows(100)

        Dim combinationText As String = ""
        Dim formattedText As String = ""

        ' Holds one distinct material length per plan line; slot 0 is unused.
        ReDim CuttingData.CutItems(CuttingData.LastLineIndex)

        ' WorkValue is restored to this value after the material list is built.
        Dim savedValue As Single = CuttingData.WorkValue

        Dim requiredLength As Single
        Dim materialLength As Single
        Dim quantity As Integer
        Dim width As Integer
        Dim ratio As Single
        Dim percentText As String
        Dim remainder As Single
        Dim cutCount As Integer
        Dim status As String
        Dim methodText As String
        Dim firstRow As Integer
        Dim lastRow As Integer
        Dim pieceCount As Integer
        Dim rowsToPrint As Integer
        Dim subName As String
        Dim cellText As String
        Dim matchFlag As String
        Dim matchIndex As Integer
        Dim compareLength As Single
        Dim zeroPoint As Short
        Dim markFlag As Short
        Dim factor As Single
        Dim lengthArg As Single
        Dim countArg As Integer
        Dim weight As Single
        Dim lastWeight As Single

        For lineNo As Integer = 1 To CuttingData.LastLineIndex
            rowIndex = lineNo - 1
            My.Forms.MaterialPlanForm.MaterialGrid.Item(0, rowIndex).Value = lineNo

            requiredLength = CuttingData.Lines(lineNo).RequiredLength
            My.Forms.MaterialPlanForm.MaterialGrid.Item(1, rowIndex).Value = requiredLength.ToString("##,##0.0")

            materialLength = CuttingData.Lines(lineNo).MaterialLength
            My.Forms.MaterialPlanForm.MaterialGrid.Item(2, rowIndex).Value = materialLength.ToString("##,##0.0")

            quantity = CuttingData.Lines(lineNo).Quantity
            My.Forms.MaterialPlanForm.MaterialGrid.Item(3, rowIndex).Value = quantity.ToString("#,###")

            width = 4
            ' This is the used share of the bar as a percentage. For example, UsedLength 5400 on
            ' MaterialLength 6000 gives 90.
            ratio = CuttingData.Lines(lineNo).UsedLength / CuttingData.Lines(lineNo).MaterialLength * 100.0!
            Me.FormatOneDecimal(ratio, width, formattedText)

            percentText = formattedText

            ' The format "##.0" has optional leading digits, so 90 prints as "90.0%", 100 as
            ' "100.0%" and 0.5 as ".5%".
            My.Forms.MaterialPlanForm.MaterialGrid.Item(4, rowIndex).Value = ratio.ToString("##.0") & "%"


            ' This is the unused offcut of the bar, e.g. 6000 - 5400 = 600.0. The value from the
            ' last line is kept for the converted-yield weight below.
            remainder = CuttingData.Lines(lineNo).MaterialLength - CuttingData.Lines(lineNo).UsedLength
            My.Forms.MaterialPlanForm.MaterialGrid.Item(5, rowIndex).Value = remainder.ToString("##,##0.0")

            cutCount = CuttingData.Lines(lineNo).CutCount
            My.Forms.MaterialPlanForm.MaterialGrid.Item(6, rowIndex).Value = cutCount.ToString("###")

            status = Trim(CuttingData.Lines(lineNo).Status)
            ' A "New" status leaves column 7 blank and only "B" is displayed. Any other status
            ' reaches Stop, which halts in the debugger.
            Select Case status
                Case "New"
                Case "B"
                    My.Forms.MaterialPlanForm.MaterialGrid.Item(7, rowIndex).Value = status
                Case Else
                    Stop
            End Select


            methodText = Trim(CuttingData.Lines(lineNo).Mode)
            ' "自動" leaves column 8 blank, while "手動" and "混合" are shown. Any other mode reaches
            ' Stop.
            Select Case methodText
                Case "自動"
                Case "手動", "混合"
                    My.Forms.MaterialPlanForm.MaterialGrid.Item(8, rowIndex).Value = methodText
                Case Else
                    Stop
            End Select

            AppState.CurrentProjectName = AppState.CurrentProjectName

            firstRow = CuttingData.Lines(lineNo).FirstRow
            lastRow = CuttingData.Lines(lineNo).LastRow

            ' The line's pieces are copied from LinkRecords into PrintedRows slots 1..n, where n =
            ' LastRow - FirstRow + 1. BuildCombinationText is then given n, and its
            ' combinationText fills column 9.
            pieceCount = 0
            For partIndex As Integer = firstRow To lastRow
                pieceCount = pieceCount + 1
                CuttingData.PrintedRows(pieceCount).Length = CuttingData.LinkRecords(partIndex).PartLength
                CuttingData.PrintedRows(pieceCount).Count = CuttingData.LinkRecords(partIndex).PartCount
            Next
            rowsToPrint = pieceCount

            subName = "取り合い結果をForm11の表1に書くサブ"
            Me.BuildCombinationText(subName, combinationText, rowsToPrint)

            quantity = CuttingData.Lines(lineNo).Quantity.ToString
            ' The cell reads "{combination}x" followed by the line's quantity, for example
            ' "{...}x3" for a line cut three times.
            cellText = "{" & combinationText & "}x" & quantity
            My.Forms.MaterialPlanForm.MaterialGrid.Item(9, rowIndex).Value = cellText


            ' This aggregates bar counts by material length. Lengths are compared for exact Single
            ' equality. For example, lines of 6000x2, 5500x1 and 6000x3 give items 6000:5 and
            ' 5500:1, in first-seen order.
            Select Case lineNo
                Case 1
                    CuttingData.CutItemCount = 1
                    CuttingData.CutItems(CuttingData.CutItemCount).MaterialLength = materialLength
                    CuttingData.CutItems(CuttingData.CutItemCount).Quantity = quantity

                Case Else
                    matchFlag = "不一致"
                    For itemNo As Integer = 1 To CuttingData.CutItemCount
                        compareLength = CuttingData.CutItems(itemNo).MaterialLength
                        If compareLength = materialLength Then
                            matchFlag = "一致"
                            matchIndex = itemNo
                            Exit For
                        End If
                    Next

                    Select Case matchFlag
                        Case "一致"
                            CuttingData.CutItems(matchIndex).Quantity += quantity
                        Case "不一致"
                            CuttingData.CutItemCount += 1
                            CuttingData.CutItems(CuttingData.CutItemCount).MaterialLength = materialLength
                            CuttingData.CutItems(CuttingData.CutItemCount).Quantity = quantity
                    End Select
            End Select


            ' Column 10 shows 0 only when ZeroPoint is 0. Any other value leaves the cell blank.
            zeroPoint = CuttingData.Lines(lineNo).ZeroPoint
            Select Case zeroPoint
                Case 0
                    My.Forms.MaterialPlanForm.MaterialGrid.Item(10, rowIndex).Value = zeroPoint
            End Select

            ' Column 11 is marked "M" only for MarkFlag 5; the same value becomes the "M" key mark
            ' in RebuildItemGroups.
            markFlag = CuttingData.Lines(lineNo).MarkFlag
            Select Case markFlag
                Case 5
                    My.Forms.MaterialPlanForm.MaterialGrid.Item(11, rowIndex).Value = "M"
            End Select


            ' Only the last line's offcut is weighed, as a single piece. Its weight is subtracted
            ' from the total for the converted yield.
            If lineNo = CuttingData.LastLineIndex Then
                factor = AppState.Padding10
                lengthArg = remainder
                countArg = 1
                WeightCalculator.CalculateWeight(factor, lengthArg, countArg, weight)
                lastWeight = weight
            End If
        Next

        Dim scrollIndex As Single = My.Forms.MaterialPlanForm.MaterialGrid.FirstDisplayedScrollingRowIndex
        ' Path07 chooses whether the view starts at the first or the last plan line. Any other
        ' value leaves the scroll position as it was.
        Select Case AppState.Path07
            Case "最初の行を表示"
                My.Forms.MaterialPlanForm.MaterialGrid.FirstDisplayedScrollingRowIndex = 0

            Case "最後の行を表示"
                My.Forms.MaterialPlanForm.MaterialGrid.FirstDisplayedScrollingRowIndex = CuttingData.LastLineIndex - 1

        End Select

        My.Forms.MaterialPlanForm.MaterialGrid.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.LightGoldenrodYellow
        My.Forms.MaterialPlanForm.MaterialGrid.Visible = True

        ' CutItems is trimmed to the filled slots, 0 to CutItemCount, before it is sorted, so no
        ' empty trailing slots reach SortCutItemsByLength.
        ReDim Preserve CuttingData.CutItems(CuttingData.CutItemCount)

        Me.SortCutItemsByLength()


        Dim totalRate As Single

        My.Forms.MaterialPlanForm.AuxiliaryList.Items.Clear()

        Dim totalCount As Integer = 0
        Dim totalWeight As Single = 0

        Dim indexText As String
        Dim lengthText As String
        Dim countText As String
        Dim listLine As String

        ' Each list line holds a three-digit index, the length padded to width 8 and the count
        ' padded to 4 followed by "本". For example, item 1 with 6000 and 5 bars gives "001
        ' 6000.0    5本".
        For itemNo As Integer = 1 To CuttingData.CutItemCount
            indexText = itemNo.ToString.PadLeft(3, "0"c)

            width = 6
            Dim itemLength As Single = CuttingData.CutItems(itemNo).MaterialLength
            Me.FormatOneDecimal(itemLength, width, formattedText)

            lengthText = formattedText


            countText = CuttingData.CutItems(itemNo).Quantity.ToString.PadLeft(4, " "c)
            countText &= "本"

            listLine = indexText & " " & lengthText & " " & countText

            My.Forms.MaterialPlanForm.AuxiliaryList.Items.Add(listLine)

            totalCount = totalCount + CuttingData.CutItems(itemNo).Quantity

            ' Each distinct length is weighed with its full bar count, using the Padding10 factor.
            ' The weight left in weight after the call is added to the overall material weight.
            factor = AppState.Padding10
            lengthArg = itemLength
            countArg = CuttingData.CutItems(itemNo).Quantity
            WeightCalculator.CalculateWeight(factor, lengthArg, countArg, weight)
            totalWeight += weight

            AppState.CurrentProjectName = AppState.CurrentProjectName

        Next
        CuttingData.WorkValue = savedValue


        My.Forms.MaterialPlanForm.MaterialCountValue.Text = totalCount.ToString("####") & " 本"
        My.Forms.MaterialPlanForm.MaterialWeightValue.Text = totalWeight.ToString("###,###") & " kg"

        AppState.CurrentProjectName = AppState.CurrentProjectName


        ' The yield is Padding11 as a percentage of the total material weight, rounded half up to
        ' one decimal. For example, 87.46 becomes Int(874.6 + 0.5) / 10 = 87.5. totalRate repeats
        ' the same calculation for display.
        AppState.Padding20 = (AppState.Padding11 / totalWeight) * 100.0!
        AppState.Padding20 = Int((AppState.Padding20 * 10.0!) + 0.5) / 10

        totalRate = (AppState.Padding11 / totalWeight) * 100.0!
        totalRate = Int((totalRate * 10.0!) + 0.5) / 10

        Dim totalText As String = "総合 " & totalRate.ToString("###.0") & " %"

        My.Forms.MaterialPlanForm.OverallYieldValue.BackColor = System.Drawing.Color.Yellow
        My.Forms.MaterialPlanForm.OverallYieldValue.Text = totalText

        TimeLabel.BackColor = System.Drawing.Color.Yellow
        TimeLabel.Text = totalText

        ' The total material weight is also kept in _leftover.
        _leftover = totalWeight

        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' The converted yield leaves the last bar's offcut out of the denominator. For example,
        ' Padding11 700, totalWeight 800 and lastWeight 50 give 700 / 750 * 100 = 93.33, which
        ' rounds to 93.3.
        AppState.Padding21 = (AppState.Padding11 / (totalWeight - lastWeight)) * 100.0!
        AppState.Padding21 = Int((AppState.Padding21 * 10.0!) + 0.5) / 10

        Dim convertedText As String = "換算 " & AppState.Padding21.ToString("###.0") & " %"

        My.Forms.MaterialPlanForm.ConvertedYieldValue.BackColor = System.Drawing.Color.SkyBlue
        My.Forms.MaterialPlanForm.ConvertedYieldValue.Text = convertedText

        TotalLabel.BackColor = System.Drawing.Color.SkyBlue
        TotalLabel.Text = convertedText


        Dim selectRowNo As Integer = 1

        Select Case AppState.Path07
            Case "最初の行を表示"
                selectRowNo = 1
            Case "最後の行を表示"
                selectRowNo = CuttingData.LastLineIndex
        End Select
        My.Forms.MaterialPlanForm.SelectRow(selectRowNo)

    End Sub

    ''' <summary>
    ''' The value is rounded half up to one decimal. A ".0" is added when the text has no point, and
    ''' the result is left-padded to width + 2 characters. For example, 12.34 with width 4 gives "
    ''' 12.3", and 6000 with width 6 gives "  6000.0". Longer text is not cut.
    ''' </summary>
    Public Sub FormatOneDecimal(ByVal value As Object, ByVal width As Object, ByRef result As Object)

        ' The arguments are Objects, so this arithmetic is late-bound on whatever numeric value
        ' the caller passes.
        Dim rounded As Single = Int((value * 10) + 0.5) / 10
        Dim roundedText As String = rounded.ToString
        Dim pointIndex As Integer = roundedText.IndexOf(".")
        Dim paddedText As String = ""

        Select Case pointIndex
            Case -1
                paddedText = roundedText & ".0"
            Case Else
                paddedText = roundedText
        End Select
        result = paddedText.PadLeft((width + 2), " "c)

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    ''' <summary>
    ''' Lines whose lengths, cut count, piece combination and marks match are collapsed into one
    ''' line. Lines and LinkRecords are then rebuilt so each kept line's FirstRow..LastRow points at
    ''' its own contiguous pieces.
    ''' </summary>
    Private Sub RebuildItemGroups()

        Dim combinationText As String = ""

        ' MergedLines and groupKeys are sized to the original line count, since there can be at
        ' most one group per line.
        ReDim CuttingData.MergedLines(CuttingData.LastLineIndex)
        Dim groupKeys(CuttingData.LastLineIndex) As String

        ReDim CuttingData.PrintedRows(100)

        Dim groupCount As Integer = 0
        Dim compareKey As String
        Dim matchFlag As String
        Dim pieceCount As Integer
        Dim lastPiece As Integer
        Dim rowsToPrint As Integer
        Dim firstRow As Integer
        Dim lastRow As Integer
        Dim subName As String

        Dim lengthText As String
        Dim usedText As String
        Dim cutCountText As String
        Dim modeMark As String
        Dim groupKey As String
        Dim matchIndex As Integer
        Dim firstMerged As Integer
        Dim lastMerged As Integer

        Dim rowTotal As Integer = 0
        ' Only the pieces of kept groups are copied, so the merged rows never exceed the current
        ' RowCount.
        ReDim CuttingData.MergedRows(CuttingData.RowCount)

        Dim zeroMark As String


        ' zeroMark is set once before the loop. When ZeroPoint is 0 and _printTitle matches
        ' neither text, the previous line's mark carries over.
        zeroMark = ""
        For lineNo As Integer = 1 To CuttingData.LastLineIndex

            ' Fixed widths (6, 6, 4) keep the key fields aligned, so that adjacent fields cannot
            ' run together into the same key.
            lengthText = CuttingData.Lines(lineNo).MaterialLength.ToString.PadLeft(6, " "c)
            usedText = CuttingData.Lines(lineNo).UsedLength.ToString.PadLeft(6, " "c)
            cutCountText = CuttingData.Lines(lineNo).CutCount.ToString.PadLeft(4, " "c)

            Select Case CuttingData.Lines(lineNo).ZeroPoint
                Case 0
                    Select Case _printTitle
                        Case "0ﾎﾟｲﾝﾄを明示"
                            zeroMark = "Z"
                        Case "0ﾎﾟｲﾝﾄを明示しない"
                            zeroMark = "A"
                    End Select
                Case Else
                    zeroMark = "A"
            End Select


            Select Case CuttingData.Lines(lineNo).MarkFlag
                Case 5
                    modeMark = "M"
                Case Else
                    modeMark = "A"
            End Select

            firstRow = CuttingData.Lines(lineNo).FirstRow
            lastRow = CuttingData.Lines(lineNo).LastRow

            pieceCount = 0
            For partIndex As Integer = firstRow To lastRow
                pieceCount = pieceCount + 1
                CuttingData.PrintedRows(pieceCount).Length = CuttingData.LinkRecords(partIndex).PartLength
                CuttingData.PrintedRows(pieceCount).Count = CuttingData.LinkRecords(partIndex).PartCount
            Next
            rowsToPrint = pieceCount

            ' lastPiece records the line's piece count, so the copy loops below can tell which
            ' copied row closes the new group's range.
            lastPiece = pieceCount

            subName = "同じ取合の素材をまとめるサブ"
            Me.BuildCombinationText(subName, combinationText, rowsToPrint)

            ' Two lines merge only when this whole string is equal. The string covers material
            ' length, used length, cut count, the combination text from the staged pieces, and the
            ' zero and mode marks.
            groupKey = lengthText & usedText & cutCountText & "   " & combinationText & zeroMark & modeMark


            If lineNo >= 124 Then

                AppState.CurrentProjectName = AppState.CurrentProjectName

            End If

            Select Case lineNo
                Case 1
                    groupCount = groupCount + 1
                    groupKeys(groupCount) = groupKey
                    ' The first line always opens group 1. Its pieces are appended to MergedRows,
                    ' and FirstRow/LastRow are rewritten to their new positions there.
                    CuttingData.MergedLines(groupCount) = CuttingData.Lines(lineNo)
                    pieceCount = 0
                    For partIndex As Integer = firstRow To lastRow
                        pieceCount = pieceCount + 1
                        rowTotal = rowTotal + 1
                        CuttingData.MergedRows(rowTotal) = CuttingData.LinkRecords(partIndex)
                        ' When a line has a single piece, Case 1 matches first and lastMerged
                        ' stays equal to firstMerged.
                        Select Case pieceCount
                            Case 1
                                firstMerged = rowTotal
                                lastMerged = firstMerged
                            Case lastPiece
                                lastMerged = rowTotal
                        End Select
                    Next
                    CuttingData.MergedLines(groupCount).FirstRow = firstMerged
                    CuttingData.MergedLines(groupCount).LastRow = lastMerged

                    AppState.CurrentProjectName = AppState.CurrentProjectName

                Case Else
                    matchFlag = "不一致"
                    ' "概要表示" compares against every earlier group. "ﾋﾟﾝﾎﾟｲﾝﾄで表示" compares only
                    ' against the most recent group, so only consecutive equal lines merge. For
                    ' example, keys A, B, A give two groups in the first mode and three in the
                    ' second. Any other Path10 value gives one group per line.
                    Dim viewMode As String = AppState.Path10
                    Select Case viewMode
                        Case "概要表示"
                            For groupNo As Integer = 1 To groupCount
                                compareKey = groupKeys(groupNo)
                                If compareKey = groupKey Then
                                    matchIndex = groupNo
                                    matchFlag = "一致"
                                    Exit For
                                End If
                            Next
                        Case "ﾋﾟﾝﾎﾟｲﾝﾄで表示"
                            compareKey = groupKeys(groupCount)
                            If compareKey = groupKey Then
                                matchIndex = groupCount
                                matchFlag = "一致"
                            End If
                    End Select


                    Select Case matchFlag
                        Case "一致"
                            ' A matching line adds one to the group's Quantity, whatever its own
                            ' Quantity was. Its pieces are not copied, because the group already
                            ' has them.
                            CuttingData.MergedLines(matchIndex).Quantity += 1
                        Case "不一致"
                            groupCount = groupCount + 1

                            groupKeys(groupCount) = groupKey
                            CuttingData.MergedLines(groupCount) = CuttingData.Lines(lineNo)
                            pieceCount = 0
                            For partIndex As Integer = firstRow To lastRow
                                pieceCount = pieceCount + 1
                                rowTotal = rowTotal + 1
                                CuttingData.MergedRows(rowTotal) = CuttingData.LinkRecords(partIndex)
                                Select Case pieceCount
                                    Case 1
                                        firstMerged = rowTotal
                                        lastMerged = firstMerged
                                    Case lastPiece
                                        lastMerged = rowTotal
                                End Select
                            Next
                            CuttingData.MergedLines(groupCount).FirstRow = firstMerged
                            CuttingData.MergedLines(groupCount).LastRow = lastMerged

                            AppState.CurrentProjectName = AppState.CurrentProjectName

                    End Select


                    If lineNo >= 124 Then
                        AppState.CurrentProjectName = AppState.CurrentProjectName
                    End If


            End Select


        Next
        ' The merged groups replace Lines, and the group count becomes the new line count that
        ' FillDetailGrid and SaveDataFiles loop over.
        CuttingData.LastLineIndex = groupCount
        ReDim CuttingData.Lines(CuttingData.LastLineIndex)
        For lineNo As Integer = 1 To CuttingData.LastLineIndex
            CuttingData.Lines(lineNo) = CuttingData.MergedLines(lineNo)
        Next
        Erase CuttingData.MergedLines

        ' The repacked pieces replace LinkRecords, so every group's FirstRow..LastRow now indexes
        ' the new array. The temporary arrays are then released.
        CuttingData.RowCount = rowTotal
        ReDim CuttingData.LinkRecords(CuttingData.RowCount)

        For rowNo As Integer = 1 To CuttingData.RowCount
            CuttingData.LinkRecords(rowNo) = CuttingData.MergedRows(rowNo)
        Next
        Erase CuttingData.MergedRows

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    Private Sub LoadDataFiles()

        Dim fileNo As Integer
        Dim modeNo As Integer = AppState.Mode01
        Dim lineFileName As String
        Dim rowFileName As String
        Dim record As System.ValueType

        ' The line file is named after Text02 with ".I" and the two-digit mode, e.g. mode 3 gives
        ' ".I03", in the folder Text01. Option06 keeps the full path.
        lineFileName = AppState.Text02 & ".I" & modeNo.ToString.PadLeft(2, "0"c)

        AppState.Option06 = AppState.Text01 & "\" & lineFileName

        fileNo = FreeFile()
        ' The file is opened as random access with the record length of LineBuffer. The record
        ' count is the file length divided by that length, with integer division, so a partial
        ' trailing record is not read.
        FileOpen(fileNo, AppState.Option06, OpenMode.Random, , , Len(CuttingData.LineBuffer))
        CuttingData.LastLineIndex = LOF(fileNo) \ Len(CuttingData.LineBuffer)

        ReDim CuttingData.Lines(CuttingData.LastLineIndex)
        For lineNo As Integer = 1 To CuttingData.LastLineIndex

            ' FileGet fills a structure through a ValueType reference. The buffer is therefore
            ' boxed, read into, and cast back to CutRecord before being stored in the 1-based
            ' slot.
            record = CType(CuttingData.LineBuffer, System.ValueType)
            FileGet(fileNo, record, lineNo)
            CuttingData.LineBuffer = CType(record, CuttingData.CutRecord)
            CuttingData.Lines(lineNo) = CuttingData.LineBuffer
        Next
        FileClose(fileNo)

        ' The piece file uses the same base name with ".M" and the same two-digit mode. Its
        ' records fill LinkRecords, which the lines' FirstRow/LastRow ranges index.
        rowFileName = AppState.Text02 & ".M" & modeNo.ToString.PadLeft(2, "0"c)

        AppState.Option06 = AppState.Text01 & "\" & rowFileName

        fileNo = FreeFile()
        FileOpen(fileNo, AppState.Option06, OpenMode.Random, , , Len(CuttingData.LinkRecordBuffer))
        CuttingData.RowCount = LOF(fileNo) \ Len(CuttingData.LinkRecordBuffer)
        ReDim CuttingData.LinkRecords(CuttingData.RowCount)
        For rowNo As Integer = 1 To CuttingData.RowCount

            record = CType(CuttingData.LinkRecordBuffer, System.ValueType)
            FileGet(fileNo, record, rowNo)
            CuttingData.LinkRecordBuffer = CType(record, CuttingData.LinkRecord)
            CuttingData.LinkRecords(rowNo) = CuttingData.LinkRecordBuffer
        Next
        FileClose(fileNo)

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    ''' <summary>
    ''' Lines and LinkRecords are written back to the same ".I" and ".M" files that LoadDataFiles
    ''' reads. The derived names stay in Text03 and Text04.
    ''' </summary>
    Public Sub SaveDataFiles()

        Dim fileNo As Integer
        Dim modeNo As Integer

        modeNo = AppState.Mode01

        AppState.CurrentProjectName = AppState.CurrentProjectName

        AppState.Text03 = AppState.Text02 & ".I" & modeNo.ToString.PadLeft(2, "0"c)

        AppState.Option06 = AppState.Text01 & "\" & AppState.Text03

        ' An existing file is deleted first, because opening it for random access keeps its old
        ' length. After a merge shrinks the arrays, the old trailing records would remain and
        ' LoadDataFiles would count them from the file length.
        Dim fileFound As Boolean = My.Computer.FileSystem.FileExists(AppState.Option06)
        If fileFound = True Then
            My.Computer.FileSystem.DeleteFile(AppState.Option06)
        End If

        fileNo = FreeFile()
        FileOpen(fileNo, AppState.Option06, OpenMode.Random, , , Len(CuttingData.LineBuffer))
        ' Record numbers match array indexes, so line n is written as record n and is read back
        ' into Lines(n).
        For lineNo As Integer = 1 To CuttingData.LastLineIndex
            CuttingData.LineBuffer = CuttingData.Lines(lineNo)

            FilePut(fileNo, CuttingData.LineBuffer, lineNo)
        Next
        FileClose(fileNo)


        AppState.Text04 = AppState.Text02 & ".M" & modeNo.ToString.PadLeft(2, "0"c)

        AppState.Option06 = AppState.Text01 & "\" & AppState.Text04

        fileFound = My.Computer.FileSystem.FileExists(AppState.Option06)
        If fileFound = True Then
            My.Computer.FileSystem.DeleteFile(AppState.Option06)
        End If

        fileNo = FreeFile()
        FileOpen(fileNo, AppState.Option06, OpenMode.Random, , , Len(CuttingData.LinkRecordBuffer))
        ' Pieces are written in LinkRecords order, so the lines' FirstRow/LastRow values still
        ' point at the right records when the file is loaded again.
        For rowNo As Integer = 1 To CuttingData.RowCount
            CuttingData.LinkRecordBuffer = CuttingData.LinkRecords(rowNo)

            FilePut(fileNo, CuttingData.LinkRecordBuffer, rowNo)
        Next
        FileClose(fileNo)


        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

End Class
