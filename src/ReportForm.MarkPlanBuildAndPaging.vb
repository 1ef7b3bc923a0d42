' Builds a cutting-plan report from CuttingData and the Demands table, writes it to two text files
' in the backup folder, and drives page-by-page printing. BuildReport walks each stock line and
' each copy of it and hands the line's pieces to demand rows of equal length. It records those
' hand-outs in Allocations, keeps one LineRecord per bar, and checks twice that the demand
' quantities come out at zero. It then merges identical bars, splits long ones into continuation
' rows and writes the merged result. BuildLineList and BuildAllocationList turn a row range into
' braced combination text through CuttingPlanForm, using CuttingData.PrintedRows as scratch space.
' HandlePrintEvent runs once per page and SetMorePagesFlag uses PrintPhase and DetailState to
' decide whether another page follows; a LineRecord's Height and Priority are first and last
' Allocations indexes, so both arrays must be rebuilt together.
Partial Public Class ReportForm
    Inherits System.Windows.Forms.Form

    Public LineCount As Int32
    Public MergedLineCount As Integer
    ''' <summary>
    ''' One record per bar and 1-based, so slot 0 is never filled; Height and Priority hold the
    ''' bar's first and last allocation index, Width holds how many identical bars the record stands
    ''' for, and Tooltip holds the text key used for merging.
    ''' </summary>
    Public Lines() As LineRecord
    Public MergedLines() As LineRecord
    Public AllocationCount As Int32
    ''' <summary>
    ''' Each entry is one hand-out of pieces to a demand row: Scale is the piece length, Index is
    ''' the quantity taken and Caption is the demand name.
    ''' </summary>
    Public Allocations() As Allocation
    Public MergedAllocations() As Allocation
    Public DemandCount As Int32
    ''' <summary>
    ''' Demand rows are read from index 1; Weight is the required length, Rank is the ordered
    ''' quantity, and Size is the quantity still open, which BuildReport lowers and later resets
    ''' from Rank.
    ''' </summary>
    Public Demands() As DemandRow

    Private FormattedValue As String
    Private CurrentValue, Offset, BottomMargin2 As Single
    Private RowsPerPage As Int16
    Private _rowCount As Int16
    Private LastPage As Int16
    Private Shadows Cursor As Int16

    Private Sub BuildReport(ByVal source As Object)
        _rowCount = 5
        Dim outIndex, seqNo, fileNo As Int16
        Dim currentKey, compareKey As String
        Dim chunkEnd, chunkStart As Int16
        Dim bottomY As Single = TopMargin + _rowCount * LineHeight + BottomMargin2
        Dim matchIndex As Int16
        Dim matchState, materialState, comboText As String
        Dim takeQty As Integer
        Dim qtyText, path1, path2 As String
        Dim usedLength As Single
        Dim pieceCount, capacity As Int16
        Dim demandQty, remainQty As Integer
        Dim demandLength, allocLength, checkLength As Single
        Dim lengthText As String
        Dim demandName As String = ""
        Dim outLine, headerLine As String
        Dim pieceLine As String = ""
        Dim pieceList As String = ""
        comboText = ""
        ' Fixed working sizes cap a run at 5000 bar records and 1000 allocations before the arrays
        ' are trimmed to their used length.
        ReDim Lines(5000)
        ReDim Allocations(1000)
        LineCount = 0 : AllocationCount = 0
        Cursor = 0

        fileNo = FreeFile()
        path1 = AppState.BackupFolder + "\HK19500209.IO1"
        Dim remainder As Single
        Dim remainderText, indexText As String
        Dim materialQty As Integer
        Dim qtyCountText As String
        Dim materialLength As Single
        Dim materialText, copyMark As String
        Dim pieceTotal, piecesLeft As Integer
        Dim remainCheck As Int16
        Dim pieceLength As Single
        Dim rangeEnd, allocEnd, newEnd, rangeStart, allocStart, newStart As Int16
        Dim checkResult, lineKey As String
        ' Any earlier file at this path is removed, so the IO1 file holds only this run's output.
        If My.Computer.FileSystem.FileExists(path1) Then My.Computer.FileSystem.DeleteFile(path1)
        FileOpen(fileNo, path1, OpenMode.Output)

        Dim chunkState As String
        Dim hitCount As Int16
        Dim warning1, warning2 As String
        ' The Finally block closes the IO1 file even if the allocation loop throws.
        Try

        For lineNo As Integer = 1 To CuttingData.LastLineIndex
            indexText = lineNo.ToString.PadLeft(3, "0"c)
            materialLength = CuttingData.Lines(lineNo).MaterialLength
            usedLength = CuttingData.Lines(lineNo).UsedLength
            materialQty = CuttingData.Lines(lineNo).Quantity
            remainder = materialLength - usedLength
            CurrentValue = materialLength
            FormatPageNumber()
            materialText = FormattedValue.PadLeft(7, " "c)
            CurrentValue = remainder
            FormatPageNumber()
            remainderText = FormattedValue.PadLeft(7, " "c)
            rangeStart = CuttingData.Lines(lineNo).FirstRow
            rangeEnd = CuttingData.Lines(lineNo).LastRow

            ' The combination text depends only on the stock line's link rows, so it is built once
            ' per line and reused for every copy.
            BuildLineList(rangeStart, rangeEnd, comboText)

            For copyNo As Integer = 1 To materialQty
                headerLine = indexText + "," + materialText + "," + remainderText + "," + comboText
                PrintLine(fileNo, headerLine)
                pieceList = ""
                materialState = "新素材の始まり"
                ' The range starts out empty, one past its end: with AllocationCount at 7 it is 8
                ' to 7, so a bar with no matching demand yields a loop that runs zero times later
                ' on.
                allocStart = AllocationCount + 1 : allocEnd = AllocationCount

                For row As Int16 = rangeStart To rangeEnd
                    pieceLength = CuttingData.LinkRecords(row).PieceLength
                    piecesLeft = CuttingData.LinkRecords(row).PieceCount
                    pieceTotal = piecesLeft
                    hitCount = 0
                    For d As Integer = 1 To DemandCount
                        demandName = Demands(d).Code
                        demandQty = Demands(d).Rank
                        remainQty = Demands(d).Size
                        demandLength = Demands(d).Weight
                        ' Demands whose code is "NON" are labelled by their row number instead,
                        ' for example "3行目" for row 3.
                        If demandName = "NON" Then
                            demandName = d.ToString + "行目"
                        Else
                            demandName = Trim(demandName)
                        End If
                        ' Lengths must be exactly equal as Single values, and demands with nothing
                        ' left open are skipped.
                        If pieceLength = demandLength And remainQty >= 1 Then
                            hitCount = hitCount + 1
                            AllocationCount = AllocationCount + 1
                            If materialState = "新素材の始まり" Then
                                allocStart = AllocationCount
                                allocEnd = AllocationCount
                                materialState = "継続素材中"
                            End If
                            ' If the demand can absorb all remaining pieces, it takes them all;
                            ' otherwise it takes only what it still needs. For example, 3 pieces
                            ' against 5 open gives take 3, leaving 2 open and 0 pieces, while 5
                            ' pieces against 2 open gives take 2, leaving 3 pieces for the next
                            ' demand of that length.
                            If remainQty >= piecesLeft Then
                                remainQty = remainQty - piecesLeft
                                takeQty = piecesLeft
                                piecesLeft = 0
                            Else
                                piecesLeft = piecesLeft - remainQty
                                takeQty = remainQty
                                remainQty = 0
                            End If
                            ' The lowered open quantity is written back at once, so later copies
                            ' and lines see only what is still needed.
                            Demands(d).Size = remainQty
                            CurrentValue = demandLength
                            FormatPageNumber()
                            lengthText = FormattedValue.PadLeft(7, " "c)
                            qtyText = takeQty.ToString.PadLeft(3, " "c)
                            pieceLine = lengthText + "," + qtyText + "," + demandName
                            PrintLine(fileNo, pieceLine)
                            pieceList = pieceList + "," + lengthText + "," + qtyText + "," + demandName
                            allocEnd = AllocationCount
                            Allocations(AllocationCount).Scale = demandLength
                            Allocations(AllocationCount).Index = takeQty
                            Allocations(AllocationCount).Caption = demandName
                            AppState.CurrentProjectName = AppState.CurrentProjectName
                            ' Once the row's pieces are all handed out, the search over demands
                            ' stops and the next link row is processed.
                            Select Case piecesLeft
                                Case 0
                                    Exit For
                            End Select
                        End If
                    Next
                Next
                ' The key starts with the header, which includes the line number, so only copies
                ' of the same stock line with identical hand-outs can share a key and be merged.
                lineKey = headerLine + "," + pieceList

                LineCount = LineCount + 1
                Lines(LineCount).ItemCode = lineNo
                Lines(LineCount).ItemSubCode = copyNo
                Lines(LineCount).OffsetX = materialLength
                Lines(LineCount).OffsetY = remainder
                ' Each raw record stands for a single bar; the merge step below raises this count
                ' for each duplicate it absorbs.
                Lines(LineCount).Width = 1
                Lines(LineCount).Height = allocStart
                Lines(LineCount).Priority = allocEnd
                Lines(LineCount).Tooltip = lineKey
                AppState.CurrentProjectName = AppState.CurrentProjectName
            Next
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next
        Finally
            FileClose(fileNo)
        End Try

        ' The arrays are trimmed to the used slots, keeping slot 0.
        ReDim Preserve Allocations(AllocationCount)
        ReDim Preserve Lines(LineCount)
        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' Any demand that still has a nonzero open quantity after allocation ends the scan, and
        ' the 8625 warning is shown.
        checkResult = "0"
        For i As Integer = 1 To DemandCount
            demandName = Demands(i).Code
            demandQty = Demands(i).Rank
            remainQty = Demands(i).Size
            demandLength = Demands(i).Weight
            If remainQty <> 0 Then
                checkResult = remainQty.ToString
                Exit For
            End If
        Next
        Select Case checkResult
            Case "0"
            Case Else
                warning1 = "ﾃﾞｰﾀ矛盾が発生しました！！。" + vbCrLf + vbCrLf
                MsgBox(warning1, MsgBoxStyle.OkOnly, "8625 ﾃﾞｰﾀ矛盾")
        End Select
        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' Open quantities are reset to the ordered amounts so the recorded allocations can be
        ' replayed against them as an independent check.
        For i As Integer = 1 To DemandCount
            Demands(i).Size = Demands(i).Rank
        Next

        For i As Integer = 1 To LineCount
            allocStart = Lines(i).Height
            allocEnd = Lines(i).Priority
            ' Each allocation is subtracted from the first demand of the same length that still
            ' has at least one open piece; a nonzero result afterwards raises the 9867 warning.
            For k As Int16 = allocStart To allocEnd
                allocLength = Allocations(k).Scale
                takeQty = Allocations(k).Index
                For j As Integer = 1 To DemandCount
                    checkLength = Demands(j).Weight
                    remainCheck = Demands(j).Size
                    If allocLength = checkLength And remainCheck >= 1 Then
                        Demands(j).Size -= takeQty
                        Exit For
                    End If
                Next
            Next
        Next

        checkResult = "0"
        For i As Integer = 1 To DemandCount
            remainQty = Demands(i).Size
            If remainQty <> 0 Then
                checkResult = remainQty.ToString
                Exit For
            End If
        Next
        AppState.CurrentProjectName = AppState.CurrentProjectName
        Select Case checkResult
            Case "0"
            Case Else
                warning2 = "ﾃﾞｰﾀ矛盾が発生しました！！。" + vbCrLf + vbCrLf
                MsgBox(warning2, MsgBoxStyle.OkOnly, "9867 ﾃﾞｰﾀ矛盾")
        End Select
        AppState.CurrentProjectName = AppState.CurrentProjectName

        ReDim MergedAllocations(AllocationCount)
        ReDim MergedLines(LineCount)
        MergedLineCount = 0
        ' Bars are compared with the Tooltip keys of the records merged so far, using the first
        ' match; a match adds one to that record's Width, and a new key appends the bar.
        For i As Integer = 1 To LineCount
            If i = 1 Then
                MergedLineCount = MergedLineCount + 1
                MergedLines(MergedLineCount) = Lines(i)
            Else
                currentKey = Lines(i).Tooltip
                matchState = "不一致"
                For j As Integer = 1 To MergedLineCount
                    compareKey = MergedLines(j).Tooltip
                    '文字列を比較します。
                    If currentKey = compareKey Then
                        matchState = "一致"
                        matchIndex = j
                        Exit For
                    End If
                Next
                Select Case matchState
                    Case "一致"
                        MergedLines(matchIndex).Width += 1
                    Case "不一致"
                        MergedLineCount = MergedLineCount + 1
                        MergedLines(MergedLineCount) = Lines(i)
                End Select
            End If
        Next

        ' Allocations are copied in the order of the merged records, so each merged bar's range
        ' becomes contiguous in MergedAllocations. Ranges of bars that were absorbed as duplicates
        ' are not copied.
        AllocationCount = 0
        For i As Integer = 1 To MergedLineCount
            rangeStart = MergedLines(i).Height : rangeEnd = MergedLines(i).Priority
            newStart = AllocationCount + 1 : newEnd = AllocationCount
            For k As Int16 = rangeStart To rangeEnd
                AllocationCount = AllocationCount + 1
                If k = rangeStart Then
                    newStart = AllocationCount
                    newEnd = AllocationCount
                End If
                MergedAllocations(AllocationCount) = Allocations(k)
                newEnd = AllocationCount
            Next
            ' Height and Priority now refer to indexes in MergedAllocations rather than
            ' Allocations.
            MergedLines(i).Height = newStart : MergedLines(i).Priority = newEnd
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next
        ReDim Preserve MergedAllocations(AllocationCount)
        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' The merged records move into Lines so MergedLines can be reused as the output of the
        ' split step.
        ReDim Lines(MergedLineCount)
        For i As Integer = 1 To MergedLineCount
            Lines(i) = MergedLines(i)
        Next

        ' The 200 extra slots give room for the continuation rows added when long bars are split.
        capacity = MergedLineCount + 200
        ReDim MergedLines(capacity)

        chunkState = ""
        For i As Integer = 1 To MergedLineCount
            rangeStart = Lines(i).Height : rangeEnd = Lines(i).Priority
            pieceCount = rangeEnd - rangeStart + 1
            ' A bar with more allocation rows than RowsPerPage is cut into chunks of 9 rows. For
            ' example, rows 1 to 20 become 1 to 9, then 10 to 18, then 19 to 20, with the last
            ' chunk clamped to the range end.
            If pieceCount > RowsPerPage Then
                outIndex += 1
                MergedLines(outIndex) = Lines(i)
                MergedLines(outIndex).Height = rangeStart
                chunkEnd = rangeStart + 8
                MergedLines(outIndex).Priority = chunkEnd

                Do
                    outIndex += 1
                    chunkStart = chunkEnd + 1
                    chunkEnd = chunkStart + 8
                    If chunkEnd >= rangeEnd Then
                        chunkEnd = rangeEnd : chunkState = "終わり"
                    Else
                        chunkEnd = chunkEnd : chunkState = "継続"
                    End If

                    ' Continuation rows have Width 0 and the "Copy行" label, so they show no bar
                    ' quantity and get no sequence number when written.
                    MergedLines(outIndex) = Lines(i) : MergedLines(outIndex).Height = chunkStart : MergedLines(outIndex).Priority = chunkEnd : MergedLines(outIndex).Width = 0 : MergedLines(outIndex).Label = "Copy行"
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                    Select Case chunkState
                        Case "終わり"
                            Exit Do
                        Case "継続"
                    End Select
                    ' DoEvents lets the form handle pending messages while a long bar is being
                    ' split.
                    Application.DoEvents()
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                Loop
                AppState.CurrentProjectName = AppState.CurrentProjectName
            Else
                outIndex += 1
                MergedLines(outIndex) = Lines(i)
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next
        MergedLineCount = outIndex

        ReDim Preserve MergedLines(MergedLineCount)
        AppState.CurrentProjectName = AppState.CurrentProjectName

        fileNo = FreeFile()
        path2 = AppState.BackupFolder + "\HK19500209.IO2"
        If My.Computer.FileSystem.FileExists(path2) Then My.Computer.FileSystem.DeleteFile(path2)

        FileOpen(fileNo, path2, OpenMode.Output)
        seqNo = 0
        For i As Integer = 1 To MergedLineCount
            materialLength = MergedLines(i).OffsetX
            materialQty = MergedLines(i).Width
            remainder = MergedLines(i).OffsetY
            copyMark = MergedLines(i).Label

            CurrentValue = materialLength
            FormatPageNumber()
            materialText = FormattedValue.PadLeft(7, " "c)

            ' The remainder is rounded to two decimals by adding half and truncating: 123.456
            ' becomes Int(12346.1) / 100, which is 123.46.
            remainder = Int(remainder * 100 + 0.5) / 100
            CurrentValue = remainder
            FormatPageNumber()
            remainderText = FormattedValue.PadLeft(7, " "c)
            qtyCountText = materialQty.ToString.PadLeft(3, " "c)

            ' Continuation rows keep their label and get a blank index, while first rows get the
            ' next 4-digit sequence number and a blank label.
            If copyMark = "Copy行" Then
                indexText = "    "
            Else
                copyMark = "      "
                seqNo = seqNo + 1
                indexText = seqNo.ToString.PadLeft(4, "0"c)
            End If
            rangeStart = MergedLines(i).Height : rangeEnd = MergedLines(i).Priority

            ' The combination text covers only this row's chunk of MergedAllocations, so a split
            ' bar lists each chunk separately.
            BuildAllocationList(rangeStart, rangeEnd, comboText)
            outLine = indexText + "," + materialText + "," + remainderText + "," + qtyCountText + "," + copyMark
            outLine = outLine + "," + comboText

            PrintLine(fileNo, outLine)

            For k As Int16 = rangeStart To rangeEnd
                demandLength = MergedAllocations(k).Scale : takeQty = MergedAllocations(k).Index : demandName = MergedAllocations(k).Caption

                CurrentValue = demandLength
                FormatPageNumber()
                lengthText = FormattedValue.PadLeft(7, " "c)
                qtyText = takeQty.ToString.PadLeft(3, " "c)
                headerLine = lengthText + "," + qtyText + "," + demandName
                PrintLine(fileNo, headerLine)
            Next
        Next
        FileClose(fileNo)

    End Sub

    Private Sub BuildAllocationList(ByVal startRow As Object, ByVal endRow As Object, ByRef result As Object)

        Dim count As Integer
        Dim caption As String
        Dim text As String = ""

        ' PrintedRows is filled from slot 1 and sized to 101, so a range is expected to hold at
        ' most 100 rows; it is cut back to size 1 when the text is done.
        ReDim CuttingData.PrintedRows(100)
        count = 0
        Dim rowCount As Integer
        Dim idx As Object
        For idx = startRow To endRow
            count = count + 1
            CuttingData.PrintedRows(count).PieceLength = MergedAllocations(idx).Scale
            CuttingData.PrintedRows(count).PieceCount = MergedAllocations(idx).Index
        Next
        rowCount = count : caption = "取り合い結果をForm11の表1に書くサブ"
        ' The text variable is read back after the call, and the result is wrapped in braces and
        ' returned through the ByRef result.
        My.Forms.CuttingPlanForm.BuildCombinationText(caption, text, rowCount)
        result = "{" + text + "}"

        ReDim CuttingData.PrintedRows(1)
    End Sub

    ''' <summary>
    ''' Same as BuildAllocationList, but it reads the stock line's rows from CuttingData.LinkRecords.
    ''' </summary>
    Private Sub BuildLineList(ByVal startRow As Object, ByVal endRow As Object, ByRef result As Object)

        Dim count As Integer
        Dim caption As String
        Dim text As String = ""

        ' Like BuildAllocationList, this fills PrintedRows from slot 1 with at most 100 rows and
        ' shrinks it again afterwards.
        ReDim CuttingData.PrintedRows(100)
        count = 0
        Dim rowCount As Integer
        Dim idx As Object
        For idx = startRow To endRow
            count = count + 1
            CuttingData.PrintedRows(count).PieceLength = CuttingData.LinkRecords(idx).PieceLength
            CuttingData.PrintedRows(count).PieceCount = CuttingData.LinkRecords(idx).PieceCount
        Next
        rowCount = count : caption = "取り合い結果をForm11の表1に書くサブ"
        My.Forms.CuttingPlanForm.BuildCombinationText(caption, text, rowCount)
        result = "{" + text + "}"

        ReDim CuttingData.PrintedRows(1)
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    Private Sub HandlePrintEvent(ByVal pageArgs As Object, ByVal surface As Object)
        ' Column layout and ExportReportLines run only on the first call, while BeginCount counts
        ' calls across pages.
        BeginCount = BeginCount + 1
        If BeginCount = 1 Then
            LayoutColumns(surface)
            ExportReportLines(surface)
        End If

        AppState.InitialIndex = AppState.InitialIndex + 1
        PageLineIndex = PageLineIndex + 1

        ' The first page draws the label and re-lays out columns before the body with DetailState
        ' 5, while later pages continue the body with DetailState 1.
        Select Case AppState.InitialIndex
            Case 1
                If PrintPhase = "明細本体印刷中" Then
                    DrawLabel(surface)
                    LayoutColumns(surface)
                    DetailState = 5
                    PrintDetailBody2(surface)
                End If
                SetMorePagesFlag(pageArgs, surface)
            Case Is >= 2
                If PrintPhase = "明細本体印刷中" Then
                    DetailState = 1
                    PrintDetailBody2(surface)
                End If
                SetMorePagesFlag(pageArgs, surface)
        End Select
    End Sub

    Private Sub SetMorePagesFlag(ByVal pageArgs As Object, ByVal surface As Object)
        Dim remaining, stepA, stepB As Int16
        Select Case PrintPhase
            ' Pages are requested while the detail body is still printing. Once it is complete,
            ' the product table is drawn only if enough space remains on the page; otherwise
            ' DetailState becomes -1 and another page is requested.
            Case "明細本体印刷中" : pageArgs.HasMorePages = True
            Case "明細本体印刷完了"
                remaining = LinesPerPage - DetailState
                If remaining < PageLimit Then
                    DetailState = 0 : DetailState = -1
                    pageArgs.HasMorePages = True
                Else
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                    stepA = 1 : stepB = 1
                    ' A page entered with DetailState at -1, as the branch above leaves it, gives
                    ' _rowCount of -1 + 1 + 1 = 1, which triggers the page label and, from the
                    ' second page on, the right-aligned text.
                    _rowCount = DetailState + stepA + stepB
                    LastPage = PageLimit - 1
                    DrawProductTable(surface)
                    If _rowCount = 1 Then
                        Offset = TopMargin - LineHeight + BottomMargin2
                        DrawPageLabel(surface, Offset)
                        If AppState.InitialIndex >= 2 Then DrawRightAlignedText(surface, Offset)
                    End If
                    pageArgs.HasMorePages = False
                End If
        End Select
    End Sub

End Class
