' Plans how stock bars are cut into ordered pieces, one bar per pass. RunNesting resets the
' working copies of the order and stock lists, then loops: it picks a stock length and calls
' CalculateItemYields, CalculateYield, GroupDistinctValues and BuildCombinationText. It then books
' the bar against the stock and appends one line plus its link rows to CuttingData, stopping when
' no work item has a remaining quantity. After each pass it reads _amounts and _segmentCount for
' the log and the line record. Only the "一般取合い" mode writes a log file and goes on to save,
' refresh and export; in the "複合取合" path, CalculateUsage then totals the finished lines by stock
' length and derives two percentages in AppState.
Partial Public Class CuttingPlanForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read from index 1 up to _segmentCount after each pass; element 1 also becomes the line's
    ''' FirstAmount.
    ''' </summary>
    Private _amounts() As Single
    Private _segmentCount As Integer
    ''' <summary>
    ''' Receives the total weight summed in CalculateUsage.
    ''' </summary>
    Private _leftover As Single
    ''' <summary>
    ''' Taken from the current layout just before FillDetailGrid in the Form10 path.
    ''' </summary>
    Private _currentCode As String
    Private _codeText As String

    ''' <summary>
    ''' The loop's only exit is when no work item has Remaining of 1 or more. Stock shortages never
    ''' stop the loop: extra bars are granted to Materials(1) and counted in its ShortCount instead.
    ''' </summary>
    Private Sub RunNesting()
        Dim FilN As Integer
        Dim Quan As Single
        Dim NextMatL As Single
        Dim MatL As Single
        Dim PrevMatL As Single
        Dim Oves As Single
        Dim Errorc As Short
        Dim Owari As Integer
        Dim KaishiF As Integer
        Dim Zai As Single
        Dim Seim As Single
        Dim NmatHeader As Integer

        AppState.CurrentProjectName = AppState.CurrentProjectName
        ' The wait cursor is restored near the end of the method, but only on the path that gets
        ' that far.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Clears the result fields here and on MaterialPlanForm so values from an earlier run do
        ' not stay visible during the new one.
        TimeLabel.Text = ""
        TotalLabel.Text = ""
        TimeLabel.BackColor = System.Drawing.SystemColors.Control
        TotalLabel.BackColor = System.Drawing.SystemColors.Control
        My.Forms.MaterialPlanForm.OverallYieldValue.Text = ""
        My.Forms.MaterialPlanForm.ConvertedYieldValue.Text = ""
        My.Forms.MaterialPlanForm.OverallYieldValue.BackColor = System.Drawing.SystemColors.Control
        My.Forms.MaterialPlanForm.ConvertedYieldValue.BackColor = System.Drawing.SystemColors.Control

        ' WorkItems is used from index 1 to Count05; index 0 stays unused.
        ReDim CuttingData.WorkItems(AppState.Count05)
        Dim Name1 As String

        Dim matomoikurahoc As Single
        Dim nextmatomoikuraho As Single
        Dim LastMatL As Single

        Dim Char1 As String
        Dim Str As String
        Dim Str2 As String
        Dim Named As String
        Dim Seinew As String

        Dim Chuzan As Single
        Dim MName As Integer
        Dim Kekka As String
        Dim Restc As Short

        Dim Math As String
        Dim MatStr As String
        Dim Header As String
        Dim Strb As String
        Dim MsgM As String
        Dim Dmy1 As Integer

        Dim RemainLength As Single
        Dim RemainCount As Short
        Dim LeftCount As Integer
        Dim RowCount As Integer
        Dim Zumix As String
        Dim Zumi As String
        Dim PrevNo_Last As Integer

        ' A full run resets Remaining to Quantity before copying. "残数取合" copies RemainItems as
        ' stored, so their Remaining counts are kept rather than reset.
        Select Case AppState.Path06
            Case "Form10"
                For i As Integer = 1 To AppState.Count05
                    CuttingData.SourceItems(i).Remaining = CuttingData.SourceItems(i).Quantity
                    CuttingData.WorkItems(i) = CuttingData.SourceItems(i)
                Next
            Case "複合取合"
                Select Case AppState.Text13
                    Case "通常取合"
                        For i As Integer = 1 To AppState.Count05
                            CuttingData.SourceItems(i).Remaining = CuttingData.SourceItems(i).Quantity
                            CuttingData.WorkItems(i) = CuttingData.SourceItems(i)
                        Next
                    Case "残数取合"
                        For i As Integer = 1 To AppState.Count05
                            CuttingData.WorkItems(i) = CuttingData.RemainItems(i)
                        Next
                        RemainLength = CuttingData.WorkItems(1).Length
                        RemainCount = CuttingData.WorkItems(1).Remaining

                        AppState.CurrentProjectName = AppState.CurrentProjectName
                End Select
        End Select
        AppState.CurrentProjectName = AppState.CurrentProjectName
        '素材マスタの使用制限を解除 ------完了

        ReDim CuttingData.Materials(AppState.Count06)
        ' Materials is the working copy that is counted down per pass; Available restarts from
        ' Quantity and Status "有り" marks stock still on hand.
        For i As Integer = 1 To AppState.Count06
            CuttingData.MaterialMaster(i).Available = CuttingData.MaterialMaster(i).Quantity
            CuttingData.Materials(i) = CuttingData.MaterialMaster(i)
            CuttingData.Materials(i).Status = "有り"
        Next

        AppState.CurrentProjectName = AppState.CurrentProjectName
        Char1 = ""

        ' Room for 30000 lines and link rows; both arrays are cut back to the used count after the
        ' loop.
        ReDim CuttingData.Lines(30000)
        CuttingData.LastLineIndex = 0
        ReDim CuttingData.LinkRecords(30000)
        CuttingData.RowIndex = 0
        ' MaterialPool is a snapshot of the stock used only to choose each pass's length, through
        ' its Length and Remainder values.
        ReDim CuttingData.MaterialPool(AppState.Count06)
        For i As Integer = 1 To AppState.Count06
            CuttingData.MaterialPool(i) = CuttingData.Materials(i) : Next
        Dmy1 = 0
        ' The log file is opened only in "一般取合い"; the matching selects in the loop and after it
        ' write to and close the same handle.
        Select Case AppState.Path08
            Case "一般取合い"
                Name1 = AppState.MemoFolder & "\" & "F10_取合過程.DAT"
                FilN = FreeFile()
                FileOpen(FilN, Name1, OpenMode.Output)

            Case "おまかせ取合い"

            Case "ベストおまかせ取合い"
        End Select

        AppState.CurrentProjectName = AppState.CurrentProjectName
        ' Header makes sure the error code 5 and its reason are set only for the first pass that
        ' finds no usable stock.
        Header = "未使用"
        Named = ""
        Do
            Dmy1 = Dmy1 + 1
            CalculateItemYields(Dmy1)
            Math = ""
            Seinew = ""

            Select Case Dmy1
                Case 1
                    ' The first pass always starts from the first pool entry's length.
                    MatL = CuttingData.MaterialPool(1).Length
                    Math = "New素材"
                    Seinew = "New"
                Case Else
                    nextmatomoikuraho = CuttingData.MaterialPool(1).Length
                    matomoikurahoc = CuttingData.MaterialPool(1).Remainder
                    ' Quan holds the previous pass's MatL (set near the loop end); if the first
                    ' pool entry has that same length, it is reused directly.
                    If nextmatomoikuraho = Quan Then

                        MatL = nextmatomoikuraho
                        Math = "New素材"
                        Seinew = "New"

                    Else
                        Str2 = "新しい素材"

                        ' Example: pool(1).Remainder 120, an entry with Remainder 100 and length
                        ' equal to Quan, Padding18 30 gives Chuzan 20, so "前の最適素材" is picked and
                        ' MatL stays Quan. A negative Chuzan also passes. After the loop, PrevMatL
                        ' holds the last entry's Remainder.
                        For i As Integer = 1 To AppState.Count06
                            PrevMatL = CuttingData.MaterialPool(i).Remainder
                            MatStr = CType(CuttingData.MaterialPool(i).Length, String)
                            Chuzan = matomoikurahoc - PrevMatL
                            If Chuzan <= AppState.Padding18 And Quan = CDbl(MatStr) Then Str2 = "前の最適素材"
                            AppState.CurrentProjectName = AppState.CurrentProjectName
                        Next

                        Select Case Str2
                            Case "新しい素材"
                                MatL = CuttingData.MaterialPool(1).Length
                                Math = "New素材"
                                Seinew = "New"
                            Case "前の最適素材"
                                MatL = Quan
                                Math = "前と同じ"
                                Seinew = "B"
                        End Select

                    End If
            End Select

            ' NextMatL and Oves are assigned only through this call; both go into the log line and
            ' the line record.
            Call CalculateYield(MatL, PrevMatL, NextMatL, Oves)

            ' Builds the comma-separated log line; pass 7 becomes "0007", followed by the lengths,
            ' Oves, segment count, PrevMatL and the Math label.
            Str = Dmy1.ToString.PadLeft(4, "0"c)
            Str = Str & "," & MatL.ToString
            Str = Str & "," & NextMatL.ToString
            Str = Str & "," & Oves.ToString
            Str = Str & "," & _segmentCount.ToString
            Str = Str & "," & PrevMatL.ToString
            Str = Str & "," & Math
            ' NmatHeader from this call sets how many PrintedRows are copied into LinkRecords
            ' below, and Char1 is appended to the log line.
            Call GroupDistinctValues(NmatHeader)
            MsgM = "最適素材で取り合いを行う"
            Call BuildCombinationText(MsgM, Char1, NmatHeader)

            AppState.CurrentProjectName = AppState.CurrentProjectName
            ' Restc stays 8 unless this pass takes the last available bar of a stock entry, which
            ' sets it to 0 and marks the entry "無し".
            Restc = 8
            ' Every stock entry whose length equals MatL is booked, so entries with equal lengths
            ' are each counted; Available is never taken below zero.
            For i As Integer = 1 To AppState.Count06
                If MatL = CuttingData.Materials(i).Length Then

                    CuttingData.Materials(i).UsedCount = CuttingData.Materials(i).UsedCount + 1

                    If CuttingData.Materials(i).Available >= 1 Then CuttingData.Materials(i).Available = CuttingData.Materials(i).Available - 1
                    LeftCount = CuttingData.Materials(i).Available

                    If CuttingData.Materials(i).Available = 0 Then
                        If CuttingData.Materials(i).Status = "有り" Then CuttingData.Materials(i).Status = "無し" : Restc = 0 : AppState.CurrentProjectName = AppState.CurrentProjectName
                    End If
                End If
            Next

            AppState.CurrentProjectName = AppState.CurrentProjectName
            Select Case AppState.Path08
                Case "一般取合い"
                    ' The pass line becomes, for example, "...,(8)," followed by Char1, then one
                    ' log line per amount.
                    Dim Strr(4) As String
                    Strr(0) = Str : Strr(1) = ",(" : Strr(2) = CType(Restc, String) : Strr(3) = ")," : Strr(4) = Char1
                    Str = String.Concat(Strr)

                    PrintLine(FilN, Str)
                    For i As Integer = 1 To _segmentCount
                        Strb = _amounts(i)
                        PrintLine(FilN, Strb)
                    Next

                Case "おまかせ取合い"

                Case "ベストおまかせ取合い"
            End Select

            ' Appends this pass's printed rows to LinkRecords. KaishiF and Owari keep the first
            ' and last row index; with a single row, Case 1 matches and both are equal.
            For zz As Integer = 1 To NmatHeader
                CuttingData.RowIndex = CuttingData.RowIndex + 1
                CuttingData.LinkRecords(CuttingData.RowIndex).Length = CuttingData.PrintedRows(zz).Length
                CuttingData.LinkRecords(CuttingData.RowIndex).Quantity = CuttingData.PrintedRows(zz).Quantity
                Select Case zz
                    Case 1
                        KaishiF = CuttingData.RowIndex
                        Owari = KaishiF
                    Case NmatHeader
                        Owari = CuttingData.RowIndex
                End Select
            Next

            If KaishiF > Owari Then
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If

            ' One line per pass, always with MaterialCount 1. Errorc here is the value set at the
            ' end of the previous pass, so it is 0 on the first pass.
            CuttingData.LastLineIndex = CuttingData.LastLineIndex + 1
            CuttingData.Lines(CuttingData.LastLineIndex).MaterialLength = MatL
            CuttingData.Lines(CuttingData.LastLineIndex).MaterialCount = 1
            CuttingData.Lines(CuttingData.LastLineIndex).NextLength = NextMatL
            CuttingData.Lines(CuttingData.LastLineIndex).SegmentCount = _segmentCount
            CuttingData.Lines(CuttingData.LastLineIndex).FirstAmount = _amounts(1)
            CuttingData.Lines(CuttingData.LastLineIndex).StartRow = KaishiF
            CuttingData.Lines(CuttingData.LastLineIndex).EndRow = Owari
            CuttingData.Lines(CuttingData.LastLineIndex).RestCode = Restc
            CuttingData.Lines(CuttingData.LastLineIndex).ErrorCode = Errorc
            CuttingData.Lines(CuttingData.LastLineIndex).SourceType = Seinew
            CuttingData.Lines(CuttingData.LastLineIndex).Mode = "自動"
            AppState.CurrentProjectName = AppState.CurrentProjectName

            Zumix = "無し"

            ' Looks for the first work item still needing pieces; when none is found the loop
            ' ends.
            For i As Integer = 1 To AppState.Count05
                RowCount = CuttingData.WorkItems(i).Remaining
                If RowCount >= 1 Then MName = i : Zumix = "有り" : Exit For
            Next

            Select Case Zumix
                Case "無し"
                    Exit Do
                Case "有り"

            End Select

            ' Carries this pass's length forward for the reuse test at the top of the next pass.
            Quan = MatL
            LastMatL = PrevMatL
            ' Lets the form process paint and input messages during a long run.
            System.Windows.Forms.Application.DoEvents()

            ' If every stock entry is marked "無し", Materials(1) gets one more bar and a shortage
            ' is counted, so planning continues with the first stock length.
            Zumi = "残数なし"
            For i As Integer = 1 To AppState.Count06
                If CuttingData.Materials(i).Status = "有り" Then Zumi = "残数あり"
                AppState.CurrentProjectName = AppState.CurrentProjectName
            Next

            If Zumi = "残数なし" Then CuttingData.Materials(1).Available = 1 : CuttingData.Materials(1).ShortCount = (CuttingData.Materials(1).ShortCount + 1) : Named = "単純な素材の本数不足。" : AppState.CurrentProjectName = AppState.CurrentProjectName

            ' Zai is the length of the first stock entry still available and Seim the length of
            ' the first unfinished item. If no entry matches, the value from the previous pass is
            ' kept.
            For i As Integer = 1 To AppState.Count06
                If CuttingData.Materials(i).Available >= 1 Then Zai = CuttingData.Materials(i).Length : Exit For
            Next

            For i As Integer = 1 To AppState.Count05
                If CuttingData.WorkItems(i).Remaining >= 1 Then Seim = CuttingData.WorkItems(i).Length : Exit For
            Next

            ' When the first available bar is shorter than the first unfinished piece, one more
            ' bar of Materials(1) is granted and counted short. Errorc 5 and its reason are set
            ' only the first time.
            Errorc = 8
            If Zai < Seim Then
                PrevNo_Last = Dmy1
                CuttingData.Materials(1).Available = 1
                CuttingData.Materials(1).ShortCount = (CuttingData.Materials(1).ShortCount + 1)
                If Header = "未使用" Then
                    Errorc = 5
                    Header = "使用済み"
                    Named = "その行の製品が取れる素材が無かった。"
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                End If
            End If

        Loop
        ' Trims both arrays to the entries actually filled, so later code can use their upper
        ' bounds.
        ReDim Preserve CuttingData.Lines(CuttingData.LastLineIndex)
        ReDim Preserve CuttingData.LinkRecords(CuttingData.RowIndex)

        Dim NumP As Integer

        Select Case AppState.Path08
            Case "一般取合い"
                ' Summary block: each used stock entry is written as its number, length and used
                ' count, for example "03, 6000, 12", followed by the total of used counts.
                PrintLine(FilN, New String("-"c, 40))
                Dim numz As Integer
                numz = 0
                NumP = 0
                For i As Integer = 1 To AppState.Count06
                    If CuttingData.Materials(i).UsedCount >= 1 Then NumP = NumP + 1 : Str = NumP.ToString.PadLeft(2, "0"c) : Str = Str & "," & CuttingData.Materials(i).Length.ToString.PadLeft(5, " "c) : Str = Str & "," & CuttingData.Materials(i).UsedCount.ToString.PadLeft(3, " "c) : PrintLine(FilN, Str) : numz = numz + CuttingData.Materials(i).UsedCount
                Next

                Str = " 合計 = " & numz.ToString.PadLeft(4, " "c)
                PrintLine(FilN, Str)

                FileClose(FilN)

            Case "おまかせ取合い"
                ' The other modes leave here, skipping regrouping, saving, the view update, the
                ' shortage message and the report.
                Exit Sub
            Case "ベストおまかせ取合い"
                Exit Sub
        End Select

        Call RebuildItemGroups()

        ' The revision rises once per completed run; Text02 shows it as four digits, for example
        ' 12 becomes "0012".
        CuttingData.Layouts(AppState.Mode01).Revision = CuttingData.Layouts(AppState.Mode01).Revision + 1
        AppState.Text02 = CuttingData.Layouts(AppState.Mode01).Revision.ToString.PadLeft(4, "0"c)

        Call SaveDataFiles()

        AppState.CurrentProjectName = AppState.CurrentProjectName
        ' Form10 loads the detail grid from the current layout; "複合取合" computes usage totals
        ' instead.
        Select Case AppState.Path06
            Case "Form10"
                _currentCode = CuttingData.Layouts(AppState.Mode01).Code
                _codeText = CuttingData.Layouts(AppState.Mode01).CodeText
                FillDetailGrid()

            Case "複合取合"
                Call CalculateUsage()
                AppState.CurrentProjectName = AppState.CurrentProjectName

        End Select

        System.Windows.Forms.Cursor.Current = Cursors.Default

        ScanButton.Text = "再計画"

        ' Only Materials(1).ShortCount is checked, because every shortage branch above adds its
        ' bars to entry 1; Named holds the last reason set.
        Kekka = "不足材なし"
        If CuttingData.Materials(1).ShortCount >= 1 Then Kekka = "不足材あり"

        Select Case Kekka
            Case "不足材あり"
                Dim Pasre As String
                Pasre = ""
                Pasre = "予定された素材では、本数が不足しました。" & vbNewLine & vbNewLine
                Pasre = Pasre & "　不足理由 → " & Named & vbNewLine & vbNewLine
                Pasre = Pasre & "適当に素材を追加しました、ご確認下さい。" & vbNewLine & vbNewLine
                Pasre = Pasre & "不足材長 → " & CuttingData.Materials(1).Length.ToString & vbNewLine & vbNewLine
                Pasre = Pasre & "不足本数 → " & CuttingData.Materials(1).ShortCount.ToString & vbNewLine & vbNewLine
                MsgBox(Pasre, vbOKOnly, "素材が不足")
        End Select

        ' MsgBox is modal, so the report is exported only after the message is closed.
        Call ExportCutReport()

    End Sub

    '　Form10での取り合い終了後、複合取舎てきに取合てきを行う
    Private Sub CalculateUsage()
        ' Groups the planned lines by stock length and sums their bar counts. Each group is
        ' weighed with WeightCalculator using Padding10, and the weight of the last line's used
        ' part is set aside as Nox.
        Dim Honsu As Integer
        Dim Sozai As Single
        Dim Nagasa As Single
        Dim Omosa As Single
        Dim etuken As Integer
        Dim Ametian As String
        Dim Lena As Single
        Dim Amari As String
        Dim Bunkatsu As Integer
        Dim Range As Single
        Dim Nox As Single
        Dim Biko As String

        Dim bosuHA As Single
        Dim Seihin As Single
        Dim Setuzo As Integer
        Dim Range1 As Single
        Dim LastEKI As Single
        Dim ukouhin As Integer
        Dim Total As Single

        Amari = "" : Biko = ""
        ' GroupItems has room for one distinct bar length per planned line, starting at index 1.
        ReDim CuttingData.GroupItems(CuttingData.LastLineIndex)
        Lena = CuttingData.BaseLength
        For i As Integer = 1 To CuttingData.LastLineIndex

            bosuHA = CuttingData.Lines(i).FirstAmount
            Seihin = CuttingData.Lines(i).MaterialLength
            Setuzo = CuttingData.Lines(i).MaterialCount
            ' Range1 is the stock length minus NextLength; only the last line's value is used. For
            ' example, 6000 − 1200 gives 4800, weighed as one piece into Nox.
            Range1 = CuttingData.Lines(i).MaterialLength - CuttingData.Lines(i).NextLength
            Bunkatsu = CuttingData.Lines(i).SegmentCount

            ' A linear search over the groups so far: a matching length adds this line's count,
            ' otherwise a new group is added at the next index.
            Select Case i
                Case 1
                    CuttingData.GroupCount = 1

                    CuttingData.GroupItems(CuttingData.GroupCount).Length = Seihin
                    CuttingData.GroupItems(CuttingData.GroupCount).Quantity = Setuzo

                Case Else
                    Ametian = "不一致"

                    For j As Integer = 1 To CuttingData.GroupCount
                        LastEKI = CuttingData.GroupItems(j).Length
                        If LastEKI = Seihin Then Ametian = "一致" : etuken = j : Exit For
                    Next

                    Select Case Ametian
                        Case "一致"
                            CuttingData.GroupItems(etuken).Quantity = CuttingData.GroupItems(etuken).Quantity + Setuzo

                        Case "不一致"
                            CuttingData.GroupCount = CuttingData.GroupCount + 1
                            CuttingData.GroupItems(CuttingData.GroupCount).Length = Seihin
                            CuttingData.GroupItems(CuttingData.GroupCount).Quantity = Setuzo
                    End Select
            End Select

            If i = CuttingData.LastLineIndex Then

                Sozai = AppState.Padding10
                Nagasa = Range1
                Honsu = 1
                WeightCalculator.CalculateWeight(Sozai, Nagasa, Honsu, Omosa)

                Nox = Omosa

            End If

        Next

        ' Cuts GroupItems back to the groups found before sorting them by length.
        ReDim Preserve CuttingData.GroupItems(CuttingData.GroupCount)
        SortCutItemsByLength()
        ukouhin = 0 : Range = 0
        ' Range accumulates the weight of each group's length times its quantity; ukouhin counts
        ' the bars.
        For i As Integer = 1 To CuttingData.GroupCount

            Total = CuttingData.GroupItems(i).Length
            ukouhin = ukouhin + CuttingData.GroupItems(i).Quantity

            Sozai = AppState.Padding10
            Nagasa = Total
            Honsu = CuttingData.GroupItems(i).Quantity
            WeightCalculator.CalculateWeight(Sozai, Nagasa, Honsu, Omosa)

            Range = Range + Omosa
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next

        ' Padding11 as a percentage of Range, rounded to one decimal by Int(x*10+0.5)/10. For
        ' example, 87.46 gives Int(875.1) = 875, which becomes 87.5. Padding21 repeats this with
        ' Nox taken off Range.
        AppState.Padding20 = (AppState.Padding11 / Range) * 100
        AppState.Padding20 = (Int(AppState.Padding20 * 10 + 0.5) / 10)
        AppState.Padding21 = AppState.Padding11 / (Range - Nox) * 100
        AppState.Padding21 = (Int(AppState.Padding21 * 10 + 0.5) / 10)
        ' Keeps the total group weight for later use by the form.
        _leftover = Range
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

End Class
