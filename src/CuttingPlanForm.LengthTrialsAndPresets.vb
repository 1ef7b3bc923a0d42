' Searches stock lengths and cutting allowances for the best yield, then manages the product
' marks, presets and files around that search. RunCombinedCutting runs ten allowance trials for
' each stock length, each through RunNesting and WeightCalculator, and ranks them with
' SortCutByYield. It lists them in ResultListForm and reruns nesting with the top entry. Column 5
' of MainGrid holds a "○" mark per product, and SelectNextTarget and FindNextMarkedRow walk those
' marks in a circle. Nearly all state is shared through the AppState and CuttingData globals. The
' slot handlers must set _pageNumber before LoadSlotIntoFields or SaveFieldsToSlot uses it to pick
' one of the five presets.
Partial Public Class CuttingPlanForm
    Inherits Form

    ''' <summary>
    ''' Preset slots used at indexes 1 to 5 only. It must be allocated to at least index 5 before
    ''' any slot or name handler runs.
    ''' </summary>
    Public Items() As ConditionItem

    ''' <summary>
    ''' Preset slot (1 to 5) chosen by the last slot button, read by LoadSlotIntoFields and
    ''' SaveFieldsToSlot.
    ''' </summary>
    Private _pageNumber As Short
    ''' <summary>
    ''' Material name of the slot or name box last touched. Loading a slot sets it, but no text box
    ''' shows it.
    ''' </summary>
    Private _customerName As String
    ''' <summary>
    ''' Product index where FindNextMarkedRow stopped. Unlike AppState.Mode01, it is left pointing
    ''' at the loaded row.
    ''' </summary>
    Private _copyCount As Short

    ''' <summary>
    ''' Tries stock lengths in 1000 steps from the first candidate up to the 13000 entry, and ten
    ''' allowances for each, giving at most 60 trials. Each trial's yield goes into PlanResults, the
    ''' list is sorted best first, and the top entry drives a final general nesting run.
    ''' </summary>
    Private Sub RunCombinedCutting()
        Dim result As String
        result = ""

        ' ValidateSelection fills result. Only "実施不可能" stops the run, so any other value, even an
        ' empty one, lets it proceed.
        Call ValidateSelection(result)
        Select Case result
            Case "実施可能" 'OK
            Case "実施不可能"
                ScanButton.Focus() : Exit Sub
        End Select

        ' The weight loop below overwrites CycleLength with Padding10 on every used stock, so the
        ' entry value is put back at the end.
        Dim savedCycle As Single = CuttingData.CycleLength  'サイクル数保存

        Call MaterialPlanForm.ResetGrid()
        MaterialPlanForm.DetailList.Items.Clear()

        Dim firstLen As Single = CuttingData.Products(1).Length
        Dim tmp, stcale, encaler, lenstart As Single
        Dim encalel As Integer
        ' The start is the first product length adjusted by Count02 minus Count01. Example: 5400
        ' with no adjustment gives tmp 5, encalel 6000 (7000 or less), so encaler 8000. 9300 gives
        ' encalel 10000 and keeps it.
        lenstart = firstLen + AppState.Count02 - AppState.Count01
        tmp = Int(lenstart / 1000)

        encalel = tmp * 1000 + 1000
        If encalel <= 7000 Then   '切断刃12mmのため
            encaler = 8000
        Else
            encaler = encalel
        End If

        ' One step below the first trial length, because the loop adds 1000 before each pass. From
        ' 8000 the passes are 8000 to 13000, six passes of ten trials, which is why the bar
        ' maximum is 60.
        stcale = encaler - 1000
        ' Holds up to 200 trials, well above the 60 the loop can produce. Entries are used from
        ' index 1.
        ReDim CuttingData.PlanResults(200)

        Dim icount As Integer = 0
        ' Allowance on entry. Each trial offsets from it, and it is restored after the final
        ' nesting run.
        Dim lenstore As Single = AppState.Padding17

        ' The bar is driven late-bound through Object. cntr rises once per trial and never passes
        ' the maximum of 60.
        Dim bar As Object
        bar = LoadProgressBar
        With bar
            .Visible = True
            .Minimum = 1
            .Maximum = 60
            .Step = 1 / 60
        End With
        Dim cntr As Short = 0

        Dim dg As Single
        Dim stx As Single
        Dim sty As Integer
        Dim resultLen As Single

        Do
            stcale = stcale + 1000
            AppState.Padding17 = lenstore

            For trial As Integer = 1 To 10 Step 1
                cntr += 1

                bar.Value = cntr

                ' Trial allowances are the entry value plus 0, 1.5, up to 13.5 (trial 10 adds 1.5
                ' × 9).
                AppState.Padding17 = lenstore + 1.5 * (trial - 1)

                dg = stcale
                ' 6000 to 12000 means one stock spec of that length. 13000 means two specs, 12000
                ' and 10000. Any other length matches no case and leaves MaterialSpecs as they
                ' were.
                Select Case dg
                    Case 6000 To 12000
                        AppState.Count06 = 1
                        ReDim Preserve CuttingData.MaterialSpecs(AppState.Count06)
                        CuttingData.MaterialSpecs(1).Length = stcale
                        CuttingData.MaterialSpecs(1).StockCount = 9999
                        CuttingData.MaterialSpecs(1).LimitCount = 9999

                    Case 13000
                        AppState.Count06 = 2
                        ReDim Preserve CuttingData.MaterialSpecs(AppState.Count06)
                        CuttingData.MaterialSpecs(1).Length = 12000
                        CuttingData.MaterialSpecs(1).StockCount = 9999
                        CuttingData.MaterialSpecs(1).LimitCount = 9999
                        CuttingData.MaterialSpecs(2).Length = 10000
                        CuttingData.MaterialSpecs(2).StockCount = 9999
                        CuttingData.MaterialSpecs(2).LimitCount = 9999

                End Select

                Call RefreshCandidateGrid()


                icount = icount + 1

                ' RunNesting runs once per trial with this label. The final run after sorting uses
                ' "一般取合い" instead.
                AppState.Path08 = "おまかせ取合い"
                Call RunNesting()

                ' Flag03 sums the computed weight over every stock spec that nesting used at least
                ' once. It becomes the divisor of the yield.
                AppState.Flag03 = 0
                For n As Integer = 1 To AppState.Count06 Step 1
                    If CuttingData.NestResults(n).UsedCount >= 1 Then
                        stx = CuttingData.NestResults(n).Length
                        sty = CuttingData.NestResults(n).UsedCount

                        ' Rounds the nested length to one decimal place. Example: 8000.06 gives
                        ' Int(80001.1) = 80001, so 8000.1.
                        CuttingData.InputLength = Int(stx * 10 + 0.5) / 10

                        ' The weight is computed with the Padding10 cycle, then the quantity is
                        ' set and ComputeTotal fills OutputWeight.
                        CuttingData.CycleLength = AppState.Padding10
                        WeightCalculator.ApplyRoundingMode()
                        resultLen = CuttingData.OutputLength
                        CuttingData.InputCount = sty
                        WeightCalculator.ComputeTotal()

                        AppState.Flag03 = AppState.Flag03 + CuttingData.OutputWeight

                    End If
                Next

                ' Yield in percent, Padding11 over total used weight. Example: 450 and 500 give
                ' 90.
                AppState.Padding20 = (AppState.Padding11 / AppState.Flag03) * 100

                CuttingData.PlanResults(icount).MaterialLength = stcale
                CuttingData.PlanResults(icount).YieldRate = AppState.Padding20
                CuttingData.PlanResults(icount).CutAllowance = AppState.Padding17

            Next

            ' The 13000 pass (both stock lengths together) is the last length tried.
            If stcale >= 13000 Then Exit Do

            ' Lets the form repaint and update the bar between stock-length passes.
            System.Windows.Forms.Application.DoEvents()

        Loop

        bar.Visible = False
        ' Sorts highest yield first, so PlanResults(1) is the plan applied below.
        Call SortCutByYield(icount)

        '表１作成
        Dim kyw As String
        kyw = "No,  歩留  切断代  素材長さ"
        With ResultListForm.ResultList
            .Items.Clear()
            .Items.Add(kyw)
            .Items.Add(" ")
        End With

        Dim wdc As String = ""
        For k As Integer = 1 To icount
            ' Yield is rounded to one decimal, and ".0" is added when the Decimal prints as a
            ' whole number. Example: 87.26 becomes 87.3, and 90 prints "90" and becomes "90.0".
            Dim syz As New Decimal(Int(CuttingData.PlanResults(k).YieldRate * 10 + 0.5) / 10)
            Dim zz As String = syz.ToString
            Dim ss As Integer = zz.IndexOf(".")
            If ss = -1 Then zz = zz & ".0"

            Dim lenc As Single = CuttingData.PlanResults(k).CutAllowance
            ' Allowance padded to width 4 to keep columns aligned: 3.5 gives " 3.5", 13.5 stays
            ' "13.5".
            Dim wl As String = Format(lenc, "0.0")
            wl = wl.PadLeft(4, " ")

            kyw = k.ToString.PadLeft(3, "0") & "   " & zz & "  " & wl & "   "

            ' Lengths up to 12000 print right-aligned in 6 characters, 13000 prints as the 10 m
            ' and 12 m pair, and any other length adds nothing.
            Select Case CuttingData.PlanResults(k).MaterialLength
                Case Is <= 12000
                    wdc = CuttingData.PlanResults(k).MaterialLength.ToString
                    kyw = kyw & wdc.PadLeft(6, " ")
                Case 13000
                    wdc = "10と12m"
                    kyw = kyw & wdc
            End Select

            ResultListForm.ResultList.Items.Add(kyw)
        Next

        ' Rebuilds the stock specs and allowance from the best-ranked trial in the same way as
        ' inside the trial loop.
        stcale = CuttingData.PlanResults(1).MaterialLength
        AppState.Padding17 = CuttingData.PlanResults(1).CutAllowance

        Select Case stcale
            Case 6000 To 12000
                AppState.Count06 = 1
                ReDim Preserve CuttingData.MaterialSpecs(AppState.Count06)
                CuttingData.MaterialSpecs(1).Length = stcale
                CuttingData.MaterialSpecs(1).StockCount = 9999
                CuttingData.MaterialSpecs(1).LimitCount = 9999

            Case 13000
                AppState.Count06 = 2
                ReDim Preserve CuttingData.MaterialSpecs(AppState.Count06)
                CuttingData.MaterialSpecs(1).Length = 12000
                CuttingData.MaterialSpecs(1).StockCount = 9999
                CuttingData.MaterialSpecs(1).LimitCount = 9999
                CuttingData.MaterialSpecs(2).Length = 10000
                CuttingData.MaterialSpecs(2).StockCount = 9999
                CuttingData.MaterialSpecs(2).LimitCount = 9999

        End Select

        Call RefreshCandidateGrid()

        MessageLabel.Text = ""
        MessageLabel.Visible = False
        LoadProgressBar.Visible = False

        ' The final run uses the best length and allowance under the general label, so the shown
        ' nesting matches row 001 of the table.
        AppState.Path08 = "一般取合い"
        Call RunNesting()

        ' Lets ImportButton start SelectNextTarget, which hides it again when no marked product
        ' remains.
        ImportButton.Visible = True
        CuttingData.CycleLength = savedCycle
        ' The best allowance is used only for the run above. Afterwards Padding17 and NameTextBox
        ' return to the entry value.
        AppState.Padding17 = lenstore
        NameTextBox.Text = AppState.Padding17
    End Sub

    ''' <summary>
    ''' Sorts PlanResults(1..stp) by YieldRate in descending order with a shell sort. Gaps halve
    ''' from stp\2 down to 1, and each gap repeats swap passes until one pass swaps nothing.
    ''' Example: 60 entries use gaps 30, 15, 7, 3 and 1.
    ''' </summary>
    Private Sub SortCutByYield(ByVal stp As Object)

        ReDim CuttingData.SwapBuffer(1)

        Dim st As Single
        Dim chg, tr As Single
        Dim gcs, start, gend As Single
        gcs = 1
        st = stp
        gend = st
        start = CLng(gend) \ 2
        Do Until start <= 0
            tr = gend - start
            Do
                chg = 0
                For gcs = 1 To tr
                    ' Strict less-than puts the larger yield first. SwapBuffer(1) is the temporary
                    ' for the exchange.
                    If CuttingData.PlanResults(CInt(gcs)).YieldRate < CuttingData.PlanResults(CInt(gcs + start)).YieldRate Then

                        CuttingData.SwapBuffer(1) = CuttingData.PlanResults(CInt(gcs))
                        CuttingData.PlanResults(CInt(gcs)) = CuttingData.PlanResults(CInt(gcs + start))
                        CuttingData.PlanResults(CInt(gcs + start)) = CuttingData.SwapBuffer(1)

                        chg = gcs
                    End If
                Next
                ' The next pass stops before the last swap position minus the gap. chg = 0 ends
                ' this gap.
                tr = chg - start
            Loop Until chg = 0

            start = CLng(start) \ 2
        Loop
    End Sub


    ''' <summary>
    ''' Marks every product row, then resets the tally and material grids. Setting _statusText to
    ''' "非表示" makes the print button refuse until a product is shown again.
    ''' </summary>
    Private Sub OnSelectAllClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        For gsp As Integer = 1 To CuttingData.ProductCount Step 1
            Dim gjg As Integer = gsp - 1

            ' Product p sits on grid row p-1. Column 5 is the mark column tested throughout the
            ' form.
            Me.MainGrid.Item(5, gjg).Value = "○"

        Next

        AppState.StatusNote = "未選択"            'はじめは、対象はない

        Dim c As Integer

        c = 0
        MainGrid.CurrentCell = MainGrid.Item(1, c)

        If AppState.Count05 > 1 Then
            Call ResetTallyGrid()
        End If

        Call MaterialPlanForm.ResetGrid()

        _statusText = "非表示"


    End Sub

    Private Sub OnClearAllClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearButton.Click

        Call ClearAllMarks()

    End Sub

    ''' <summary>
    ''' Blanks every mark with a space. Mark tests compare only with "○", so space and empty both
    ''' mean unmarked.
    ''' </summary>
    Private Sub ClearAllMarks()

        For gsp As Integer = 1 To CuttingData.ProductCount Step 1
            Dim gjg As Integer = gsp - 1

            Me.MainGrid.Item(5, gjg).Value = " "

        Next

        AppState.StatusNote = "未選択"

        Me.SecondaryGrid.ClearSelection()

        If AppState.Count05 > 1 Then
            Call ResetTallyGrid()
        End If

        Call MaterialPlanForm.ResetGrid()

        _statusText = "非表示"


    End Sub

    Private Sub OnNextTargetClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportButton.Click

        Call SelectNextTarget()

    End Sub


    ''' <summary>
    ''' Clears the mark of the current product, then searches forward in a circle for the next "○"
    ''' row. It makes that row current, loads its tally from its export folder and runs RunAutoFit.
    ''' </summary>
    Private Sub SelectNextTarget()

        If AppState.Count05 > 1 Then
            Call ResetTallyGrid()
        End If

        ' The current row is unmarked first, so the search cannot return to it.
        MainGrid(5, AppState.Mode01 - 1).Value = " "

        Dim kjc As Short
        Dim kals As Short = AppState.Mode01
        Dim darea As Short = AppState.Mode01
        Dim msg As String = "選択対象が無い"

        kjc = 0
Pnt1:
        kjc = kjc + 1
        kals = kals + 1

        ' Wraps past the last product back to product 1.
        If kals > CuttingData.ProductCount Then kals = 1

        If MainGrid(5, kals - 1).Value = "○" Then
            msg = "選択対象はあった"
            GoTo Pnt2
        End If

        ' Stops as not found once the scan is back at the start after more than three steps.
        ' Example: 5 products from product 2 check 3, 4, 5, 1, then stop at 2 on step 5. With 2
        ' products it goes round twice.
        If kjc > 3 And kals = darea Then GoTo Pnt2

        GoTo Pnt1

Pnt2:
        Dim kyw As String
        Select Case msg
            Case "選択対象はあった"
            Case "選択対象が無い"
                kyw = "材料計画の対象ｻｲｽﾞが分かりません。" _
                            & vbCrLf & vbCrLf
                kyw = kyw & " 『 部材ｻｲｽﾞ 』 欄内のｻｲｽﾞをｸﾘｯｸして下さい。" _
                            & vbCrLf & vbCrLf
                MsgBox(kyw, , "対象ｻｲｽﾞが未選択")
                MainGrid.ClearSelection()
                ' With nothing marked left, the button that started this search is hidden.
                ImportButton.Visible = False
                Exit Sub
        End Select

        AppState.Mode01 = kals

        MainGrid.CurrentCell = MainGrid.Item(1, AppState.Mode01 - 1)

        Call ResetTallyGrid()

        ' Folder of the chosen product under the export folder, set before RefreshTally reads it.
        AppState.Text01 = AppState.ExportFolder & "\" & CuttingData.ProductList(AppState.Mode01).FolderName
        Call RefreshTally()

        Call RunAutoFit()


    End Sub

    ''' <summary>
    ''' Checks the preconditions for combined cutting, clears the material grid and hands over to
    ''' CuttingForm. Count05 is copied to Count09 first, even when a check fails.
    ''' </summary>
    Private Sub OnStartCombinedCutClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        AppState.Count09 = AppState.Count05

        Dim kyw As String
        ' Count06 is the number of stock specs, and Mode01 the current product. Either being 0
        ' blocks the run.
        If AppState.Count06 = 0 Or AppState.Mode01 = 0 Then
            kyw = "取り合い対象の製品と" _
                          & vbCrLf & vbCrLf
            kyw = kyw & "必要な素材を選択して下さい。" _
                          & vbCrLf & vbCrLf
            MsgBox(kyw, , "複合取合いの実施条件")
            Exit Sub
        End If

        Dim step2 As String
        step2 = MainGrid(5, AppState.Mode01 - 1).Value

        ' The current product must still carry the "○" mark.
        Select Case step2
            Case "○"
            Case Else
                kyw = ""
                kyw = kyw & "現在その行は、取合の対象ではありません。" _
                          & vbCrLf & vbCrLf
                kyw = kyw & "再度ｸﾘｯｸし、取合対象『○』として下さい。" _
                          & vbCrLf & vbCrLf
                MsgBox(kyw, , "3614_複合取合いの実施条件不備")
                Exit Sub
        End Select

        ' Only the "not selected" value blocks. Any other Text12 value passes.
        Select Case AppState.Text12
            Case "表１への新入を許可する"
            Case "表１が未選択のため許可しない"
                kyw = "取り合い対象の製品が選択されていません。" _
                          & vbCrLf & vbCrLf
                MsgBox(kyw, , "複合取合いの実施条件")
                Exit Sub
        End Select


        ' Leaves a single blank row, 19 high, with columns 0 to 11 emptied.
        MaterialPlanForm.MaterialGrid.RowCount = 1

        For y As Integer = 1 To MaterialPlanForm.MaterialGrid.RowCount Step 1

            MaterialPlanForm.MaterialGrid.Rows(y - 1).Height = 19
            For x As Integer = 0 To 11
                MaterialPlanForm.MaterialGrid.Item(x, y - 1).Value = ""
            Next

        Next
        MaterialPlanForm.MaterialGrid.ClearSelection()

        _statusText = "非表示"

        ' Hides this form and its two companion forms before showing CuttingForm.
        Me.Hide()
        MaterialPlanForm.Hide()
        ResultListForm.Hide()
        CuttingForm.Show()

    End Sub

    ''' <summary>
    ''' For each product with SelectionNo 1 or more, renames its .I, .J and .M files in the product
    ''' folder to the Option07 base name, then copies them to the report folder. The copy overwrites
    ''' existing files and keeps the renamed ones in place.
    ''' </summary>
    Private Sub RenameAndCopyCutFiles()
        Dim mno As Integer
        Dim eky, jko, jkw As String
        Dim srcI, srcJ, srcM As String
        Dim nameI, nameJ, nameM As String

        For c As Integer = 1 To CuttingData.ProductCount Step 1
            mno = CuttingData.ProductList(c).SelectionNo
            Select Case mno
                Case 0
                Case Is >= 1
                    AppState.Count08 = CuttingData.ProductList(c).FileNumber
                    eky = AppState.ExportFolder & "\" & CuttingData.ProductList(c).FolderName

                    ' Old names are the file number padded to 4 digits plus the extension and
                    ' product index padded to 2. Example: file 37, product 3 gives "0037.I03",
                    ' which becomes Option07 & ".I03".
                    jko = AppState.Count08.ToString.PadLeft(4, "0")

                    jkw = jko & ".I" & c.ToString.PadLeft(2, "0")
                    srcI = eky & "\" & jkw
                    nameI = AppState.Option07 & ".I" & c.ToString.PadLeft(2, "0")
                    ' RenameFile takes only a new name, so the file stays in the product folder.
                    ' It throws if the source is missing or the new name already exists.
                    My.Computer.FileSystem.RenameFile(srcI, nameI)

                    jkw = jko & ".J" & c.ToString.PadLeft(2, "0")
                    srcJ = eky & "\" & jkw
                    nameJ = AppState.Option07 & ".J" & c.ToString.PadLeft(2, "0")
                    My.Computer.FileSystem.RenameFile(srcJ, nameJ)

                    jkw = jko & ".M" & c.ToString.PadLeft(2, "0")
                    srcM = eky & "\" & jkw
                    nameM = AppState.Option07 & ".M" & c.ToString.PadLeft(2, "0")
                    My.Computer.FileSystem.RenameFile(srcM, nameM)


                    '以下、コピーで元は残しておく
                    Dim ole As String 'ｺﾋﾟｰ元
                    ' Copies use the new names, so they must come after the renames.
                    ole = eky & "\" & nameI

                    Dim tcs1 As String
                    tcs1 = AppState.ReportFolder & "\" & nameI
                    My.Computer.FileSystem.CopyFile(ole, tcs1, True)

                    Dim ole1 As String 'ｺﾋﾟｰ元
                    ole1 = eky & "\" & nameJ

                    Dim tcs11 As String
                    tcs11 = AppState.ReportFolder & "\" & nameJ
                    My.Computer.FileSystem.CopyFile(ole1, tcs11, True)

                    Dim ole2 As String 'ｺﾋﾟｰ元
                    ole2 = eky & "\" & nameM

                    Dim tcs As String
                    tcs = AppState.ReportFolder & "\" & nameM
                    My.Computer.FileSystem.CopyFile(ole2, tcs, True)

                    Dim tcs2 As String
                    tcs2 = AppState.Option07 & ".Q" & c.ToString.PadLeft(2, "0")

                    Dim ednm As String
                    ednm = AppState.ReportFolder & "\" & tcs2

            End Select

        Next

    End Sub

    ''' <summary>
    ''' Reads every fixed-length record of the random-access file Snm and writes one text line per
    ''' record to Dnm. It warns once if a start or end record number exceeds 1000.
    ''' </summary>
    Private Sub WriteIndexFile(ByVal Snm As Object, ByVal Dnm As Object)

        AppState.Option06 = Snm

        Dim out As Integer
        out = FreeFile()
        FileOpen(out, AppState.Option06, OpenMode.Random, , , Len(CuttingData.IndexRecord))

        Dim flle As Integer
        ' Record count is the file length divided by record length. A trailing partial record is
        ' not read.
        flle = LOF(out) \ Len(CuttingData.IndexRecord)

        Dim dir, table As String
        Dim wrok As Integer
        Dim strt, lend As Integer
        Dim lcnt As Short
        Dim msgk As String
        Dim meth As String

        dir = Dnm
        wrok = FreeFile()
        ' Output mode creates Dnm or replaces what it held.
        FileOpen(wrok, dir, OpenMode.Output)

        meth = "ﾒｯｾｰｼﾞ未出力"
        lcnt = 1000

        For lp As Integer = 1 To flle Step 1
            FileGet(out, CuttingData.IndexRecord, lp)

            strt = CuttingData.IndexRecord.StartRecord
            lend = CuttingData.IndexRecord.EndRecord


            ' Each line is "number,start,end" with each field padded to 4, for example "   1,   5,
            ' 12".
            table = lp.ToString.PadLeft(4, " ")
            table = table & "," & strt.ToString.PadLeft(4, " ")
            table = table & "," & lend.ToString.PadLeft(4, " ")
            PrintLine(wrok, table)

            ' meth makes the warning appear only for the first bad record. Later bad records are
            ' still written, but without a message.
            If strt > lcnt Or lend > lcnt Then
                If meth = "ﾒｯｾｰｼﾞ未出力" Then
                    msgk = lp.ToString.PadLeft(4, " ") & " 行のﾚｺｰﾄﾞ番号がおかしい！！" _
                    & vbCrLf & vbCrLf & "  ｽﾀｰﾄRec → " _
                    & strt.ToString.PadLeft(4, " ") & vbCrLf & vbCrLf & "  ｴﾝﾄﾞRec → " _
                    & lend.ToString.PadLeft(4, " ") & vbCrLf & vbCrLf
                    MsgBox(msgk, , "7477 ｲﾝﾃﾞｯｸｽﾌｧｲﾙの連番がおかしい")

                    meth = "ﾒｯｾｰｼﾞ出力済み"

                End If
            End If

        Next

        FileClose(out)

        FileClose(wrok)


    End Sub

    ''' <summary>
    ''' Hands the current grid row's product to ReportForm after checking that a product is being
    ''' shown.
    ''' </summary>
    Private Sub OnOpenPrintViewClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles RunButton.Click
        Dim otno As String
        Dim toskb As String

        ' _statusText is set to "非表示" by the select, clear and combined-cut handlers. While it
        ' holds that value, printing is refused.
        If _statusText = "非表示" Then
            Dim kyw As String = "ボタン 『 表示 』 を押して" _
                          & vbCrLf & vbCrLf
            kyw = kyw & "印刷対象の製品を、表示して下さい。" _
                          & vbCrLf & vbCrLf
            MsgBox(kyw, , "印刷対象が非表示")
            Exit Sub
        End If

        ' The current grid row (0-based) becomes the 1-based product index.
        AppState.Mode01 = MainGrid.CurrentRow.Index + 1
        toskb = Trim(CuttingData.ProductList(AppState.Mode01).Category)
        otno = Trim(CuttingData.ProductList(AppState.Mode01).OrderNo)

        ' Text17 and Text18 both take the Lines entry of the product.
        AppState.Text17 = AppState.Lines(AppState.Mode01)
        AppState.Text18 = AppState.Text17

        AppState.Text19 = Trim(CuttingData.ProductList(AppState.Mode01).DrawingName)
        Me.Hide()
        MaterialPlanForm.Hide()
        ResultListForm.Hide()
        AppState.Text15 = "未完了"

        AppState.Text16 = "Form10"

        ' Text15 and Text16 are set before ReportForm is shown, and this form stays hidden.
        ReportForm.Show()

    End Sub

    ''' <summary>
    ''' Each slot button sets its slot number, 1 to 5, and loads that preset.
    ''' </summary>
    Private Sub OnSlot1Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        _pageNumber = 1

        Call LoadSlotIntoFields()

    End Sub
    Private Sub OnSlot2Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        _pageNumber = 2

        Call LoadSlotIntoFields()

    End Sub
    Private Sub OnSlot3Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        _pageNumber = 3

        Call LoadSlotIntoFields()

    End Sub
    Private Sub OnSlot4Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemove.Click
        _pageNumber = 4

        Call LoadSlotIntoFields()

    End Sub
    Private Sub OnSlot5Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        _pageNumber = 5

        Call LoadSlotIntoFields()

    End Sub

    ''' <summary>
    ''' Copies the preset into AppState fields and then into the text boxes.
    ''' </summary>
    Private Sub LoadSlotIntoFields()

        _customerName = Items(_pageNumber).MaterialName

        AppState.Padding17 = Items(_pageNumber).Width
        AppState.Count01 = Items(_pageNumber).Count
        AppState.Count02 = Items(_pageNumber).Kind
        AppState.Padding18 = Items(_pageNumber).Depth
        AppState.Count03 = Items(_pageNumber).Index
        AppState.Padding19 = Items(_pageNumber).Height
        ' Count04 mirrors the loaded index, so saving right after loading writes the same index
        ' back.
        AppState.Count04 = AppState.Count03

        NameTextBox.Text = AppState.Padding17
        AddressTextBox.Text = AppState.Count01
        EmailTextBox.Text = AppState.Count02
        CityTextBox.Text = AppState.Padding18
        CountryTextBox.Text = AppState.Padding19
        CodeTextBox.Text = AppState.Count03

    End Sub

    ''' <summary>
    ''' Each save button sets its slot number, 1 to 5, and stores the current AppState values into
    ''' that preset.
    ''' </summary>
    Private Sub OnSaveSlot1Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.Click
        _pageNumber = 1

        Call SaveFieldsToSlot()

    End Sub
    Private Sub OnSaveSlot2Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUnitSelect.Click
        _pageNumber = 2

        Call SaveFieldsToSlot()

    End Sub
    Private Sub OnSaveSlot3Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        _pageNumber = 3

        Call SaveFieldsToSlot()

    End Sub
    Private Sub OnSaveSlot4Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        _pageNumber = 4

        Call SaveFieldsToSlot()

    End Sub
    Private Sub OnSaveSlot5Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevious.Click
        _pageNumber = 5

        Call SaveFieldsToSlot()

    End Sub

    ''' <summary>
    ''' Reads AppState, not the text boxes. The name is not written here; the name boxes store it on
    ''' Enter. Index comes from Count04.
    ''' </summary>
    Private Sub SaveFieldsToSlot()

        Items(_pageNumber).Width = AppState.Padding17
        Items(_pageNumber).Count = AppState.Count01
        Items(_pageNumber).Kind = AppState.Count02
        Items(_pageNumber).Depth = AppState.Padding18
        Items(_pageNumber).Height = AppState.Padding19
        Items(_pageNumber).Index = AppState.Count04

    End Sub

    ''' <summary>
    ''' Enter in the slot 1 name box stores its text as slot 1's material name. Each of the four
    ''' handlers below does the same for slots 2 to 5.
    ''' </summary>
    Private Sub OnSlot1NameKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCount.KeyPress
        Dim kyw As String = e.KeyChar
        Select Case e.KeyChar
            Case Chr(Keys.Return)
                ' Replacing the Enter character with a null char keeps it out of the box.
                e.KeyChar = ChrW(0)

                ' Empty text is ignored, and the slot keeps its previous name.
                Select Case TextBoxCount.Text
                    Case ""
                    Case Else
                        _customerName = TextBoxCount.Text
                        Items(1).MaterialName = _customerName
                        Call ResetNameBoxColors()
                End Select
        End Select

    End Sub


    ''' <summary>
    ''' Clicking a name box highlights it alone in WarningColor until Enter commits it. The name
    ''' boxes below do the same for their slots.
    ''' </summary>
    Private Sub OnSlot1NameMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxCount.MouseClick
        Call ResetNameBoxColors()
        _customerName = TextBoxCount.Text
        TextBoxCount.BackColor = AppState.WarningColor
    End Sub

    Private Sub OnSlot2NameKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxPitch.KeyPress
        Dim kyw As String = e.KeyChar
        Select Case e.KeyChar
            Case Chr(Keys.Return)
                e.KeyChar = ChrW(0)

                Select Case TextBoxPitch.Text
                    Case ""
                    Case Else
                        _customerName = TextBoxPitch.Text
                        Items(2).MaterialName = _customerName
                        Call ResetNameBoxColors()
                End Select
        End Select

    End Sub

    Private Sub OnSlot2NameMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxPitch.MouseClick
        Call ResetNameBoxColors()
        _customerName = TextBoxPitch.Text
        TextBoxPitch.BackColor = AppState.WarningColor

    End Sub

    Private Sub OnSlot3NameKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxWeight.KeyPress
        Dim kyw As String = e.KeyChar
        Select Case e.KeyChar
            Case Chr(Keys.Return)
                e.KeyChar = ChrW(0)

                Select Case TextBoxWeight.Text
                    Case ""
                    Case Else
                        _customerName = TextBoxWeight.Text
                        Items(3).MaterialName = _customerName
                        Call ResetNameBoxColors()
                End Select
        End Select

    End Sub

    Private Sub OnSlot3NameMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxWeight.MouseClick
        Call ResetNameBoxColors()
        _customerName = TextBoxWeight.Text
        TextBoxWeight.BackColor = AppState.WarningColor

    End Sub

    Private Sub OnSlot4NameKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLength.KeyPress
        Dim kyw As String = e.KeyChar
        Select Case e.KeyChar
            Case Chr(Keys.Return)
                e.KeyChar = ChrW(0)

                Select Case TextBoxLength.Text
                    Case ""
                    Case Else
                        _customerName = TextBoxLength.Text
                        Items(4).MaterialName = _customerName
                        Call ResetNameBoxColors()
                End Select
        End Select

    End Sub

    Private Sub OnSlot4NameMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxLength.MouseClick

        Call ResetNameBoxColors()
        _customerName = TextBoxLength.Text
        TextBoxLength.BackColor = AppState.WarningColor

    End Sub

    Private Sub OnSlot5NameKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxFactor.KeyPress
        Dim kyw As String = e.KeyChar
        Select Case e.KeyChar
            Case Chr(Keys.Return)
                e.KeyChar = ChrW(0)

                Select Case TextBoxFactor.Text
                    Case ""
                    Case Else
                        _customerName = TextBoxFactor.Text
                        Items(5).MaterialName = _customerName
                        Call ResetNameBoxColors()
                End Select
        End Select
    End Sub

    Private Sub OnSlot5NameMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBoxFactor.MouseClick
        Call ResetNameBoxColors()
        _customerName = TextBoxFactor.Text
        TextBoxFactor.BackColor = AppState.WarningColor
    End Sub

    ''' <summary>
    ''' Returns all five name boxes to the normal background.
    ''' </summary>
    Private Sub ResetNameBoxColors()

        TextBoxCount.BackColor = AppState.BackgroundColor
        TextBoxPitch.BackColor = AppState.BackgroundColor
        TextBoxWeight.BackColor = AppState.BackgroundColor
        TextBoxLength.BackColor = AppState.BackgroundColor
        TextBoxFactor.BackColor = AppState.BackgroundColor

    End Sub

    ''' <summary>
    ''' Clicking the detail grid only shows how to display nesting results.
    ''' </summary>
    Private Sub ShowAltClickHint(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailGrid.Click

        Dim kyw As String = ""

        kyw = kyw & "取合結果を表示する時は、『 Alt 』 キーを押したまま" _
                      & vbCrLf & vbCrLf
        kyw = kyw & "    部材サイズ欄をマウスでクリックして下さい。" _
                      & vbCrLf & vbCrLf & vbCrLf
        kyw = kyw & "　または部材サイズ欄の最右列をクリックして下さい。" _
                      & vbCrLf & vbCrLf


        MsgBox(kyw, , "7741_部材ｻｲｽﾞ欄をｸﾘｯｸ")

    End Sub
    Private Sub OnShowClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonStart.Click
        ' 表示: the print check (OnOpenPrintViewClicked) asks for this button to show a product again.
        FindNextMarkedRow()
    End Sub

    ''' <summary>
    ''' Starting at the current product itself, finds the first row that is marked "○" and has a
    ''' file number of 1 or more. It loads that product's cutting files and clears the mark so the
    ''' next call moves on. Example: 3 products, current 2, only row 1 marked: checks 2, 3, wraps,
    ''' then loads 1.
    ''' </summary>
    Private Sub FindNextMarkedRow()

        Dim klm As String = ""

        Dim sz1, sz2 As Short
        sz1 = 0
        sz2 = 0

        _copyCount = AppState.Mode01
Pnt1:
        klm = MainGrid.Item(5, _copyCount - 1).Value
        sz2 = CuttingData.ProductList(_copyCount).FileNumber

        ' A marked row with file number 0 is skipped and keeps its mark.
        If klm = "○" And sz2 >= 1 Then
            Call LoadCuttingFiles(sz2)
            MainGrid.Item(5, _copyCount - 1).Value = ""
            GoTo Pnt2
        End If

        _copyCount = _copyCount + 1

        If _copyCount > CuttingData.ProductCount Then
            sz1 = sz1 + 1
            _copyCount = 1
        End If

        ' Gives up silently after four wraps past the last product, with nothing loaded.
        If sz1 >= 4 Then GoTo Pnt2

        GoTo Pnt1

Pnt2:

    End Sub

End Class
